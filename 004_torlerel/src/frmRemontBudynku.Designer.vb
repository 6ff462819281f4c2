<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmRemontBudynku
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRemontBudynku))
        Me.PnlTop = New System.Windows.Forms.Panel
        Me.GBoxTop = New System.Windows.Forms.GroupBox
        Me.BtWykonawca = New System.Windows.Forms.Button
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.LblWykonawca = New System.Windows.Forms.Label
        Me.TxtWykonawca = New System.Windows.Forms.TextBox
        Me.LblStatus = New System.Windows.Forms.Label
        Me.CboStatus = New System.Windows.Forms.ComboBox
        Me.LblDataDo = New System.Windows.Forms.Label
        Me.DtDataDo = New pvDateTimePicker.PVDtPicker
        Me.LblNazwa = New System.Windows.Forms.Label
        Me.TxtNazwa = New System.Windows.Forms.TextBox
        Me.LblDataOd = New System.Windows.Forms.Label
        Me.DtDataOd = New pvDateTimePicker.PVDtPicker
        Me.LblTypRemontu = New System.Windows.Forms.Label
        Me.CboTypRemontu = New System.Windows.Forms.ComboBox
        Me.PnlFill = New System.Windows.Forms.Panel
        Me.GBoxListV = New System.Windows.Forms.GroupBox
        Me.PnlListV = New System.Windows.Forms.Panel
        Me.ListV = New System.Windows.Forms.ListView
        Me.CHOpis = New System.Windows.Forms.ColumnHeader
        Me.CHIloscGodzin = New System.Windows.Forms.ColumnHeader
        Me.CHWrNetto = New System.Windows.Forms.ColumnHeader
        Me.CHStawkaVat = New System.Windows.Forms.ColumnHeader
        Me.CHWrVat = New System.Windows.Forms.ColumnHeader
        Me.CHBrutto = New System.Windows.Forms.ColumnHeader
        Me.CtxMnuListV = New PVContextMenu
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuListVNew = New PVContextMenu.CMenuItem
        Me.CtxMnuListVOpen = New PVContextMenu.CMenuItem
        Me.CtxMnuListVSep01 = New PVContextMenu.CMenuItem
        Me.CtxMnuListVDelete = New PVContextMenu.CMenuItem
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTBar = New System.Windows.Forms.Panel
        Me.TBar = New System.Windows.Forms.ToolBar
        Me.TBarPraceNew = New System.Windows.Forms.ToolBarButton
        Me.TBarPraceOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarPraceSep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarPraceDelete = New System.Windows.Forms.ToolBarButton
        Me.LblWrNetto = New System.Windows.Forms.Label
        Me.TxtWrPlan = New System.Windows.Forms.TextBox
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxListV.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(619, 395)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(619, 187)
        Me.PnlTop.TabIndex = 0
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.LblWrNetto)
        Me.GBoxTop.Controls.Add(Me.TxtWrPlan)
        Me.GBoxTop.Controls.Add(Me.BtWykonawca)
        Me.GBoxTop.Controls.Add(Me.LblWykonawca)
        Me.GBoxTop.Controls.Add(Me.TxtWykonawca)
        Me.GBoxTop.Controls.Add(Me.LblStatus)
        Me.GBoxTop.Controls.Add(Me.CboStatus)
        Me.GBoxTop.Controls.Add(Me.LblDataDo)
        Me.GBoxTop.Controls.Add(Me.DtDataDo)
        Me.GBoxTop.Controls.Add(Me.LblNazwa)
        Me.GBoxTop.Controls.Add(Me.TxtNazwa)
        Me.GBoxTop.Controls.Add(Me.LblDataOd)
        Me.GBoxTop.Controls.Add(Me.DtDataOd)
        Me.GBoxTop.Controls.Add(Me.LblTypRemontu)
        Me.GBoxTop.Controls.Add(Me.CboTypRemontu)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(619, 187)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        '
        'BtWykonawca
        '
        Me.BtWykonawca.ImageIndex = 0
        Me.BtWykonawca.ImageList = Me.ImgListBt
        Me.BtWykonawca.Location = New System.Drawing.Point(580, 99)
        Me.BtWykonawca.Name = "BtWykonawca"
        Me.BtWykonawca.Size = New System.Drawing.Size(27, 22)
        Me.BtWykonawca.TabIndex = 36
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'LblWykonawca
        '
        Me.LblWykonawca.Location = New System.Drawing.Point(9, 77)
        Me.LblWykonawca.Name = "LblWykonawca"
        Me.LblWykonawca.Size = New System.Drawing.Size(252, 19)
        Me.LblWykonawca.TabIndex = 37
        Me.LblWykonawca.Text = "Wykonawca"
        Me.LblWykonawca.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtWykonawca
        '
        Me.TxtWykonawca.Enabled = False
        Me.TxtWykonawca.Location = New System.Drawing.Point(12, 99)
        Me.TxtWykonawca.MaxLength = 200
        Me.TxtWykonawca.Name = "TxtWykonawca"
        Me.TxtWykonawca.Size = New System.Drawing.Size(562, 22)
        Me.TxtWykonawca.TabIndex = 35
        Me.TxtWykonawca.Tag = ""
        '
        'LblStatus
        '
        Me.LblStatus.Location = New System.Drawing.Point(9, 133)
        Me.LblStatus.Name = "LblStatus"
        Me.LblStatus.Size = New System.Drawing.Size(108, 20)
        Me.LblStatus.TabIndex = 33
        Me.LblStatus.Text = "Status"
        Me.LblStatus.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboStatus
        '
        Me.CboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatus.Location = New System.Drawing.Point(12, 154)
        Me.CboStatus.Name = "CboStatus"
        Me.CboStatus.Size = New System.Drawing.Size(169, 24)
        Me.CboStatus.TabIndex = 2
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(347, 133)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(129, 20)
        Me.LblDataDo.TabIndex = 31
        Me.LblDataDo.Text = "Data zakończenia"
        Me.LblDataDo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(350, 156)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(112, 22)
        Me.DtDataDo.TabIndex = 4
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(202, 16)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(314, 22)
        Me.LblNazwa.TabIndex = 29
        Me.LblNazwa.Text = "Nazwa"
        Me.LblNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(205, 42)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(402, 22)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = ""
        '
        'LblDataOd
        '
        Me.LblDataOd.Location = New System.Drawing.Point(202, 133)
        Me.LblDataOd.Name = "LblDataOd"
        Me.LblDataOd.Size = New System.Drawing.Size(125, 20)
        Me.LblDataOd.TabIndex = 27
        Me.LblDataOd.Text = "Data rozpoczęcia"
        Me.LblDataOd.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(205, 156)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(122, 22)
        Me.DtDataOd.TabIndex = 3
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblTypRemontu
        '
        Me.LblTypRemontu.Location = New System.Drawing.Point(9, 17)
        Me.LblTypRemontu.Name = "LblTypRemontu"
        Me.LblTypRemontu.Size = New System.Drawing.Size(108, 22)
        Me.LblTypRemontu.TabIndex = 26
        Me.LblTypRemontu.Text = "Rodzaj remontu"
        Me.LblTypRemontu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboTypRemontu
        '
        Me.CboTypRemontu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypRemontu.Location = New System.Drawing.Point(12, 42)
        Me.CboTypRemontu.Name = "CboTypRemontu"
        Me.CboTypRemontu.Size = New System.Drawing.Size(169, 24)
        Me.CboTypRemontu.TabIndex = 0
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxListV)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 187)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(619, 208)
        Me.PnlFill.TabIndex = 1
        '
        'GBoxListV
        '
        Me.GBoxListV.Controls.Add(Me.PnlListV)
        Me.GBoxListV.Controls.Add(Me.PnlTBar)
        Me.GBoxListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxListV.Location = New System.Drawing.Point(0, 0)
        Me.GBoxListV.Name = "GBoxListV"
        Me.GBoxListV.Size = New System.Drawing.Size(619, 208)
        Me.GBoxListV.TabIndex = 0
        Me.GBoxListV.TabStop = False
        Me.GBoxListV.Text = "Wykonane prace"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListV)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 44)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(613, 161)
        Me.PnlListV.TabIndex = 19
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHOpis, Me.CHIloscGodzin, Me.CHWrNetto, Me.CHStawkaVat, Me.CHWrVat, Me.CHBrutto})
        Me.ListV.ContextMenu = Me.CtxMnuListV
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.Location = New System.Drawing.Point(0, 0)
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(613, 161)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 5
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHOpis
        '
        Me.CHOpis.Text = "Opis"
        Me.CHOpis.Width = 150
        '
        'CHIloscGodzin
        '
        Me.CHIloscGodzin.Text = "Ilość godzin"
        Me.CHIloscGodzin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHIloscGodzin.Width = 80
        '
        'CHWrNetto
        '
        Me.CHWrNetto.Text = "Netto"
        Me.CHWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWrNetto.Width = 100
        '
        'CHStawkaVat
        '
        Me.CHStawkaVat.Text = "St. vat"
        Me.CHStawkaVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CHWrVat
        '
        Me.CHWrVat.Text = "Vat"
        Me.CHWrVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHWrVat.Width = 80
        '
        'CHBrutto
        '
        Me.CHBrutto.Text = "Brutto"
        Me.CHBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHBrutto.Width = 100
        '
        'CtxMnuListV
        '
        Me.CtxMnuListV.ImageList = Me.ImgListTb
        Me.CtxMnuListV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuListVNew, Me.CtxMnuListVOpen, Me.CtxMnuListVSep01, Me.CtxMnuListVDelete})
        '
        'ImgListTb
        '
        Me.ImgListTb.ImageStream = CType(resources.GetObject("ImgListTb.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTb.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTb.Images.SetKeyName(0, "")
        Me.ImgListTb.Images.SetKeyName(1, "")
        Me.ImgListTb.Images.SetKeyName(2, "")
        Me.ImgListTb.Images.SetKeyName(3, "")
        '
        'CtxMnuListVNew
        '
        Me.CtxMnuListVNew.ImageIndex = 0
        Me.CtxMnuListVNew.Index = 0
        Me.CtxMnuListVNew.OwnerDraw = True
        Me.CtxMnuListVNew.Tag = "NEW"
        Me.CtxMnuListVNew.Text = "Dodaj"
        '
        'CtxMnuListVOpen
        '
        Me.CtxMnuListVOpen.ImageIndex = 2
        Me.CtxMnuListVOpen.Index = 1
        Me.CtxMnuListVOpen.OwnerDraw = True
        Me.CtxMnuListVOpen.Tag = "OPEN"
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
        Me.CtxMnuListVDelete.ImageIndex = 3
        Me.CtxMnuListVDelete.Index = 3
        Me.CtxMnuListVDelete.OwnerDraw = True
        Me.CtxMnuListVDelete.Tag = "DELETE"
        Me.CtxMnuListVDelete.Text = "Usuń"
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
        Me.PnlTBar.Size = New System.Drawing.Size(613, 26)
        Me.PnlTBar.TabIndex = 18
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarPraceNew, Me.TBarPraceOpen, Me.TBarPraceSep01, Me.TBarPraceDelete})
        Me.TBar.Divider = False
        Me.TBar.DropDownArrows = True
        Me.TBar.ImageList = Me.ImgListTb
        Me.TBar.Location = New System.Drawing.Point(0, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = True
        Me.TBar.Size = New System.Drawing.Size(613, 26)
        Me.TBar.TabIndex = 2
        '
        'TBarPraceNew
        '
        Me.TBarPraceNew.ImageIndex = 0
        Me.TBarPraceNew.Name = "TBarPraceNew"
        Me.TBarPraceNew.Tag = "NEW"
        '
        'TBarPraceOpen
        '
        Me.TBarPraceOpen.ImageIndex = 2
        Me.TBarPraceOpen.Name = "TBarPraceOpen"
        Me.TBarPraceOpen.Tag = "OPEN"
        '
        'TBarPraceSep01
        '
        Me.TBarPraceSep01.Name = "TBarPraceSep01"
        Me.TBarPraceSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarPraceDelete
        '
        Me.TBarPraceDelete.ImageIndex = 3
        Me.TBarPraceDelete.Name = "TBarPraceDelete"
        Me.TBarPraceDelete.Tag = "DELETE"
        '
        'LblWrNetto
        '
        Me.LblWrNetto.Location = New System.Drawing.Point(472, 130)
        Me.LblWrNetto.Name = "LblWrNetto"
        Me.LblWrNetto.Size = New System.Drawing.Size(102, 23)
        Me.LblWrNetto.TabIndex = 45
        Me.LblWrNetto.Text = "Wartość plan."
        Me.LblWrNetto.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TxtWrPlan
        '
        Me.TxtWrPlan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtWrPlan.Location = New System.Drawing.Point(472, 155)
        Me.TxtWrPlan.MaxLength = 12
        Me.TxtWrPlan.Name = "TxtWrPlan"
        Me.TxtWrPlan.Size = New System.Drawing.Size(102, 23)
        Me.TxtWrPlan.TabIndex = 44
        Me.TxtWrPlan.Tag = ""
        Me.TxtWrPlan.Text = "0,00"
        Me.TxtWrPlan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmRemontBudynku
        '
        Me.ClientSize = New System.Drawing.Size(619, 432)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRemontBudynku"
        Me.Text = "Remont - budynek"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxListV.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuListV As PVContextMenu
    Friend CtxMnuListVNew As PVContextMenu.CMenuItem
    Friend CtxMnuListVOpen As PVContextMenu.CMenuItem
    Friend CtxMnuListVSep01 As PVContextMenu.CMenuItem
    Friend CtxMnuListVDelete As PVContextMenu.CMenuItem
    Friend WithEvents LblDataOd As System.Windows.Forms.Label
    Friend WithEvents DtDataOd As pvDateTimePicker.PVDtPicker
    Friend WithEvents LblTypRemontu As System.Windows.Forms.Label
    Friend WithEvents CboTypRemontu As System.Windows.Forms.ComboBox
    Friend WithEvents LblStatus As System.Windows.Forms.Label
    Friend WithEvents CboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents DtDataDo As pvDateTimePicker.PVDtPicker
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents GBoxListV As System.Windows.Forms.GroupBox
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents CHOpis As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHIloscGodzin As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents TBar As System.Windows.Forms.ToolBar
    Friend WithEvents TBarPraceNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarPraceOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarPraceSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarPraceDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents BtWykonawca As System.Windows.Forms.Button
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents LblWykonawca As System.Windows.Forms.Label
    Friend WithEvents TxtWykonawca As System.Windows.Forms.TextBox
    Friend WithEvents CHWrNetto As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHStawkaVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWrVat As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHBrutto As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblWrNetto As System.Windows.Forms.Label
    Friend WithEvents TxtWrPlan As System.Windows.Forms.TextBox
End Class
