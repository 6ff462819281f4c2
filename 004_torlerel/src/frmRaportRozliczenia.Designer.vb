<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmRaportRozliczenia
    Inherits frmBaseDbItem

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRaportRozliczenia))
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.ChkSuma = New System.Windows.Forms.CheckBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxListV = New System.Windows.Forms.GroupBox()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListVPoz = New System.Windows.Forms.ListView()
        Me.CHLIstVPozNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozKonto = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozTypKwoty = New System.Windows.Forms.ColumnHeader()
        Me.CHListVPozTypOkresu = New System.Windows.Forms.ColumnHeader()
        Me.PnlListVTBar = New System.Windows.Forms.Panel()
        Me.TBarListVPoz = New System.Windows.Forms.ToolBar()
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListCtx = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuListV = New torlerel.PVContextMenu()
        Me.CtxMnuListVNew = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVOpen = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVSep01 = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuListVDelete = New torlerel.PVContextMenu.CMenuItem()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.TBarListVPozBtNew = New System.Windows.Forms.ToolBarButton()
        Me.TBarListVPozBtOpen = New System.Windows.Forms.ToolBarButton()
        Me.TBarListVPozBtSep01 = New System.Windows.Forms.ToolBarButton()
        Me.TBarListVPozBtDelete = New System.Windows.Forms.ToolBarButton()
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxListV.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlListVTBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(748, 452)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(748, 160)
        Me.PnlTop.TabIndex = 0
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.ChkSuma)
        Me.GBoxTop.Controls.Add(Me.LblNazwa)
        Me.GBoxTop.Controls.Add(Me.TxtNazwa)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(748, 160)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        '
        'ChkSuma
        '
        Me.ChkSuma.AutoSize = True
        Me.ChkSuma.Location = New System.Drawing.Point(15, 95)
        Me.ChkSuma.Name = "ChkSuma"
        Me.ChkSuma.Size = New System.Drawing.Size(248, 21)
        Me.ChkSuma.TabIndex = 13
        Me.ChkSuma.Text = "Na wydruku pokaż podsumowanie "
        Me.ChkSuma.UseVisualStyleBackColor = True
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(12, 23)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(100, 17)
        Me.LblNazwa.TabIndex = 9
        Me.LblNazwa.Text = "Nazwa raportu"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(15, 43)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(721, 22)
        Me.TxtNazwa.TabIndex = 8
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxListV)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 160)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(748, 292)
        Me.PnlFill.TabIndex = 1
        '
        'GBoxListV
        '
        Me.GBoxListV.Controls.Add(Me.PnlListV)
        Me.GBoxListV.Controls.Add(Me.PnlListVTBar)
        Me.GBoxListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxListV.Location = New System.Drawing.Point(0, 0)
        Me.GBoxListV.Name = "GBoxListV"
        Me.GBoxListV.Size = New System.Drawing.Size(748, 292)
        Me.GBoxListV.TabIndex = 0
        Me.GBoxListV.TabStop = False
        Me.GBoxListV.Text = "Pozycje raportu"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListVPoz)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 51)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(742, 238)
        Me.PnlListV.TabIndex = 1
        '
        'ListVPoz
        '
        Me.ListVPoz.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHLIstVPozNazwa, Me.CHListVPozKonto, Me.CHListVPozTypKwoty, Me.CHListVPozTypOkresu})
        Me.ListVPoz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVPoz.FullRowSelect = True
        Me.ListVPoz.Location = New System.Drawing.Point(0, 0)
        Me.ListVPoz.Name = "ListVPoz"
        Me.ListVPoz.Size = New System.Drawing.Size(742, 238)
        Me.ListVPoz.TabIndex = 14
        Me.ListVPoz.UseCompatibleStateImageBehavior = False
        Me.ListVPoz.View = System.Windows.Forms.View.Details
        '
        'CHLIstVPozNazwa
        '
        Me.CHLIstVPozNazwa.Text = "Nazwa"
        Me.CHLIstVPozNazwa.Width = 250
        '
        'CHListVPozKonto
        '
        Me.CHListVPozKonto.Text = "Konto"
        Me.CHListVPozKonto.Width = 150
        '
        'CHListVPozTypKwoty
        '
        Me.CHListVPozTypKwoty.Text = "Rodzaj kwoty"
        Me.CHListVPozTypKwoty.Width = 120
        '
        'CHListVPozTypOkresu
        '
        Me.CHListVPozTypOkresu.Text = "Okres"
        Me.CHListVPozTypOkresu.Width = 200
        '
        'PnlListVTBar
        '
        Me.PnlListVTBar.Controls.Add(Me.TBarListVPoz)
        Me.PnlListVTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlListVTBar.Location = New System.Drawing.Point(3, 18)
        Me.PnlListVTBar.Name = "PnlListVTBar"
        Me.PnlListVTBar.Size = New System.Drawing.Size(742, 33)
        Me.PnlListVTBar.TabIndex = 0
        '
        'TBarListVPoz
        '
        Me.TBarListVPoz.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarListVPoz.AutoSize = False
        Me.TBarListVPoz.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarListVPozBtNew, Me.TBarListVPozBtOpen, Me.TBarListVPozBtSep01, Me.TBarListVPozBtDelete})
        Me.TBarListVPoz.Divider = False
        Me.TBarListVPoz.Dock = System.Windows.Forms.DockStyle.None
        Me.TBarListVPoz.DropDownArrows = True
        Me.TBarListVPoz.ImageList = Me.ImgListTb
        Me.TBarListVPoz.Location = New System.Drawing.Point(3, 3)
        Me.TBarListVPoz.Name = "TBarListVPoz"
        Me.TBarListVPoz.ShowToolTips = True
        Me.TBarListVPoz.Size = New System.Drawing.Size(168, 30)
        Me.TBarListVPoz.TabIndex = 1
        '
        'ImgListTb
        '
        Me.ImgListTb.ImageStream = CType(resources.GetObject("ImgListTb.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTb.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTb.Images.SetKeyName(0, "")
        Me.ImgListTb.Images.SetKeyName(1, "")
        Me.ImgListTb.Images.SetKeyName(2, "")
        '
        'ImgListCtx
        '
        Me.ImgListCtx.ImageStream = CType(resources.GetObject("ImgListCtx.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListCtx.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListCtx.Images.SetKeyName(0, "")
        Me.ImgListCtx.Images.SetKeyName(1, "")
        Me.ImgListCtx.Images.SetKeyName(2, "")
        '
        'CtxMnuListV
        '
        Me.CtxMnuListV.ImageList = Me.ImgListCtx
        Me.CtxMnuListV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuListVNew, Me.CtxMnuListVOpen, Me.CtxMnuListVSep01, Me.CtxMnuListVDelete})
        '
        'CtxMnuListVNew
        '
        Me.CtxMnuListVNew.ImageIndex = 0
        Me.CtxMnuListVNew.Index = 0
        Me.CtxMnuListVNew.OwnerDraw = True
        Me.CtxMnuListVNew.Tag = "NEW"
        Me.CtxMnuListVNew.Text = "Dodaj ..."
        '
        'CtxMnuListVOpen
        '
        Me.CtxMnuListVOpen.ImageIndex = 1
        Me.CtxMnuListVOpen.Index = 1
        Me.CtxMnuListVOpen.OwnerDraw = True
        Me.CtxMnuListVOpen.Tag = "OPEN"
        Me.CtxMnuListVOpen.Text = "Edycja ..."
        '
        'CtxMnuListVSep01
        '
        Me.CtxMnuListVSep01.Index = 2
        Me.CtxMnuListVSep01.Tag = ""
        Me.CtxMnuListVSep01.Text = "-"
        '
        'CtxMnuListVDelete
        '
        Me.CtxMnuListVDelete.ImageIndex = 2
        Me.CtxMnuListVDelete.Index = 3
        Me.CtxMnuListVDelete.OwnerDraw = True
        Me.CtxMnuListVDelete.Tag = "DELETE"
        Me.CtxMnuListVDelete.Text = "Usuń ..."
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "GRAPH15.ICO")
        '
        'TBarListVPozBtNew
        '
        Me.TBarListVPozBtNew.ImageIndex = 0
        Me.TBarListVPozBtNew.Name = "TBarListVPozBtNew"
        Me.TBarListVPozBtNew.Tag = "NEW"
        Me.TBarListVPozBtNew.ToolTipText = "Dodaj"
        '
        'TBarListVPozBtOpen
        '
        Me.TBarListVPozBtOpen.ImageIndex = 1
        Me.TBarListVPozBtOpen.Name = "TBarListVPozBtOpen"
        Me.TBarListVPozBtOpen.Tag = "OPEN"
        Me.TBarListVPozBtOpen.ToolTipText = "Edycja"
        '
        'TBarListVPozBtSep01
        '
        Me.TBarListVPozBtSep01.Name = "TBarListVPozBtSep01"
        Me.TBarListVPozBtSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarListVPozBtDelete
        '
        Me.TBarListVPozBtDelete.ImageIndex = 2
        Me.TBarListVPozBtDelete.Name = "TBarListVPozBtDelete"
        Me.TBarListVPozBtDelete.Tag = "DELETE"
        Me.TBarListVPozBtDelete.ToolTipText = "Usuń"
        '
        'frmRaportRozliczenia
        '
        Me.ClientSize = New System.Drawing.Size(748, 489)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRaportRozliczenia"
        Me.Text = "Rozliczenia - dodatkowy raport"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxListV.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlListVTBar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents GBoxListV As System.Windows.Forms.GroupBox
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents ListVPoz As System.Windows.Forms.ListView
    Friend WithEvents CHLIstVPozNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozKonto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozTypKwoty As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVPozTypOkresu As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlListVTBar As System.Windows.Forms.Panel
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents TBarListVPoz As System.Windows.Forms.ToolBar
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents ChkSuma As System.Windows.Forms.CheckBox
    Friend WithEvents ImgListCtx As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuListV As torlerel.PVContextMenu
    Friend CtxMnuListVNew As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVOpen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVSep01 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVDelete As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents TBarListVPozBtNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarListVPozBtOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarListVPozBtSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarListVPozBtDelete As System.Windows.Forms.ToolBarButton

End Class
