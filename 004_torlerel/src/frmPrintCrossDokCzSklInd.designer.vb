<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintCrossDokCzSklInd
    Inherits frmBaseItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintCrossDokCzSklInd))
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.PnlBottom = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GBoxListV = New System.Windows.Forms.GroupBox()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHNazwaSkladnika = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PnlTBar = New System.Windows.Forms.Panel()
        Me.TBar = New System.Windows.Forms.ToolBar()
        Me.TBarRefresh = New System.Windows.Forms.ToolBarButton()
        Me.TBarSep02 = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtDelete = New System.Windows.Forms.ToolBarButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.RbWybrane = New System.Windows.Forms.RadioButton()
        Me.RbAll = New System.Windows.Forms.RadioButton()
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkTypDokumentu = New System.Windows.Forms.CheckBox()
        Me.CboTypDokumentuCzynszowego = New System.Windows.Forms.ComboBox()
        Me.ChkBudynek = New System.Windows.Forms.CheckBox()
        Me.CboBudynek = New System.Windows.Forms.ComboBox()
        Me.ChkNieruchomosc = New System.Windows.Forms.CheckBox()
        Me.CboNieruchomosc = New System.Windows.Forms.ComboBox()
        Me.ChkOsiedle = New System.Windows.Forms.CheckBox()
        Me.CboOsiedle = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.PnlBottom.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GBoxListV.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Size = New System.Drawing.Size(537, 601)
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "New16.ico")
        Me.ImgListTBar.Images.SetKeyName(1, "")
        Me.ImgListTBar.Images.SetKeyName(2, "")
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.PnlBottom)
        Me.PnlFill.Controls.Add(Me.PnlTop)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 0)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(537, 601)
        Me.PnlFill.TabIndex = 0
        '
        'PnlBottom
        '
        Me.PnlBottom.Controls.Add(Me.Panel2)
        Me.PnlBottom.Controls.Add(Me.Panel1)
        Me.PnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlBottom.Location = New System.Drawing.Point(0, 366)
        Me.PnlBottom.Name = "PnlBottom"
        Me.PnlBottom.Size = New System.Drawing.Size(537, 235)
        Me.PnlBottom.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GBoxListV)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(537, 165)
        Me.Panel2.TabIndex = 3
        '
        'GBoxListV
        '
        Me.GBoxListV.Controls.Add(Me.PnlListV)
        Me.GBoxListV.Controls.Add(Me.PnlTBar)
        Me.GBoxListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxListV.Location = New System.Drawing.Point(0, 0)
        Me.GBoxListV.Name = "GBoxListV"
        Me.GBoxListV.Size = New System.Drawing.Size(537, 165)
        Me.GBoxListV.TabIndex = 1
        Me.GBoxListV.TabStop = False
        Me.GBoxListV.Text = "Wybrane składniki"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListV)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 44)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(531, 118)
        Me.PnlListV.TabIndex = 3
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwaSkladnika})
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(0, 0)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(531, 118)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 8
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHNazwaSkladnika
        '
        Me.CHNazwaSkladnika.Text = "Nazwa składnika"
        Me.CHNazwaSkladnika.Width = 300
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBar)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(3, 18)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Size = New System.Drawing.Size(531, 26)
        Me.PnlTBar.TabIndex = 2
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarRefresh, Me.TBarSep02, Me.TBarBtDelete})
        Me.TBar.Divider = False
        Me.TBar.DropDownArrows = True
        Me.TBar.ImageList = Me.ImgListTBar
        Me.TBar.Location = New System.Drawing.Point(0, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = True
        Me.TBar.Size = New System.Drawing.Size(531, 26)
        Me.TBar.TabIndex = 1
        '
        'TBarRefresh
        '
        Me.TBarRefresh.ImageIndex = 0
        Me.TBarRefresh.Name = "TBarRefresh"
        Me.TBarRefresh.Tag = "NEW"
        Me.TBarRefresh.ToolTipText = "Odbuduj listę składników"
        '
        'TBarSep02
        '
        Me.TBarSep02.Name = "TBarSep02"
        Me.TBarSep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtDelete
        '
        Me.TBarBtDelete.ImageIndex = 2
        Me.TBarBtDelete.Name = "TBarBtDelete"
        Me.TBarBtDelete.Tag = "DELETE"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GBoxTop)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(537, 70)
        Me.Panel1.TabIndex = 2
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.RbWybrane)
        Me.GBoxTop.Controls.Add(Me.RbAll)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(537, 70)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        Me.GBoxTop.Text = "Uwzględnij w wydruku"
        '
        'RbWybrane
        '
        Me.RbWybrane.AutoSize = True
        Me.RbWybrane.Location = New System.Drawing.Point(279, 29)
        Me.RbWybrane.Name = "RbWybrane"
        Me.RbWybrane.Size = New System.Drawing.Size(144, 21)
        Me.RbWybrane.TabIndex = 1
        Me.RbWybrane.TabStop = True
        Me.RbWybrane.Text = "Wybrane składniki"
        Me.RbWybrane.UseVisualStyleBackColor = True
        '
        'RbAll
        '
        Me.RbAll.AutoSize = True
        Me.RbAll.Location = New System.Drawing.Point(42, 29)
        Me.RbAll.Name = "RbAll"
        Me.RbAll.Size = New System.Drawing.Size(150, 21)
        Me.RbAll.TabIndex = 0
        Me.RbAll.TabStop = True
        Me.RbAll.Text = "Wszystkie składniki"
        Me.RbAll.UseVisualStyleBackColor = True
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBox01)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(537, 366)
        Me.PnlTop.TabIndex = 0
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.DtDataDo)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.DtDataOd)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.ChkTypDokumentu)
        Me.GBox01.Controls.Add(Me.CboTypDokumentuCzynszowego)
        Me.GBox01.Controls.Add(Me.ChkBudynek)
        Me.GBox01.Controls.Add(Me.CboBudynek)
        Me.GBox01.Controls.Add(Me.ChkNieruchomosc)
        Me.GBox01.Controls.Add(Me.CboNieruchomosc)
        Me.GBox01.Controls.Add(Me.ChkOsiedle)
        Me.GBox01.Controls.Add(Me.CboOsiedle)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(537, 366)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        Me.GBox01.Text = "Kryteria"
        '
        'DtDataDo
        '
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDo.Location = New System.Drawing.Point(119, 51)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(101, 22)
        Me.DtDataDo.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(116, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Do dnia"
        '
        'DtDataOd
        '
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOd.Location = New System.Drawing.Point(12, 51)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(101, 22)
        Me.DtDataOd.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Od dnia"
        '
        'ChkTypDokumentu
        '
        Me.ChkTypDokumentu.AutoSize = True
        Me.ChkTypDokumentu.Location = New System.Drawing.Point(12, 296)
        Me.ChkTypDokumentu.Name = "ChkTypDokumentu"
        Me.ChkTypDokumentu.Size = New System.Drawing.Size(236, 21)
        Me.ChkTypDokumentu.TabIndex = 7
        Me.ChkTypDokumentu.Text = "Rodzaj dokumentu czynszowego"
        Me.ChkTypDokumentu.UseVisualStyleBackColor = True
        '
        'CboTypDokumentuCzynszowego
        '
        Me.CboTypDokumentuCzynszowego.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypDokumentuCzynszowego.FormattingEnabled = True
        Me.CboTypDokumentuCzynszowego.Location = New System.Drawing.Point(12, 323)
        Me.CboTypDokumentuCzynszowego.Name = "CboTypDokumentuCzynszowego"
        Me.CboTypDokumentuCzynszowego.Size = New System.Drawing.Size(513, 24)
        Me.CboTypDokumentuCzynszowego.TabIndex = 6
        '
        'ChkBudynek
        '
        Me.ChkBudynek.AutoSize = True
        Me.ChkBudynek.Location = New System.Drawing.Point(12, 222)
        Me.ChkBudynek.Name = "ChkBudynek"
        Me.ChkBudynek.Size = New System.Drawing.Size(85, 21)
        Me.ChkBudynek.TabIndex = 5
        Me.ChkBudynek.Text = "Budynek"
        Me.ChkBudynek.UseVisualStyleBackColor = True
        '
        'CboBudynek
        '
        Me.CboBudynek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBudynek.FormattingEnabled = True
        Me.CboBudynek.Location = New System.Drawing.Point(12, 249)
        Me.CboBudynek.Name = "CboBudynek"
        Me.CboBudynek.Size = New System.Drawing.Size(513, 24)
        Me.CboBudynek.TabIndex = 4
        '
        'ChkNieruchomosc
        '
        Me.ChkNieruchomosc.AutoSize = True
        Me.ChkNieruchomosc.Location = New System.Drawing.Point(12, 155)
        Me.ChkNieruchomosc.Name = "ChkNieruchomosc"
        Me.ChkNieruchomosc.Size = New System.Drawing.Size(120, 21)
        Me.ChkNieruchomosc.TabIndex = 3
        Me.ChkNieruchomosc.Text = "Nieruchomość"
        Me.ChkNieruchomosc.UseVisualStyleBackColor = True
        '
        'CboNieruchomosc
        '
        Me.CboNieruchomosc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboNieruchomosc.FormattingEnabled = True
        Me.CboNieruchomosc.Location = New System.Drawing.Point(12, 182)
        Me.CboNieruchomosc.Name = "CboNieruchomosc"
        Me.CboNieruchomosc.Size = New System.Drawing.Size(513, 24)
        Me.CboNieruchomosc.TabIndex = 2
        '
        'ChkOsiedle
        '
        Me.ChkOsiedle.AutoSize = True
        Me.ChkOsiedle.Location = New System.Drawing.Point(12, 88)
        Me.ChkOsiedle.Name = "ChkOsiedle"
        Me.ChkOsiedle.Size = New System.Drawing.Size(78, 21)
        Me.ChkOsiedle.TabIndex = 1
        Me.ChkOsiedle.Text = "Osiedle"
        Me.ChkOsiedle.UseVisualStyleBackColor = True
        '
        'CboOsiedle
        '
        Me.CboOsiedle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOsiedle.FormattingEnabled = True
        Me.CboOsiedle.Location = New System.Drawing.Point(12, 115)
        Me.CboOsiedle.Name = "CboOsiedle"
        Me.CboOsiedle.Size = New System.Drawing.Size(513, 24)
        Me.CboOsiedle.TabIndex = 0
        '
        'frmPrintCrossDokCzSklInd
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(537, 638)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintCrossDokCzSklInd"
        Me.Text = "Składniki indywidualnie"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlFill.ResumeLayout(False)
        Me.PnlBottom.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GBoxListV.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.PnlTop.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents ImgListTBar As System.Windows.Forms.ImageList
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents PnlBottom As System.Windows.Forms.Panel
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents RbWybrane As System.Windows.Forms.RadioButton
    Friend WithEvents RbAll As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GBoxListV As System.Windows.Forms.GroupBox
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents CHNazwaSkladnika As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents TBar As System.Windows.Forms.ToolBar
    Friend WithEvents TBarRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBudynek As System.Windows.Forms.CheckBox
    Friend WithEvents CboBudynek As System.Windows.Forms.ComboBox
    Friend WithEvents ChkNieruchomosc As System.Windows.Forms.CheckBox
    Friend WithEvents CboNieruchomosc As System.Windows.Forms.ComboBox
    Friend WithEvents ChkOsiedle As System.Windows.Forms.CheckBox
    Friend WithEvents CboOsiedle As System.Windows.Forms.ComboBox
    Friend WithEvents DtDataOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ChkTypDokumentu As System.Windows.Forms.CheckBox
    Friend WithEvents CboTypDokumentuCzynszowego As System.Windows.Forms.ComboBox
    Friend WithEvents DtDataDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
