<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWzorzecKs
    Inherits frmBaseDbItem

    'Formularz przesłania metodę Dispose, aby wyczyścić listę składników.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.
    'Nie należy tego modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWzorzecKs))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.TxtNazwaKwoty = New System.Windows.Forms.TextBox()
        Me.LblNazwaKwoty = New System.Windows.Forms.Label()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.GBoxPozycje = New System.Windows.Forms.GroupBox()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHTresc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTBar = New System.Windows.Forms.Panel()
        Me.TBar = New System.Windows.Forms.ToolBar()
        Me.TBarBtNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarSep02 = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtDelete = New System.Windows.Forms.ToolBarButton()
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.PnlPozycje = New System.Windows.Forms.Panel()
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.CboTyp = New System.Windows.Forms.ComboBox()
        Me.LblTyp = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.GBoxPozycje.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.PnlPozycje.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(537, 447)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblTyp)
        Me.GBox.Controls.Add(Me.CboTyp)
        Me.GBox.Controls.Add(Me.TxtNazwaKwoty)
        Me.GBox.Controls.Add(Me.LblNazwaKwoty)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(537, 153)
        Me.GBox.TabIndex = 101
        Me.GBox.TabStop = False
        '
        'TxtNazwaKwoty
        '
        Me.TxtNazwaKwoty.Location = New System.Drawing.Point(19, 97)
        Me.TxtNazwaKwoty.MaxLength = 50
        Me.TxtNazwaKwoty.Name = "TxtNazwaKwoty"
        Me.TxtNazwaKwoty.Size = New System.Drawing.Size(211, 22)
        Me.TxtNazwaKwoty.TabIndex = 4
        Me.TxtNazwaKwoty.Tag = ""
        '
        'LblNazwaKwoty
        '
        Me.LblNazwaKwoty.Location = New System.Drawing.Point(19, 77)
        Me.LblNazwaKwoty.Name = "LblNazwaKwoty"
        Me.LblNazwaKwoty.Size = New System.Drawing.Size(211, 17)
        Me.LblNazwaKwoty.TabIndex = 3
        Me.LblNazwaKwoty.Text = "Nazwa kwoty bazowej"
        Me.LblNazwaKwoty.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(19, 23)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 14)
        Me.LblNazwa.TabIndex = 1
        Me.LblNazwa.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(19, 42)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(499, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'GBoxPozycje
        '
        Me.GBoxPozycje.Controls.Add(Me.PnlListV)
        Me.GBoxPozycje.Controls.Add(Me.PnlTBar)
        Me.GBoxPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxPozycje.Location = New System.Drawing.Point(0, 0)
        Me.GBoxPozycje.Name = "GBoxPozycje"
        Me.GBoxPozycje.Size = New System.Drawing.Size(537, 294)
        Me.GBoxPozycje.TabIndex = 102
        Me.GBoxPozycje.TabStop = False
        Me.GBoxPozycje.Text = "Pozycje"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListV)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 50)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Padding = New System.Windows.Forms.Padding(8, 0, 8, 0)
        Me.PnlListV.Size = New System.Drawing.Size(531, 241)
        Me.PnlListV.TabIndex = 3
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHTresc})
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(8, 0)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(515, 241)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 5
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHTresc
        '
        Me.CHTresc.Text = "Treść"
        Me.CHTresc.Width = 300
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBar)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(3, 18)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.PnlTBar.Size = New System.Drawing.Size(531, 32)
        Me.PnlTBar.TabIndex = 2
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarBtNew, Me.TBarBtOpen, Me.TBarSep02, Me.TBarBtDelete})
        Me.TBar.Divider = False
        Me.TBar.DropDownArrows = True
        Me.TBar.ImageList = Me.ImgListTBar
        Me.TBar.Location = New System.Drawing.Point(10, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = True
        Me.TBar.Size = New System.Drawing.Size(521, 26)
        Me.TBar.TabIndex = 0
        '
        'TBarBtNew
        '
        Me.TBarBtNew.ImageIndex = 0
        Me.TBarBtNew.Name = "TBarBtNew"
        Me.TBarBtNew.Tag = "NEW"
        Me.TBarBtNew.ToolTipText = "Przypisz składnik"
        '
        'TBarBtOpen
        '
        Me.TBarBtOpen.ImageIndex = 2
        Me.TBarBtOpen.Name = "TBarBtOpen"
        Me.TBarBtOpen.Tag = "OPEN"
        Me.TBarBtOpen.ToolTipText = "Edycja"
        '
        'TBarSep02
        '
        Me.TBarSep02.Name = "TBarSep02"
        Me.TBarSep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtDelete
        '
        Me.TBarBtDelete.ImageIndex = 1
        Me.TBarBtDelete.Name = "TBarBtDelete"
        Me.TBarBtDelete.Tag = "DELETE"
        Me.TBarBtDelete.ToolTipText = "Usuń"
        '
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "")
        Me.ImgListTBar.Images.SetKeyName(1, "")
        Me.ImgListTBar.Images.SetKeyName(2, "")
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.PnlPozycje)
        Me.PnlFill.Controls.Add(Me.PnlTop)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(537, 447)
        Me.PnlFill.TabIndex = 103
        '
        'PnlPozycje
        '
        Me.PnlPozycje.Controls.Add(Me.GBoxPozycje)
        Me.PnlPozycje.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlPozycje.Location = New System.Drawing.Point(0, 153)
        Me.PnlPozycje.Name = "PnlPozycje"
        Me.PnlPozycje.Size = New System.Drawing.Size(537, 294)
        Me.PnlPozycje.TabIndex = 1
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBox)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(537, 153)
        Me.PnlTop.TabIndex = 0
        '
        'CboTyp
        '
        Me.CboTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTyp.FormattingEnabled = True
        Me.CboTyp.Location = New System.Drawing.Point(297, 97)
        Me.CboTyp.Name = "CboTyp"
        Me.CboTyp.Size = New System.Drawing.Size(221, 24)
        Me.CboTyp.TabIndex = 5
        '
        'LblTyp
        '
        Me.LblTyp.Location = New System.Drawing.Point(294, 77)
        Me.LblTyp.Name = "LblTyp"
        Me.LblTyp.Size = New System.Drawing.Size(211, 17)
        Me.LblTyp.TabIndex = 6
        Me.LblTyp.Text = "Typ wzorca"
        Me.LblTyp.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'frmWzorzecKs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(537, 484)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWzorzecKs"
        Me.Text = "Wzorzec księgowania"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.GBoxPozycje.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.PnlPozycje.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents TBar As System.Windows.Forms.ToolBar
    Friend WithEvents TBarBtNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents ImgListTBar As System.Windows.Forms.ImageList
    Friend WithEvents TBarBtOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents GBoxPozycje As System.Windows.Forms.GroupBox
    Friend WithEvents CHTresc As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblNazwaKwoty As Label
    Friend WithEvents PnlFill As Panel
    Friend WithEvents PnlPozycje As Panel
    Friend WithEvents PnlTop As Panel
    Friend WithEvents LblTyp As Label
    Friend WithEvents CboTyp As ComboBox
    Friend WithEvents TxtNazwaKwoty As TextBox
End Class
