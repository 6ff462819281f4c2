<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmSprawaUser
    Inherits frmBaseDbItem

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSprawaUser))
        Me.ImgListListV = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuDokumenty = New torlerel.PVContextMenu
        Me.CtxMnuDokumentyNew = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuDokumentyOpen = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuDokumentySep01 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuDokumentyDelete = New torlerel.PVContextMenu.CMenuItem
        Me.PnlForm = New System.Windows.Forms.Panel
        Me.PnlDokumenty = New System.Windows.Forms.Panel
        Me.GBoxDokumenty = New System.Windows.Forms.GroupBox
        Me.PnlListV = New System.Windows.Forms.Panel
        Me.ListVDokumenty = New System.Windows.Forms.ListView
        Me.CHListVDokumentyLp = New System.Windows.Forms.ColumnHeader
        Me.CHListVDokumentyNazwa = New System.Windows.Forms.ColumnHeader
        Me.CHListVDokumentyUser = New System.Windows.Forms.ColumnHeader
        Me.PnlTBar = New System.Windows.Forms.Panel
        Me.TBarDokumenty = New System.Windows.Forms.ToolBar
        Me.TBarDokumentyNew = New System.Windows.Forms.ToolBarButton
        Me.TBarDokumentyOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarDokumentySep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarDokumentyDelete = New System.Windows.Forms.ToolBarButton
        Me.PnlTop = New System.Windows.Forms.Panel
        Me.GBoxTop = New System.Windows.Forms.GroupBox
        Me.TxtKontrahent = New System.Windows.Forms.TextBox
        Me.LblKontrahent = New System.Windows.Forms.Label
        Me.TxtOpisSprawy = New System.Windows.Forms.TextBox
        Me.LblOpisSprawy = New System.Windows.Forms.Label
        Me.LblTrescZakonczenia = New System.Windows.Forms.Label
        Me.ChkZalatwiona = New System.Windows.Forms.CheckBox
        Me.TxtTrescZamkniecia = New System.Windows.Forms.TextBox
        Me.TxtTrescDekretacji = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtZleceniodawca = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.DtDataReakcji = New torlerel.PVDtPicker
        Me.PanelFill.SuspendLayout()
        Me.PnlForm.SuspendLayout()
        Me.PnlDokumenty.SuspendLayout()
        Me.GBoxDokumenty.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlForm)
        Me.PanelFill.Size = New System.Drawing.Size(733, 569)
        '
        'ImgListListV
        '
        Me.ImgListListV.ImageStream = CType(resources.GetObject("ImgListListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListListV.Images.SetKeyName(0, "")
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
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "Delete16.ico")
        '
        'CtxMnuDokumenty
        '
        Me.CtxMnuDokumenty.ImageList = Me.ImgListTb
        Me.CtxMnuDokumenty.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuDokumentyNew, Me.CtxMnuDokumentyOpen, Me.CtxMnuDokumentySep01, Me.CtxMnuDokumentyDelete})
        '
        'CtxMnuDokumentyNew
        '
        Me.CtxMnuDokumentyNew.ImageIndex = 0
        Me.CtxMnuDokumentyNew.Index = 0
        Me.CtxMnuDokumentyNew.OwnerDraw = True
        Me.CtxMnuDokumentyNew.Tag = "NEWDOKUMENT"
        Me.CtxMnuDokumentyNew.Text = "Dodaj"
        '
        'CtxMnuDokumentyOpen
        '
        Me.CtxMnuDokumentyOpen.ImageIndex = 2
        Me.CtxMnuDokumentyOpen.Index = 1
        Me.CtxMnuDokumentyOpen.OwnerDraw = True
        Me.CtxMnuDokumentyOpen.Tag = "OPENDOKUMENT"
        Me.CtxMnuDokumentyOpen.Text = "Edycja"
        '
        'CtxMnuDokumentySep01
        '
        Me.CtxMnuDokumentySep01.Index = 2
        Me.CtxMnuDokumentySep01.Tag = ""
        Me.CtxMnuDokumentySep01.Text = "-"
        '
        'CtxMnuDokumentyDelete
        '
        Me.CtxMnuDokumentyDelete.ImageIndex = 3
        Me.CtxMnuDokumentyDelete.Index = 3
        Me.CtxMnuDokumentyDelete.OwnerDraw = True
        Me.CtxMnuDokumentyDelete.Tag = "DELETEDOKUMENT"
        Me.CtxMnuDokumentyDelete.Text = "Usuń"
        '
        'PnlForm
        '
        Me.PnlForm.Controls.Add(Me.PnlDokumenty)
        Me.PnlForm.Controls.Add(Me.PnlTop)
        Me.PnlForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlForm.Location = New System.Drawing.Point(0, 0)
        Me.PnlForm.Name = "PnlForm"
        Me.PnlForm.Size = New System.Drawing.Size(733, 569)
        Me.PnlForm.TabIndex = 1
        '
        'PnlDokumenty
        '
        Me.PnlDokumenty.Controls.Add(Me.GBoxDokumenty)
        Me.PnlDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlDokumenty.Location = New System.Drawing.Point(0, 380)
        Me.PnlDokumenty.Name = "PnlDokumenty"
        Me.PnlDokumenty.Size = New System.Drawing.Size(733, 189)
        Me.PnlDokumenty.TabIndex = 1
        '
        'GBoxDokumenty
        '
        Me.GBoxDokumenty.Controls.Add(Me.PnlListV)
        Me.GBoxDokumenty.Controls.Add(Me.PnlTBar)
        Me.GBoxDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDokumenty.Name = "GBoxDokumenty"
        Me.GBoxDokumenty.Size = New System.Drawing.Size(733, 189)
        Me.GBoxDokumenty.TabIndex = 3
        Me.GBoxDokumenty.TabStop = False
        Me.GBoxDokumenty.Text = "Dokumenty"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListVDokumenty)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 48)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(727, 138)
        Me.PnlListV.TabIndex = 1
        '
        'ListVDokumenty
        '
        Me.ListVDokumenty.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHListVDokumentyLp, Me.CHListVDokumentyNazwa, Me.CHListVDokumentyUser})
        Me.ListVDokumenty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVDokumenty.FullRowSelect = True
        Me.ListVDokumenty.HideSelection = False
        Me.ListVDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.ListVDokumenty.MultiSelect = False
        Me.ListVDokumenty.Name = "ListVDokumenty"
        Me.ListVDokumenty.Size = New System.Drawing.Size(727, 138)
        Me.ListVDokumenty.TabIndex = 11
        Me.ListVDokumenty.UseCompatibleStateImageBehavior = False
        Me.ListVDokumenty.View = System.Windows.Forms.View.Details
        '
        'CHListVDokumentyLp
        '
        Me.CHListVDokumentyLp.Text = "Lp"
        Me.CHListVDokumentyLp.Width = 40
        '
        'CHListVDokumentyNazwa
        '
        Me.CHListVDokumentyNazwa.Text = "Nazwa"
        Me.CHListVDokumentyNazwa.Width = 330
        '
        'CHListVDokumentyUser
        '
        Me.CHListVDokumentyUser.Text = "Użytkownik"
        Me.CHListVDokumentyUser.Width = 250
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBarDokumenty)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(3, 18)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Size = New System.Drawing.Size(727, 30)
        Me.PnlTBar.TabIndex = 0
        '
        'TBarDokumenty
        '
        Me.TBarDokumenty.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarDokumenty.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarDokumentyNew, Me.TBarDokumentyOpen, Me.TBarDokumentySep01, Me.TBarDokumentyDelete})
        Me.TBarDokumenty.Divider = False
        Me.TBarDokumenty.DropDownArrows = True
        Me.TBarDokumenty.ImageList = Me.ImgListTb
        Me.TBarDokumenty.Location = New System.Drawing.Point(0, 0)
        Me.TBarDokumenty.Name = "TBarDokumenty"
        Me.TBarDokumenty.ShowToolTips = True
        Me.TBarDokumenty.Size = New System.Drawing.Size(727, 26)
        Me.TBarDokumenty.TabIndex = 10
        '
        'TBarDokumentyNew
        '
        Me.TBarDokumentyNew.ImageIndex = 0
        Me.TBarDokumentyNew.Name = "TBarDokumentyNew"
        Me.TBarDokumentyNew.Tag = "NEWDOKUMENT"
        Me.TBarDokumentyNew.ToolTipText = "Dodaj"
        '
        'TBarDokumentyOpen
        '
        Me.TBarDokumentyOpen.ImageIndex = 2
        Me.TBarDokumentyOpen.Name = "TBarDokumentyOpen"
        Me.TBarDokumentyOpen.Tag = "OPENDOKUMENT"
        Me.TBarDokumentyOpen.ToolTipText = "Otwórz"
        '
        'TBarDokumentySep01
        '
        Me.TBarDokumentySep01.Name = "TBarDokumentySep01"
        Me.TBarDokumentySep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarDokumentyDelete
        '
        Me.TBarDokumentyDelete.ImageIndex = 3
        Me.TBarDokumentyDelete.Name = "TBarDokumentyDelete"
        Me.TBarDokumentyDelete.Tag = "DELETEDOKUMENT"
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(733, 380)
        Me.PnlTop.TabIndex = 0
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.TxtKontrahent)
        Me.GBoxTop.Controls.Add(Me.LblKontrahent)
        Me.GBoxTop.Controls.Add(Me.TxtOpisSprawy)
        Me.GBoxTop.Controls.Add(Me.LblOpisSprawy)
        Me.GBoxTop.Controls.Add(Me.LblTrescZakonczenia)
        Me.GBoxTop.Controls.Add(Me.ChkZalatwiona)
        Me.GBoxTop.Controls.Add(Me.TxtTrescZamkniecia)
        Me.GBoxTop.Controls.Add(Me.TxtTrescDekretacji)
        Me.GBoxTop.Controls.Add(Me.Label2)
        Me.GBoxTop.Controls.Add(Me.TxtZleceniodawca)
        Me.GBoxTop.Controls.Add(Me.Label9)
        Me.GBoxTop.Controls.Add(Me.Label4)
        Me.GBoxTop.Controls.Add(Me.DtDataReakcji)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(733, 380)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        '
        'TxtKontrahent
        '
        Me.TxtKontrahent.Enabled = False
        Me.TxtKontrahent.Location = New System.Drawing.Point(12, 88)
        Me.TxtKontrahent.Name = "TxtKontrahent"
        Me.TxtKontrahent.Size = New System.Drawing.Size(709, 22)
        Me.TxtKontrahent.TabIndex = 98
        '
        'LblKontrahent
        '
        Me.LblKontrahent.AutoSize = True
        Me.LblKontrahent.Location = New System.Drawing.Point(9, 68)
        Me.LblKontrahent.Name = "LblKontrahent"
        Me.LblKontrahent.Size = New System.Drawing.Size(78, 17)
        Me.LblKontrahent.TabIndex = 99
        Me.LblKontrahent.Text = "Kontrahent"
        '
        'TxtOpisSprawy
        '
        Me.TxtOpisSprawy.AcceptsReturn = True
        Me.TxtOpisSprawy.Enabled = False
        Me.TxtOpisSprawy.Location = New System.Drawing.Point(12, 138)
        Me.TxtOpisSprawy.MaxLength = 255
        Me.TxtOpisSprawy.Multiline = True
        Me.TxtOpisSprawy.Name = "TxtOpisSprawy"
        Me.TxtOpisSprawy.Size = New System.Drawing.Size(709, 40)
        Me.TxtOpisSprawy.TabIndex = 96
        '
        'LblOpisSprawy
        '
        Me.LblOpisSprawy.AutoSize = True
        Me.LblOpisSprawy.Location = New System.Drawing.Point(9, 118)
        Me.LblOpisSprawy.Name = "LblOpisSprawy"
        Me.LblOpisSprawy.Size = New System.Drawing.Size(85, 17)
        Me.LblOpisSprawy.TabIndex = 97
        Me.LblOpisSprawy.Text = "Opis sprawy"
        '
        'LblTrescZakonczenia
        '
        Me.LblTrescZakonczenia.AutoSize = True
        Me.LblTrescZakonczenia.Location = New System.Drawing.Point(12, 259)
        Me.LblTrescZakonczenia.Name = "LblTrescZakonczenia"
        Me.LblTrescZakonczenia.Size = New System.Drawing.Size(168, 17)
        Me.LblTrescZakonczenia.TabIndex = 95
        Me.LblTrescZakonczenia.Text = "Opis sposobu załatwienia"
        '
        'ChkZalatwiona
        '
        Me.ChkZalatwiona.AutoSize = True
        Me.ChkZalatwiona.Location = New System.Drawing.Point(12, 332)
        Me.ChkZalatwiona.Name = "ChkZalatwiona"
        Me.ChkZalatwiona.Size = New System.Drawing.Size(147, 21)
        Me.ChkZalatwiona.TabIndex = 94
        Me.ChkZalatwiona.Text = "Sprawa załatwiona"
        Me.ChkZalatwiona.UseVisualStyleBackColor = True
        '
        'TxtTrescZamkniecia
        '
        Me.TxtTrescZamkniecia.AcceptsReturn = True
        Me.TxtTrescZamkniecia.Location = New System.Drawing.Point(12, 279)
        Me.TxtTrescZamkniecia.MaxLength = 255
        Me.TxtTrescZamkniecia.Multiline = True
        Me.TxtTrescZamkniecia.Name = "TxtTrescZamkniecia"
        Me.TxtTrescZamkniecia.Size = New System.Drawing.Size(709, 38)
        Me.TxtTrescZamkniecia.TabIndex = 93
        '
        'TxtTrescDekretacji
        '
        Me.TxtTrescDekretacji.AcceptsReturn = True
        Me.TxtTrescDekretacji.Enabled = False
        Me.TxtTrescDekretacji.Location = New System.Drawing.Point(12, 207)
        Me.TxtTrescDekretacji.MaxLength = 255
        Me.TxtTrescDekretacji.Multiline = True
        Me.TxtTrescDekretacji.Name = "TxtTrescDekretacji"
        Me.TxtTrescDekretacji.Size = New System.Drawing.Size(709, 38)
        Me.TxtTrescDekretacji.TabIndex = 89
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 187)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(218, 17)
        Me.Label2.TabIndex = 92
        Me.Label2.Text = "Wytyczne sposobu postępowania"
        '
        'TxtZleceniodawca
        '
        Me.TxtZleceniodawca.Enabled = False
        Me.TxtZleceniodawca.Location = New System.Drawing.Point(12, 36)
        Me.TxtZleceniodawca.Name = "TxtZleceniodawca"
        Me.TxtZleceniodawca.Size = New System.Drawing.Size(603, 22)
        Me.TxtZleceniodawca.TabIndex = 87
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 17)
        Me.Label9.TabIndex = 91
        Me.Label9.Text = "Dekretujący"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(618, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 17)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "Termin"
        '
        'DtDataReakcji
        '
        Me.DtDataReakcji.CustomFormat = "yyyy-MM-dd"
        Me.DtDataReakcji.Enabled = False
        Me.DtDataReakcji.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataReakcji.Location = New System.Drawing.Point(621, 36)
        Me.DtDataReakcji.Name = "DtDataReakcji"
        Me.DtDataReakcji.Size = New System.Drawing.Size(100, 22)
        Me.DtDataReakcji.TabIndex = 88
        Me.DtDataReakcji.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'frmSprawaUser
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(733, 606)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSprawaUser"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlForm.ResumeLayout(False)
        Me.PnlDokumenty.ResumeLayout(False)
        Me.GBoxDokumenty.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImgListListV As System.Windows.Forms.ImageList
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuDokumenty As torlerel.PVContextMenu
    Friend CtxMnuDokumentyNew As PVContextMenu.CMenuItem
    Friend CtxMnuDokumentyOpen As PVContextMenu.CMenuItem
    Friend CtxMnuDokumentySep01 As PVContextMenu.CMenuItem
    Friend CtxMnuDokumentyDelete As PVContextMenu.CMenuItem
    Friend WithEvents PnlForm As System.Windows.Forms.Panel
    Friend WithEvents PnlDokumenty As System.Windows.Forms.Panel
    Friend WithEvents GBoxDokumenty As System.Windows.Forms.GroupBox
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents ListVDokumenty As System.Windows.Forms.ListView
    Friend WithEvents CHListVDokumentyLp As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHListVDokumentyNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents TBarDokumenty As System.Windows.Forms.ToolBar
    Friend WithEvents TBarDokumentyNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarDokumentyOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarDokumentySep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarDokumentyDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents TxtKontrahent As System.Windows.Forms.TextBox
    Friend WithEvents LblKontrahent As System.Windows.Forms.Label
    Friend WithEvents TxtOpisSprawy As System.Windows.Forms.TextBox
    Friend WithEvents LblOpisSprawy As System.Windows.Forms.Label
    Friend WithEvents LblTrescZakonczenia As System.Windows.Forms.Label
    Friend WithEvents ChkZalatwiona As System.Windows.Forms.CheckBox
    Friend WithEvents TxtTrescZamkniecia As System.Windows.Forms.TextBox
    Friend WithEvents TxtTrescDekretacji As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtZleceniodawca As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DtDataReakcji As torlerel.PVDtPicker
    Friend WithEvents CHListVDokumentyUser As System.Windows.Forms.ColumnHeader
End Class
