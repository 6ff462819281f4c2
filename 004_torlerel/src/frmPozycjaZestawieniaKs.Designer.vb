<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPozycjaZestawieniaKs
    Inherits torlerel.frmBaseItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPozycjaZestawieniaKs))
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.LblKwotaPop = New System.Windows.Forms.Label()
        Me.TxtKwotaPop = New System.Windows.Forms.TextBox()
        Me.LblKwota = New System.Windows.Forms.Label()
        Me.TxtKwota = New System.Windows.Forms.TextBox()
        Me.CboTypKwotyPop = New System.Windows.Forms.ComboBox()
        Me.LblTypKwotyPop = New System.Windows.Forms.Label()
        Me.ChkNewPage = New System.Windows.Forms.CheckBox()
        Me.CboTypKwoty = New System.Windows.Forms.ComboBox()
        Me.LblTypKwoty = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHNrKonta = New System.Windows.Forms.ColumnHeader()
        Me.CHKwota = New System.Windows.Forms.ColumnHeader()
        Me.GHMnoznik = New System.Windows.Forms.ColumnHeader()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTb = New System.Windows.Forms.Panel()
        Me.TBar = New System.Windows.Forms.ToolBar()
        Me.TBarBtNewKonto = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtNewKonta = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtSep01 = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtDelete = New System.Windows.Forms.ToolBarButton()
        Me.ImgTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlTb.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Controls.Add(Me.GBoxTop)
        Me.PanelFill.Size = New System.Drawing.Size(525, 381)
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.LblKwotaPop)
        Me.GBoxTop.Controls.Add(Me.TxtKwotaPop)
        Me.GBoxTop.Controls.Add(Me.LblKwota)
        Me.GBoxTop.Controls.Add(Me.TxtKwota)
        Me.GBoxTop.Controls.Add(Me.CboTypKwotyPop)
        Me.GBoxTop.Controls.Add(Me.LblTypKwotyPop)
        Me.GBoxTop.Controls.Add(Me.ChkNewPage)
        Me.GBoxTop.Controls.Add(Me.CboTypKwoty)
        Me.GBoxTop.Controls.Add(Me.LblTypKwoty)
        Me.GBoxTop.Controls.Add(Me.LblNazwa)
        Me.GBoxTop.Controls.Add(Me.TxtNazwa)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(525, 162)
        Me.GBoxTop.TabIndex = 4
        Me.GBoxTop.TabStop = False
        '
        'LblKwotaPop
        '
        Me.LblKwotaPop.Location = New System.Drawing.Point(144, 106)
        Me.LblKwotaPop.Name = "LblKwotaPop"
        Me.LblKwotaPop.Size = New System.Drawing.Size(104, 16)
        Me.LblKwotaPop.TabIndex = 11
        Me.LblKwotaPop.Text = "Kwota pop."
        '
        'TxtKwotaPop
        '
        Me.TxtKwotaPop.Location = New System.Drawing.Point(144, 125)
        Me.TxtKwotaPop.Name = "TxtKwotaPop"
        Me.TxtKwotaPop.Size = New System.Drawing.Size(104, 22)
        Me.TxtKwotaPop.TabIndex = 10
        '
        'LblKwota
        '
        Me.LblKwota.Location = New System.Drawing.Point(12, 106)
        Me.LblKwota.Name = "LblKwota"
        Me.LblKwota.Size = New System.Drawing.Size(104, 16)
        Me.LblKwota.TabIndex = 9
        Me.LblKwota.Text = "Kwota"
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(12, 125)
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.Size = New System.Drawing.Size(104, 22)
        Me.TxtKwota.TabIndex = 8
        '
        'CboTypKwotyPop
        '
        Me.CboTypKwotyPop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypKwotyPop.Location = New System.Drawing.Point(144, 77)
        Me.CboTypKwotyPop.Name = "CboTypKwotyPop"
        Me.CboTypKwotyPop.Size = New System.Drawing.Size(104, 24)
        Me.CboTypKwotyPop.TabIndex = 7
        '
        'LblTypKwotyPop
        '
        Me.LblTypKwotyPop.Location = New System.Drawing.Point(144, 61)
        Me.LblTypKwotyPop.Name = "LblTypKwotyPop"
        Me.LblTypKwotyPop.Size = New System.Drawing.Size(104, 16)
        Me.LblTypKwotyPop.TabIndex = 6
        Me.LblTypKwotyPop.Text = "Typ kwoty pop."
        '
        'ChkNewPage
        '
        Me.ChkNewPage.Location = New System.Drawing.Point(277, 75)
        Me.ChkNewPage.Name = "ChkNewPage"
        Me.ChkNewPage.Size = New System.Drawing.Size(143, 24)
        Me.ChkNewPage.TabIndex = 4
        Me.ChkNewPage.Text = "Zacznij od nowej strony"
        '
        'CboTypKwoty
        '
        Me.CboTypKwoty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypKwoty.Location = New System.Drawing.Point(12, 77)
        Me.CboTypKwoty.Name = "CboTypKwoty"
        Me.CboTypKwoty.Size = New System.Drawing.Size(104, 24)
        Me.CboTypKwoty.TabIndex = 3
        '
        'LblTypKwoty
        '
        Me.LblTypKwoty.Location = New System.Drawing.Point(12, 61)
        Me.LblTypKwoty.Name = "LblTypKwoty"
        Me.LblTypKwoty.Size = New System.Drawing.Size(104, 16)
        Me.LblTypKwoty.TabIndex = 2
        Me.LblTypKwoty.Text = "Typ kwoty"
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(12, 16)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(100, 16)
        Me.LblNazwa.TabIndex = 1
        Me.LblNazwa.Text = "Tytuł"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 32)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(402, 22)
        Me.TxtNazwa.TabIndex = 0
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.PnlListV)
        Me.GBox01.Controls.Add(Me.PnlTb)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 162)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(525, 219)
        Me.GBox01.TabIndex = 5
        Me.GBox01.TabStop = False
        Me.GBox01.Text = "Konta / kwoty"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListV)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 44)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(519, 172)
        Me.PnlListV.TabIndex = 2
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNrKonta, Me.CHKwota, Me.GHMnoznik})
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(0, 0)
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(519, 172)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 1
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHNrKonta
        '
        Me.CHNrKonta.Text = "Nr konta"
        Me.CHNrKonta.Width = 90
        '
        'CHKwota
        '
        Me.CHKwota.Text = "Kwota"
        Me.CHKwota.Width = 220
        '
        'GHMnoznik
        '
        Me.GHMnoznik.Text = "Mnożnik"
        Me.GHMnoznik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GHMnoznik.Width = 80
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'PnlTb
        '
        Me.PnlTb.Controls.Add(Me.TBar)
        Me.PnlTb.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTb.Location = New System.Drawing.Point(3, 18)
        Me.PnlTb.Name = "PnlTb"
        Me.PnlTb.Size = New System.Drawing.Size(519, 26)
        Me.PnlTb.TabIndex = 1
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.AutoSize = False
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarBtNewKonto, Me.TBarBtNewKonta, Me.TBarBtOpen, Me.TBarBtSep01, Me.TBarBtDelete})
        Me.TBar.DropDownArrows = True
        Me.TBar.ImageList = Me.ImgTBar
        Me.TBar.Location = New System.Drawing.Point(0, 0)
        Me.TBar.Margin = New System.Windows.Forms.Padding(0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = True
        Me.TBar.Size = New System.Drawing.Size(519, 26)
        Me.TBar.TabIndex = 1
        '
        'TBarBtNewKonto
        '
        Me.TBarBtNewKonto.ImageIndex = 0
        Me.TBarBtNewKonto.Name = "TBarBtNewKonto"
        Me.TBarBtNewKonto.Tag = "NEWKONTO"
        Me.TBarBtNewKonto.ToolTipText = "Dodaj konto"
        '
        'TBarBtNewKonta
        '
        Me.TBarBtNewKonta.ImageIndex = 1
        Me.TBarBtNewKonta.Name = "TBarBtNewKonta"
        Me.TBarBtNewKonta.Tag = "NEWKONTA"
        Me.TBarBtNewKonta.ToolTipText = "Dodaj subkonta"
        '
        'TBarBtOpen
        '
        Me.TBarBtOpen.ImageIndex = 2
        Me.TBarBtOpen.Name = "TBarBtOpen"
        Me.TBarBtOpen.Tag = "OPEN"
        Me.TBarBtOpen.ToolTipText = "Edycja"
        '
        'TBarBtSep01
        '
        Me.TBarBtSep01.Name = "TBarBtSep01"
        Me.TBarBtSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtDelete
        '
        Me.TBarBtDelete.ImageIndex = 3
        Me.TBarBtDelete.Name = "TBarBtDelete"
        Me.TBarBtDelete.Tag = "DELETE"
        Me.TBarBtDelete.ToolTipText = "Usuń"
        '
        'ImgTBar
        '
        Me.ImgTBar.ImageStream = CType(resources.GetObject("ImgTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgTBar.Images.SetKeyName(0, "")
        Me.ImgTBar.Images.SetKeyName(1, "")
        Me.ImgTBar.Images.SetKeyName(2, "")
        Me.ImgTBar.Images.SetKeyName(3, "")
        '
        'Buttons
        '
        Me.Buttons = "OK;CLOSE"
        '
        'frmPozycjaZestawieniaKs
        '
        Me.ClientSize = New System.Drawing.Size(525, 418)
        Me.Name = "frmPozycjaZestawieniaKs"
        Me.Text = "Pozycja zestawienia"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.GBox01.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlTb.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents ChkNewPage As System.Windows.Forms.CheckBox
    Friend WithEvents CboTypKwoty As System.Windows.Forms.ComboBox
    Friend WithEvents LblTypKwoty As System.Windows.Forms.Label
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents ImgTBar As System.Windows.Forms.ImageList
    Friend WithEvents PnlTb As System.Windows.Forms.Panel
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents TBar As System.Windows.Forms.ToolBar
    Friend WithEvents TBarBtNewKonto As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtNewKonta As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents CHNrKonta As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKwota As System.Windows.Forms.ColumnHeader
    Friend WithEvents GHMnoznik As System.Windows.Forms.ColumnHeader
    Friend WithEvents CboTypKwotyPop As System.Windows.Forms.ComboBox
    Friend WithEvents LblTypKwotyPop As System.Windows.Forms.Label
    Friend WithEvents LblKwotaPop As System.Windows.Forms.Label
    Friend WithEvents TxtKwotaPop As System.Windows.Forms.TextBox
    Friend WithEvents LblKwota As System.Windows.Forms.Label
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox

End Class
