<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlanKont
    Inherits torlerel.frmBaseExplorer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImgListTreeV As System.Windows.Forms.ImageList
    Friend WithEvents ImgListListV As System.Windows.Forms.ImageList
    Friend WithEvents TbBtOK As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents TbBtSepOk As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtSepClose As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImgListCtx As System.Windows.Forms.ImageList
    Friend WithEvents TbBtNewSynt As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtNewAnal As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtNewSlownik As System.Windows.Forms.ToolBarButton
    Friend WithEvents CtxMnu As PVContextMenu
    Friend CtxMnuNewSynt As PVContextMenu.CMenuItem
    Friend CtxMnuNewAnal As PVContextMenu.CMenuItem
    Friend CtxMnuOpen As PVContextMenu.CMenuItem
    Friend CtxMnuSep01 As PVContextMenu.CMenuItem
    Friend CtxMnuNewSlownik As PVContextMenu.CMenuItem
    Friend CtxMnuRozrachunki As PVContextMenu.CMenuItem
    Friend WithEvents TbBtSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TbBtPrint As System.Windows.Forms.ToolBarButton
    Friend CtxMnuSep02 As PVContextMenu.CMenuItem
    Friend CtxMnuPrint As PVContextMenu.CMenuItem
    Friend CtxMnuSep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuCopy As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPaste As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSep04 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuNewAnalZasoby As PVContextMenu.CMenuItem
    Friend CtxMnuSep05 As PVContextMenu.CMenuItem
    Friend CtxMnuImport As PVContextMenu.CMenuItem
    Friend CtxMnuSep06 As PVContextMenu.CMenuItem
    Friend CtxMnuKartotekaKonta As PVContextMenu.CMenuItem
    Friend CtxMnuDelete As PVContextMenu.CMenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlanKont))
        Me.ImgListTreeV = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListListV = New System.Windows.Forms.ImageList(Me.components)
        Me.TbBtOK = New System.Windows.Forms.ToolBarButton()
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.TbBtSepOk = New System.Windows.Forms.ToolBarButton()
        Me.TbBtClose = New System.Windows.Forms.ToolBarButton()
        Me.TbBtSepClose = New System.Windows.Forms.ToolBarButton()
        Me.TbBtNewSynt = New System.Windows.Forms.ToolBarButton()
        Me.TbBtOpen = New System.Windows.Forms.ToolBarButton()
        Me.TbBtDelete = New System.Windows.Forms.ToolBarButton()
        Me.CtxMnu = New PVContextMenu()
        Me.ImgListCtx = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuNewSynt = New PVContextMenu.CMenuItem()
        Me.CtxMnuNewAnal = New PVContextMenu.CMenuItem()
        Me.CtxMnuNewSlownik = New PVContextMenu.CMenuItem()
        Me.CtxMnuOpen = New PVContextMenu.CMenuItem()
        Me.CtxMnuRozrachunki = New PVContextMenu.CMenuItem()
        Me.CtxMnuSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuDelete = New PVContextMenu.CMenuItem()
        Me.CtxMnuSep02 = New PVContextMenu.CMenuItem()
        Me.CtxMnuPrint = New PVContextMenu.CMenuItem()
        Me.CtxMnuSep03 = New PVContextMenu.CMenuItem()
        Me.CtxMnuCopy = New PVContextMenu.CMenuItem()
        Me.CtxMnuPaste = New PVContextMenu.CMenuItem()
        Me.CtxMnuSep04 = New PVContextMenu.CMenuItem()
        Me.CtxMnuNewAnalZasoby = New PVContextMenu.CMenuItem()
        Me.CtxMnuSep05 = New PVContextMenu.CMenuItem()
        Me.CtxMnuImport = New PVContextMenu.CMenuItem()
        Me.TbBtNewAnal = New System.Windows.Forms.ToolBarButton()
        Me.TbBtNewSlownik = New System.Windows.Forms.ToolBarButton()
        Me.TbBtSep01 = New System.Windows.Forms.ToolBarButton()
        Me.TbBtPrint = New System.Windows.Forms.ToolBarButton()
        Me.CtxMnuSep06 = New PVContextMenu.CMenuItem()
        Me.CtxMnuKartotekaKonta = New PVContextMenu.CMenuItem()
        Me.SuspendLayout()
        '
        'TBar
        '
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TbBtOK, Me.TbBtSepOk, Me.TbBtClose, Me.TbBtSepClose, Me.TbBtNewSynt, Me.TbBtNewAnal, Me.TbBtNewSlownik, Me.TbBtOpen, Me.TbBtDelete, Me.TbBtSep01, Me.TbBtPrint})
        Me.TBar.ButtonSize = New System.Drawing.Size(23, 22)
        Me.TBar.ImageList = Me.ImgListTb
        Me.TBar.Size = New System.Drawing.Size(777, 29)
        '
        'StBar
        '
        Me.StBar.Location = New System.Drawing.Point(0, 453)
        Me.StBar.Size = New System.Drawing.Size(777, 26)
        '
        'TreeV
        '
        Me.TreeV.ContextMenu = Me.CtxMnu
        Me.TreeV.ImageIndex = 0
        Me.TreeV.ImageList = Me.ImgListTreeV
        Me.TreeV.LineColor = System.Drawing.Color.Black
        Me.TreeV.SelectedImageIndex = 0
        Me.TreeV.Size = New System.Drawing.Size(302, 424)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(470, 37)
        '
        'ListV
        '
        Me.ListV.ContextMenu = Me.CtxMnu
        Me.ListV.FullRowSelect = True
        Me.ListV.Size = New System.Drawing.Size(470, 387)
        Me.ListV.StateImageList = Me.ImgListListV
        '
        'ImgListTreeV
        '
        Me.ImgListTreeV.ImageStream = CType(resources.GetObject("ImgListTreeV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTreeV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTreeV.Images.SetKeyName(0, "")
        Me.ImgListTreeV.Images.SetKeyName(1, "")
        Me.ImgListTreeV.Images.SetKeyName(2, "")
        '
        'ImgListListV
        '
        Me.ImgListListV.ImageStream = CType(resources.GetObject("ImgListListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListListV.Images.SetKeyName(0, "")
        Me.ImgListListV.Images.SetKeyName(1, "")
        Me.ImgListListV.Images.SetKeyName(2, "")
        '
        'TbBtOK
        '
        Me.TbBtOK.ImageIndex = 0
        Me.TbBtOK.Name = "TbBtOK"
        Me.TbBtOK.Tag = "OK"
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
        Me.ImgListTb.Images.SetKeyName(7, "")
        '
        'TbBtSepOk
        '
        Me.TbBtSepOk.Name = "TbBtSepOk"
        Me.TbBtSepOk.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.TbBtSepOk.Tag = "OKSEP"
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
        Me.TbBtNewSynt.ImageIndex = 2
        Me.TbBtNewSynt.Name = "TbBtNewSynt"
        Me.TbBtNewSynt.Tag = "NEWSYNT"
        '
        'TbBtOpen
        '
        Me.TbBtOpen.ImageIndex = 3
        Me.TbBtOpen.Name = "TbBtOpen"
        Me.TbBtOpen.Tag = "OPEN"
        '
        'TbBtDelete
        '
        Me.TbBtDelete.ImageIndex = 4
        Me.TbBtDelete.Name = "TbBtDelete"
        Me.TbBtDelete.Tag = "DELETE"
        '
        'CtxMnu
        '
        Me.CtxMnu.ImageList = Me.ImgListCtx
        Me.CtxMnu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuNewSynt, Me.CtxMnuNewAnal, Me.CtxMnuNewSlownik, Me.CtxMnuOpen, Me.CtxMnuSep06, Me.CtxMnuKartotekaKonta, Me.CtxMnuRozrachunki, Me.CtxMnuSep01, Me.CtxMnuDelete, Me.CtxMnuSep02, Me.CtxMnuPrint, Me.CtxMnuSep03, Me.CtxMnuCopy, Me.CtxMnuPaste, Me.CtxMnuSep04, Me.CtxMnuNewAnalZasoby, Me.CtxMnuSep05, Me.CtxMnuImport})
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
        Me.ImgListCtx.Images.SetKeyName(6, "")
        Me.ImgListCtx.Images.SetKeyName(7, "Budynek.ico")
        '
        'CtxMnuNewSynt
        '
        Me.CtxMnuNewSynt.ImageIndex = 0
        Me.CtxMnuNewSynt.Index = 0
        Me.CtxMnuNewSynt.OwnerDraw = True
        Me.CtxMnuNewSynt.Tag = "NEWSYNT"
        Me.CtxMnuNewSynt.Text = "Nowe konto syntetyczne"
        '
        'CtxMnuNewAnal
        '
        Me.CtxMnuNewAnal.ImageIndex = 1
        Me.CtxMnuNewAnal.Index = 1
        Me.CtxMnuNewAnal.OwnerDraw = True
        Me.CtxMnuNewAnal.Tag = "NEWANAL"
        Me.CtxMnuNewAnal.Text = "Nowe konto analityczne"
        '
        'CtxMnuNewSlownik
        '
        Me.CtxMnuNewSlownik.ImageIndex = 2
        Me.CtxMnuNewSlownik.Index = 2
        Me.CtxMnuNewSlownik.OwnerDraw = True
        Me.CtxMnuNewSlownik.Tag = "NEWSLOWNIK"
        Me.CtxMnuNewSlownik.Text = "Nowa osoba / kontrahent"
        '
        'CtxMnuOpen
        '
        Me.CtxMnuOpen.ImageIndex = 3
        Me.CtxMnuOpen.Index = 3
        Me.CtxMnuOpen.OwnerDraw = True
        Me.CtxMnuOpen.Tag = "OPEN"
        Me.CtxMnuOpen.Text = "Edycja"
        '
        'CtxMnuRozrachunki
        '
        Me.CtxMnuRozrachunki.ImageIndex = 5
        Me.CtxMnuRozrachunki.Index = 6
        Me.CtxMnuRozrachunki.OwnerDraw = True
        Me.CtxMnuRozrachunki.Tag = "ROZRACHUNKI"
        Me.CtxMnuRozrachunki.Text = "Rozrachunki ..."
        '
        'CtxMnuSep01
        '
        Me.CtxMnuSep01.Index = 7
        Me.CtxMnuSep01.Tag = ""
        Me.CtxMnuSep01.Text = "-"
        '
        'CtxMnuDelete
        '
        Me.CtxMnuDelete.ImageIndex = 4
        Me.CtxMnuDelete.Index = 8
        Me.CtxMnuDelete.OwnerDraw = True
        Me.CtxMnuDelete.Tag = "DELETE"
        Me.CtxMnuDelete.Text = "Usuń"
        '
        'CtxMnuSep02
        '
        Me.CtxMnuSep02.Index = 9
        Me.CtxMnuSep02.Tag = ""
        Me.CtxMnuSep02.Text = "-"
        '
        'CtxMnuPrint
        '
        Me.CtxMnuPrint.ImageIndex = 6
        Me.CtxMnuPrint.Index = 10
        Me.CtxMnuPrint.OwnerDraw = True
        Me.CtxMnuPrint.Tag = "PRINT"
        Me.CtxMnuPrint.Text = "Drukuj ..."
        '
        'CtxMnuSep03
        '
        Me.CtxMnuSep03.Index = 11
        Me.CtxMnuSep03.Tag = ""
        Me.CtxMnuSep03.Text = "-"
        '
        'CtxMnuCopy
        '
        Me.CtxMnuCopy.Index = 12
        Me.CtxMnuCopy.Tag = "COPY"
        Me.CtxMnuCopy.Text = "Kopiuj"
        '
        'CtxMnuPaste
        '
        Me.CtxMnuPaste.Index = 13
        Me.CtxMnuPaste.Tag = "PASTE"
        Me.CtxMnuPaste.Text = "Wklej"
        '
        'CtxMnuSep04
        '
        Me.CtxMnuSep04.Index = 14
        Me.CtxMnuSep04.Tag = ""
        Me.CtxMnuSep04.Text = "-"
        '
        'CtxMnuNewAnalZasoby
        '
        Me.CtxMnuNewAnalZasoby.ImageIndex = 7
        Me.CtxMnuNewAnalZasoby.Index = 15
        Me.CtxMnuNewAnalZasoby.OwnerDraw = True
        Me.CtxMnuNewAnalZasoby.Tag = "NEWANALZASOBY"
        Me.CtxMnuNewAnalZasoby.Text = "Utwórz analitykę dla zasobów"
        '
        'CtxMnuSep05
        '
        Me.CtxMnuSep05.Index = 16
        Me.CtxMnuSep05.Tag = ""
        Me.CtxMnuSep05.Text = "-"
        '
        'CtxMnuImport
        '
        Me.CtxMnuImport.Index = 17
        Me.CtxMnuImport.Tag = "IMPORT"
        Me.CtxMnuImport.Text = "Importuj plan kont z innej ewidencji"
        '
        'TbBtNewAnal
        '
        Me.TbBtNewAnal.ImageIndex = 5
        Me.TbBtNewAnal.Name = "TbBtNewAnal"
        Me.TbBtNewAnal.Tag = "NEWANAL"
        '
        'TbBtNewSlownik
        '
        Me.TbBtNewSlownik.ImageIndex = 6
        Me.TbBtNewSlownik.Name = "TbBtNewSlownik"
        Me.TbBtNewSlownik.Tag = "NEWSLOWNIK"
        '
        'TbBtSep01
        '
        Me.TbBtSep01.Name = "TbBtSep01"
        Me.TbBtSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TbBtPrint
        '
        Me.TbBtPrint.ImageIndex = 7
        Me.TbBtPrint.Name = "TbBtPrint"
        Me.TbBtPrint.Tag = "PRINT"
        '
        'CtxMnuSep06
        '
        Me.CtxMnuSep06.Index = 4
        Me.CtxMnuSep06.Tag = ""
        Me.CtxMnuSep06.Text = "-"
        '
        'CtxMnuKartotekaKonta
        '
        Me.CtxMnuKartotekaKonta.Index = 5
        Me.CtxMnuKartotekaKonta.Tag = "KARTOTEKAKONTA"
        Me.CtxMnuKartotekaKonta.Text = "Kartoteka konta"
        '
        'frmPlanKont
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(777, 479)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPlanKont"
        Me.Text = "Plan kont"
        Me.ResumeLayout(False)

    End Sub
End Class
