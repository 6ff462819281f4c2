<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPozycjeSlownikow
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


    Friend WithEvents ImgList As System.Windows.Forms.ImageList

    Friend WithEvents CtxMnuTreeV As torlerel.PVContextMenu
    Friend WithEvents ImgListMnu As System.Windows.Forms.ImageList
    Friend CtxMnuTreeVNew As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuTreeVOpen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuTreeVDelete As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuTreeVSep01 As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents CtxMnuListV As torlerel.PVContextMenu
    Friend CtxMnuListVNew As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVOpen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVSep01 As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents TBarBtOk As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImgListTBar As System.Windows.Forms.ImageList
    Friend WithEvents TBarBtClose As System.Windows.Forms.ToolBarButton
    Friend CtxMnuTreeVSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuTreeVRachunkiWirt As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVSep02 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVCopy As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVPaste As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuTreeVSep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuTreeVINetGen As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents TBarBtSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents CtxMnuPrint As torlerel.PVContextMenu
    Friend CtxMnuPrintLista As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintElvonix As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintElvonixLst As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVSep03 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVGlobalUpdate As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVGlobalAdd As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents CtxMnuPrintFormatKoperty As torlerel.PVContextMenu
    Friend CtxMnuPrintKopertaDL As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintKopertaC6 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuPrintKopertaC5 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuTreeVSep04 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuTreeVPrintKoperta As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVSep04 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVPrintKoperta As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVSendSms As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVPrintElvonix As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVSep05 As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVSendPowElvonix As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuListVDelete As torlerel.PVContextMenu.CMenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPozycjeSlownikow))
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuTreeV = New torlerel.PVContextMenu
        Me.ImgListMnu = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuTreeVNew = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTreeVOpen = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTreeVSep01 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTreeVDelete = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTreeVSep02 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTreeVRachunkiWirt = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTreeVSep03 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTreeVINetGen = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTreeVSep04 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuTreeVPrintKoperta = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListV = New torlerel.PVContextMenu
        Me.CtxMnuListVNew = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVOpen = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVSep01 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVDelete = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVSep02 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVCopy = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVPaste = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVSep03 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVGlobalUpdate = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVGlobalAdd = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVSep04 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVPrintElvonix = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVPrintKoperta = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVSendSms = New torlerel.PVContextMenu.CMenuItem
        Me.TBarBtOk = New System.Windows.Forms.ToolBarButton
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.TBarBtClose = New System.Windows.Forms.ToolBarButton
        Me.TBarBtSep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarBtPrint = New System.Windows.Forms.ToolBarButton
        Me.CtxMnuPrint = New torlerel.PVContextMenu
        Me.CtxMnuPrintLista = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuPrintElvonix = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuPrintElvonixLst = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuPrintFormatKoperty = New torlerel.PVContextMenu
        Me.CtxMnuPrintKopertaDL = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuPrintKopertaC6 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuPrintKopertaC5 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVSep05 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuListVSendPowElvonix = New torlerel.PVContextMenu.CMenuItem
        Me.SuspendLayout()
        '
        'TBar
        '
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarBtOk, Me.TBarBtClose, Me.TBarBtSep01, Me.TBarBtPrint})
        Me.TBar.ButtonSize = New System.Drawing.Size(23, 22)
        Me.TBar.ImageList = Me.ImgListTBar
        Me.TBar.Size = New System.Drawing.Size(773, 33)
        '
        'StBar
        '
        Me.StBar.Location = New System.Drawing.Point(0, 446)
        Me.StBar.Size = New System.Drawing.Size(773, 30)
        '
        'TreeV
        '
        Me.TreeV.ContextMenu = Me.CtxMnuTreeV
        Me.TreeV.ImageIndex = 0
        Me.TreeV.ImageList = Me.ImgList
        Me.TreeV.LineColor = System.Drawing.Color.Black
        Me.TreeV.SelectedImageIndex = 0
        Me.TreeV.Size = New System.Drawing.Size(302, 413)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(466, 43)
        '
        'ListV
        '
        Me.ListV.ContextMenu = Me.CtxMnuListV
        Me.ListV.Location = New System.Drawing.Point(0, 43)
        Me.ListV.MultiSelect = True
        Me.ListV.Size = New System.Drawing.Size(466, 370)
        Me.ListV.SmallImageList = Me.ImgList
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "")
        Me.ImgList.Images.SetKeyName(1, "")
        Me.ImgList.Images.SetKeyName(2, "")
        Me.ImgList.Images.SetKeyName(3, "")
        '
        'CtxMnuTreeV
        '
        Me.CtxMnuTreeV.ImageList = Me.ImgListMnu
        Me.CtxMnuTreeV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuTreeVNew, Me.CtxMnuTreeVOpen, Me.CtxMnuTreeVSep01, Me.CtxMnuTreeVDelete, Me.CtxMnuTreeVSep02, Me.CtxMnuTreeVRachunkiWirt, Me.CtxMnuTreeVSep03, Me.CtxMnuTreeVINetGen, Me.CtxMnuTreeVSep04, Me.CtxMnuTreeVPrintKoperta})
        '
        'ImgListMnu
        '
        Me.ImgListMnu.ImageStream = CType(resources.GetObject("ImgListMnu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListMnu.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListMnu.Images.SetKeyName(0, "")
        Me.ImgListMnu.Images.SetKeyName(1, "")
        Me.ImgListMnu.Images.SetKeyName(2, "")
        Me.ImgListMnu.Images.SetKeyName(3, "")
        Me.ImgListMnu.Images.SetKeyName(4, "SendMail.ico")
        '
        'CtxMnuTreeVNew
        '
        Me.CtxMnuTreeVNew.ImageIndex = 0
        Me.CtxMnuTreeVNew.Index = 0
        Me.CtxMnuTreeVNew.OwnerDraw = True
        Me.CtxMnuTreeVNew.Tag = "NEWSLOWNIK"
        Me.CtxMnuTreeVNew.Text = "Nowy słownik"
        '
        'CtxMnuTreeVOpen
        '
        Me.CtxMnuTreeVOpen.ImageIndex = 1
        Me.CtxMnuTreeVOpen.Index = 1
        Me.CtxMnuTreeVOpen.OwnerDraw = True
        Me.CtxMnuTreeVOpen.Tag = "OPENSLOWNIK"
        Me.CtxMnuTreeVOpen.Text = "Edycja"
        '
        'CtxMnuTreeVSep01
        '
        Me.CtxMnuTreeVSep01.Index = 2
        Me.CtxMnuTreeVSep01.Tag = ""
        Me.CtxMnuTreeVSep01.Text = "-"
        '
        'CtxMnuTreeVDelete
        '
        Me.CtxMnuTreeVDelete.ImageIndex = 2
        Me.CtxMnuTreeVDelete.Index = 3
        Me.CtxMnuTreeVDelete.OwnerDraw = True
        Me.CtxMnuTreeVDelete.Tag = "DELETESLOWNIK"
        Me.CtxMnuTreeVDelete.Text = "Usuń"
        '
        'CtxMnuTreeVSep02
        '
        Me.CtxMnuTreeVSep02.Index = 4
        Me.CtxMnuTreeVSep02.Tag = ""
        Me.CtxMnuTreeVSep02.Text = "-"
        '
        'CtxMnuTreeVRachunkiWirt
        '
        Me.CtxMnuTreeVRachunkiWirt.ImageIndex = 3
        Me.CtxMnuTreeVRachunkiWirt.Index = 5
        Me.CtxMnuTreeVRachunkiWirt.OwnerDraw = True
        Me.CtxMnuTreeVRachunkiWirt.Tag = "CREATERACHWIRT"
        Me.CtxMnuTreeVRachunkiWirt.Text = "Przypisz rachunki bankowe"
        '
        'CtxMnuTreeVSep03
        '
        Me.CtxMnuTreeVSep03.Index = 6
        Me.CtxMnuTreeVSep03.Tag = ""
        Me.CtxMnuTreeVSep03.Text = "-"
        '
        'CtxMnuTreeVINetGen
        '
        Me.CtxMnuTreeVINetGen.Index = 7
        Me.CtxMnuTreeVINetGen.Tag = "GENINET"
        Me.CtxMnuTreeVINetGen.Text = "Generuj kody i hasła dostępu do kartoteki internetowej"
        '
        'CtxMnuTreeVSep04
        '
        Me.CtxMnuTreeVSep04.Index = 8
        Me.CtxMnuTreeVSep04.Tag = ""
        Me.CtxMnuTreeVSep04.Text = "-"
        '
        'CtxMnuTreeVPrintKoperta
        '
        Me.CtxMnuTreeVPrintKoperta.Index = 9
        Me.CtxMnuTreeVPrintKoperta.Tag = ""
        Me.CtxMnuTreeVPrintKoperta.Text = "Adresuj koperty"
        '
        'CtxMnuListV
        '
        Me.CtxMnuListV.ImageList = Me.ImgListMnu
        Me.CtxMnuListV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuListVNew, Me.CtxMnuListVOpen, Me.CtxMnuListVSep01, Me.CtxMnuListVDelete, Me.CtxMnuListVSep02, Me.CtxMnuListVCopy, Me.CtxMnuListVPaste, Me.CtxMnuListVSep03, Me.CtxMnuListVGlobalUpdate, Me.CtxMnuListVGlobalAdd, Me.CtxMnuListVSep04, Me.CtxMnuListVPrintElvonix, Me.CtxMnuListVPrintKoperta, Me.CtxMnuListVSep05, Me.CtxMnuListVSendPowElvonix, Me.CtxMnuListVSendSms})
        '
        'CtxMnuListVNew
        '
        Me.CtxMnuListVNew.ImageIndex = 0
        Me.CtxMnuListVNew.Index = 0
        Me.CtxMnuListVNew.OwnerDraw = True
        Me.CtxMnuListVNew.Tag = "NEWPOZYCJA"
        Me.CtxMnuListVNew.Text = "Nowy "
        '
        'CtxMnuListVOpen
        '
        Me.CtxMnuListVOpen.ImageIndex = 1
        Me.CtxMnuListVOpen.Index = 1
        Me.CtxMnuListVOpen.OwnerDraw = True
        Me.CtxMnuListVOpen.Tag = "OPENPOZYCJA"
        Me.CtxMnuListVOpen.Text = "Edycja"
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
        Me.CtxMnuListVDelete.Tag = "DELETEPOZYCJA"
        Me.CtxMnuListVDelete.Text = "Usuń"
        '
        'CtxMnuListVSep02
        '
        Me.CtxMnuListVSep02.Index = 4
        Me.CtxMnuListVSep02.Tag = ""
        Me.CtxMnuListVSep02.Text = "-"
        '
        'CtxMnuListVCopy
        '
        Me.CtxMnuListVCopy.Index = 5
        Me.CtxMnuListVCopy.Tag = "COPY"
        Me.CtxMnuListVCopy.Text = "Kopiuj"
        '
        'CtxMnuListVPaste
        '
        Me.CtxMnuListVPaste.Index = 6
        Me.CtxMnuListVPaste.Tag = "PASTE"
        Me.CtxMnuListVPaste.Text = "Wklej"
        '
        'CtxMnuListVSep03
        '
        Me.CtxMnuListVSep03.Index = 7
        Me.CtxMnuListVSep03.Tag = ""
        Me.CtxMnuListVSep03.Text = "-"
        '
        'CtxMnuListVGlobalUpdate
        '
        Me.CtxMnuListVGlobalUpdate.Index = 8
        Me.CtxMnuListVGlobalUpdate.Tag = "GLOBALUPDATEPOZYCJA"
        Me.CtxMnuListVGlobalUpdate.Text = "Aktualizuj dane kontrahenta we wszystkich ewidencjach"
        '
        'CtxMnuListVGlobalAdd
        '
        Me.CtxMnuListVGlobalAdd.Index = 9
        Me.CtxMnuListVGlobalAdd.Tag = "GLOBALADDPOZYCJA"
        Me.CtxMnuListVGlobalAdd.Text = "Utwórz kontrahenta we wszystkich ewidencjach"
        '
        'CtxMnuListVSep04
        '
        Me.CtxMnuListVSep04.Index = 10
        Me.CtxMnuListVSep04.Tag = ""
        Me.CtxMnuListVSep04.Text = "-"
        '
        'CtxMnuListVPrintElvonix
        '
        Me.CtxMnuListVPrintElvonix.Index = 11
        Me.CtxMnuListVPrintElvonix.Tag = "PRINT_ELVONIX_POZYCJA"
        Me.CtxMnuListVPrintElvonix.Text = "Drukuj powiadomienie o ELVONIX"
        '
        'CtxMnuListVPrintKoperta
        '
        Me.CtxMnuListVPrintKoperta.Index = 12
        Me.CtxMnuListVPrintKoperta.Tag = ""
        Me.CtxMnuListVPrintKoperta.Text = "Adresuj kopertę"
        '
        'CtxMnuListVSendSms
        '
        Me.CtxMnuListVSendSms.ImageIndex = 4
        Me.CtxMnuListVSendSms.Index = 15
        Me.CtxMnuListVSendSms.OwnerDraw = True
        Me.CtxMnuListVSendSms.Tag = "SENDSMS"
        Me.CtxMnuListVSendSms.Text = "Wyślij SMS"
        '
        'TBarBtOk
        '
        Me.TBarBtOk.ImageIndex = 0
        Me.TBarBtOk.Name = "TBarBtOk"
        Me.TBarBtOk.Tag = "OK"
        Me.TBarBtOk.ToolTipText = "Wybierz"
        '
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "")
        Me.ImgListTBar.Images.SetKeyName(1, "")
        Me.ImgListTBar.Images.SetKeyName(2, "Print.ico")
        '
        'TBarBtClose
        '
        Me.TBarBtClose.ImageIndex = 1
        Me.TBarBtClose.Name = "TBarBtClose"
        Me.TBarBtClose.Tag = "CLOSE"
        Me.TBarBtClose.ToolTipText = "Zamknij"
        '
        'TBarBtSep01
        '
        Me.TBarBtSep01.Name = "TBarBtSep01"
        Me.TBarBtSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtPrint
        '
        Me.TBarBtPrint.ImageIndex = 2
        Me.TBarBtPrint.Name = "TBarBtPrint"
        Me.TBarBtPrint.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        '
        'CtxMnuPrint
        '
        Me.CtxMnuPrint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuPrintLista, Me.CtxMnuPrintElvonix, Me.CtxMnuPrintElvonixLst})
        '
        'CtxMnuPrintLista
        '
        Me.CtxMnuPrintLista.Index = 0
        Me.CtxMnuPrintLista.Tag = "PRINTLST"
        Me.CtxMnuPrintLista.Text = "Lista"
        '
        'CtxMnuPrintElvonix
        '
        Me.CtxMnuPrintElvonix.Index = 1
        Me.CtxMnuPrintElvonix.Tag = "PRINTIKMIND"
        Me.CtxMnuPrintElvonix.Text = "Kod i hasło do ELVONIX - indywidualnie"
        '
        'CtxMnuPrintElvonixLst
        '
        Me.CtxMnuPrintElvonixLst.Index = 2
        Me.CtxMnuPrintElvonixLst.Tag = "PRINTIKMLST"
        Me.CtxMnuPrintElvonixLst.Text = "Kod i hasło do ELVONIX - lista"
        '
        'CtxMnuPrintFormatKoperty
        '
        Me.CtxMnuPrintFormatKoperty.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuPrintKopertaDL, Me.CtxMnuPrintKopertaC6, Me.CtxMnuPrintKopertaC5})
        '
        'CtxMnuPrintKopertaDL
        '
        Me.CtxMnuPrintKopertaDL.Index = 0
        Me.CtxMnuPrintKopertaDL.Tag = "KOPERTADL"
        Me.CtxMnuPrintKopertaDL.Text = "Koperta DL"
        '
        'CtxMnuPrintKopertaC6
        '
        Me.CtxMnuPrintKopertaC6.Index = 1
        Me.CtxMnuPrintKopertaC6.Tag = "KOPERTAC6"
        Me.CtxMnuPrintKopertaC6.Text = "Koperta C6"
        '
        'CtxMnuPrintKopertaC5
        '
        Me.CtxMnuPrintKopertaC5.Index = 2
        Me.CtxMnuPrintKopertaC5.Tag = "KOPERTAC5"
        Me.CtxMnuPrintKopertaC5.Text = "Koperta C5"
        '
        'CtxMnuListVSep05
        '
        Me.CtxMnuListVSep05.Index = 13
        Me.CtxMnuListVSep05.Tag = ""
        Me.CtxMnuListVSep05.Text = "-"
        '
        'CtxMnuListVSendPowElvonix
        '
        Me.CtxMnuListVSendPowElvonix.ImageIndex = 4
        Me.CtxMnuListVSendPowElvonix.Index = 14
        Me.CtxMnuListVSendPowElvonix.OwnerDraw = True
        Me.CtxMnuListVSendPowElvonix.Tag = "SENDPOWIKM"
        Me.CtxMnuListVSendPowElvonix.Text = "Utwórz przesyłki e-mail  z powiadomieniami o ELVONIX"
        '
        'frmPozycjeSlownikow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(773, 476)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPozycjeSlownikow"
        Me.Text = "Słowniki"
        Me.ResumeLayout(False)

    End Sub
End Class
