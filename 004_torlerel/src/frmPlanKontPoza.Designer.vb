Partial Public NotInheritable Class frmPlanKontPoza
    Inherits frmBaseExplorer

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents CtxMnu As PVContextMenu
    Friend WithEvents ImgListCtx As System.Windows.Forms.ImageList
    Friend CtxMnuNewSynt As PVContextMenu.CMenuItem
    Friend CtxMnuNewSlownik As PVContextMenu.CMenuItem
    Friend CtxMnuOpen As PVContextMenu.CMenuItem
    Friend CtxMnuRozrachunki As PVContextMenu.CMenuItem
    Friend CtxMnuSep01 As PVContextMenu.CMenuItem
    Friend CtxMnuDelete As PVContextMenu.CMenuItem
    Friend WithEvents ImgListListV As System.Windows.Forms.ImageList
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents ImgListTreeV As System.Windows.Forms.ImageList
    Friend WithEvents TbBtOk As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtSepOk As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtSepClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtNewSynt As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtNewSlownik As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtSepDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtDelete As System.Windows.Forms.ToolBarButton
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlanKontPoza))
        Me.CtxMnu = New torlerel.PVContextMenu()
        Me.ImgListCtx = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuNewSynt = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuNewSlownik = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuOpen = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuRozrachunki = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuSep01 = New torlerel.PVContextMenu.CMenuItem()
        Me.CtxMnuDelete = New torlerel.PVContextMenu.CMenuItem()
        Me.ImgListListV = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListTreeV = New System.Windows.Forms.ImageList(Me.components)
        Me.TbBtOk = New System.Windows.Forms.ToolBarButton()
        Me.TbBtSepOk = New System.Windows.Forms.ToolBarButton()
        Me.TbBtClose = New System.Windows.Forms.ToolBarButton()
        Me.TbBtSepClose = New System.Windows.Forms.ToolBarButton()
        Me.TbBtNewSynt = New System.Windows.Forms.ToolBarButton()
        Me.TbBtNewSlownik = New System.Windows.Forms.ToolBarButton()
        Me.TbBtOpen = New System.Windows.Forms.ToolBarButton()
        Me.TbBtSepDelete = New System.Windows.Forms.ToolBarButton()
        Me.TbBtDelete = New System.Windows.Forms.ToolBarButton()
        Me.SuspendLayout()
        '
        'TBar
        '
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TbBtOk, Me.TbBtSepOk, Me.TbBtClose, Me.TbBtSepClose, Me.TbBtNewSynt, Me.TbBtNewSlownik, Me.TbBtOpen, Me.TbBtSepDelete, Me.TbBtDelete})
        Me.TBar.ButtonSize = New System.Drawing.Size(23, 22)
        Me.TBar.ImageList = Me.ImgListTb
        Me.TBar.Size = New System.Drawing.Size(785, 33)
        '
        'StBar
        '
        Me.StBar.Location = New System.Drawing.Point(0, 488)
        Me.StBar.Size = New System.Drawing.Size(785, 30)
        '
        'TreeV
        '
        Me.TreeV.ContextMenu = Me.CtxMnu
        Me.TreeV.ImageIndex = 0
        Me.TreeV.ImageList = Me.ImgListTreeV
        Me.TreeV.LineColor = System.Drawing.Color.Black
        Me.TreeV.SelectedImageIndex = 0
        Me.TreeV.Size = New System.Drawing.Size(302, 455)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(478, 43)
        '
        'ListV
        '
        Me.ListV.ContextMenu = Me.CtxMnu
        Me.ListV.Location = New System.Drawing.Point(0, 43)
        Me.ListV.Size = New System.Drawing.Size(478, 412)
        Me.ListV.SmallImageList = Me.ImgListListV
        '
        'CtxMnu
        '
        Me.CtxMnu.ImageList = Me.ImgListCtx
        Me.CtxMnu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuNewSynt, Me.CtxMnuNewSlownik, Me.CtxMnuOpen, Me.CtxMnuRozrachunki, Me.CtxMnuSep01, Me.CtxMnuDelete})
        '
        'ImgListCtx
        '
        Me.ImgListCtx.ImageStream = CType(resources.GetObject("ImgListCtx.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListCtx.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListCtx.Images.SetKeyName(0, "")
        Me.ImgListCtx.Images.SetKeyName(1, "")
        Me.ImgListCtx.Images.SetKeyName(2, "")
        Me.ImgListCtx.Images.SetKeyName(3, "")
        Me.ImgListCtx.Images.SetKeyName(4, "")
        Me.ImgListCtx.Images.SetKeyName(5, "")
        '
        'CtxMnuNewSynt
        '
        Me.CtxMnuNewSynt.ImageIndex = 0
        Me.CtxMnuNewSynt.Index = 0
        Me.CtxMnuNewSynt.OwnerDraw = True
        Me.CtxMnuNewSynt.Tag = "NEWSYNT"
        Me.CtxMnuNewSynt.Text = "Nowe konto syntetyczne"
        '
        'CtxMnuNewSlownik
        '
        Me.CtxMnuNewSlownik.ImageIndex = 2
        Me.CtxMnuNewSlownik.Index = 1
        Me.CtxMnuNewSlownik.OwnerDraw = True
        Me.CtxMnuNewSlownik.Tag = "NEWSLOWNIK"
        Me.CtxMnuNewSlownik.Text = "Nowa osoba / kontrahent"
        '
        'CtxMnuOpen
        '
        Me.CtxMnuOpen.ImageIndex = 3
        Me.CtxMnuOpen.Index = 2
        Me.CtxMnuOpen.OwnerDraw = True
        Me.CtxMnuOpen.Tag = "OPEN"
        Me.CtxMnuOpen.Text = "Edycja"
        '
        'CtxMnuRozrachunki
        '
        Me.CtxMnuRozrachunki.ImageIndex = 5
        Me.CtxMnuRozrachunki.Index = 3
        Me.CtxMnuRozrachunki.OwnerDraw = True
        Me.CtxMnuRozrachunki.Tag = "ROZRACHUNKI"
        Me.CtxMnuRozrachunki.Text = "Rozrachunki ..."
        '
        'CtxMnuSep01
        '
        Me.CtxMnuSep01.Index = 4
        Me.CtxMnuSep01.Tag = ""
        Me.CtxMnuSep01.Text = "-"
        '
        'CtxMnuDelete
        '
        Me.CtxMnuDelete.ImageIndex = 4
        Me.CtxMnuDelete.Index = 5
        Me.CtxMnuDelete.OwnerDraw = True
        Me.CtxMnuDelete.Tag = "DELETE"
        Me.CtxMnuDelete.Text = "Usuń"
        '
        'ImgListListV
        '
        Me.ImgListListV.ImageStream = CType(resources.GetObject("ImgListListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListListV.Images.SetKeyName(0, "")
        Me.ImgListListV.Images.SetKeyName(1, "")
        Me.ImgListListV.Images.SetKeyName(2, "")
        '
        'ImgListTb
        '
        Me.ImgListTb.ImageStream = CType(resources.GetObject("ImgListTb.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTb.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTb.Images.SetKeyName(0, "")
        Me.ImgListTb.Images.SetKeyName(1, "")
        Me.ImgListTb.Images.SetKeyName(2, "")
        Me.ImgListTb.Images.SetKeyName(3, "")
        Me.ImgListTb.Images.SetKeyName(4, "")
        Me.ImgListTb.Images.SetKeyName(5, "")
        Me.ImgListTb.Images.SetKeyName(6, "")
        '
        'ImgListTreeV
        '
        Me.ImgListTreeV.ImageStream = CType(resources.GetObject("ImgListTreeV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTreeV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTreeV.Images.SetKeyName(0, "")
        Me.ImgListTreeV.Images.SetKeyName(1, "")
        Me.ImgListTreeV.Images.SetKeyName(2, "")
        '
        'TbBtOk
        '
        Me.TbBtOk.ImageIndex = 0
        Me.TbBtOk.Name = "TbBtOk"
        Me.TbBtOk.Tag = "OK"
        '
        'TbBtSepOk
        '
        Me.TbBtSepOk.Name = "TbBtSepOk"
        Me.TbBtSepOk.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbBtClose
        '
        Me.TbBtClose.ImageIndex = 1
        Me.TbBtClose.Name = "TbBtClose"
        Me.TbBtClose.Tag = "CLOSE"
        '
        'TbBtSepClose
        '
        Me.TbBtSepClose.Name = "TbBtSepClose"
        Me.TbBtSepClose.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.TbBtSepClose.Tag = "SEPCLOSE"
        '
        'TbBtNewSynt
        '
        Me.TbBtNewSynt.ImageIndex = 5
        Me.TbBtNewSynt.Name = "TbBtNewSynt"
        Me.TbBtNewSynt.Tag = "NEWSYNT"
        Me.TbBtNewSynt.ToolTipText = "Nowe konto"
        '
        'TbBtNewSlownik
        '
        Me.TbBtNewSlownik.ImageIndex = 6
        Me.TbBtNewSlownik.Name = "TbBtNewSlownik"
        Me.TbBtNewSlownik.Tag = "NEWSLOWNIK"
        Me.TbBtNewSlownik.ToolTipText = "Nowa pozycja słownika"
        '
        'TbBtOpen
        '
        Me.TbBtOpen.ImageIndex = 3
        Me.TbBtOpen.Name = "TbBtOpen"
        Me.TbBtOpen.Tag = "OPEN"
        Me.TbBtOpen.ToolTipText = "Edycja"
        '
        'TbBtSepDelete
        '
        Me.TbBtSepDelete.Name = "TbBtSepDelete"
        Me.TbBtSepDelete.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.TbBtSepDelete.Tag = "SEPDELETE"
        '
        'TbBtDelete
        '
        Me.TbBtDelete.ImageIndex = 4
        Me.TbBtDelete.Name = "TbBtDelete"
        Me.TbBtDelete.Tag = "DELETE"
        Me.TbBtDelete.ToolTipText = "Usuń"
        '
        'frmPlanKontPoza
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(785, 518)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPlanKontPoza"
        Me.Text = "Konta pozaksięgowe"
        Me.ResumeLayout(False)

    End Sub

End Class
