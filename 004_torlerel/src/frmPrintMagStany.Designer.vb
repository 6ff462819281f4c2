<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintMagStany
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintMagStany))
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.BtTowar = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtTowar = New System.Windows.Forms.Label()
        Me.ChkTowar = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboRodzajStanow = New System.Windows.Forms.ComboBox()
        Me.ChkGrupaTowarow = New System.Windows.Forms.CheckBox()
        Me.CboGrupaTowarow = New System.Windows.Forms.ComboBox()
        Me.ChkMagazyn = New System.Windows.Forms.CheckBox()
        Me.CboMagazyn = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DtData = New System.Windows.Forms.DateTimePicker()
        Me.PanelFill.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(468, 253)
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.GBox01)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(468, 253)
        Me.PnlMain.TabIndex = 0
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.BtTowar)
        Me.GBox01.Controls.Add(Me.TxtTowar)
        Me.GBox01.Controls.Add(Me.ChkTowar)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.CboRodzajStanow)
        Me.GBox01.Controls.Add(Me.ChkGrupaTowarow)
        Me.GBox01.Controls.Add(Me.CboGrupaTowarow)
        Me.GBox01.Controls.Add(Me.ChkMagazyn)
        Me.GBox01.Controls.Add(Me.CboMagazyn)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.DtData)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(468, 253)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'BtTowar
        '
        Me.BtTowar.ImageIndex = 0
        Me.BtTowar.ImageList = Me.ImgListBt
        Me.BtTowar.Location = New System.Drawing.Point(426, 202)
        Me.BtTowar.Name = "BtTowar"
        Me.BtTowar.Size = New System.Drawing.Size(28, 26)
        Me.BtTowar.TabIndex = 19
        Me.BtTowar.Tag = "PLATNIK"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'TxtTowar
        '
        Me.TxtTowar.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTowar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtTowar.Location = New System.Drawing.Point(12, 204)
        Me.TxtTowar.Name = "TxtTowar"
        Me.TxtTowar.Size = New System.Drawing.Size(408, 23)
        Me.TxtTowar.TabIndex = 18
        Me.TxtTowar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkTowar
        '
        Me.ChkTowar.Location = New System.Drawing.Point(12, 181)
        Me.ChkTowar.Name = "ChkTowar"
        Me.ChkTowar.Size = New System.Drawing.Size(230, 18)
        Me.ChkTowar.TabIndex = 17
        Me.ChkTowar.Text = "Towar / materiał"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 17)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Rodzaj stanów"
        '
        'CboRodzajStanow
        '
        Me.CboRodzajStanow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajStanow.FormattingEnabled = True
        Me.CboRodzajStanow.Location = New System.Drawing.Point(12, 41)
        Me.CboRodzajStanow.Name = "CboRodzajStanow"
        Me.CboRodzajStanow.Size = New System.Drawing.Size(218, 24)
        Me.CboRodzajStanow.TabIndex = 15
        '
        'ChkGrupaTowarow
        '
        Me.ChkGrupaTowarow.AutoSize = True
        Me.ChkGrupaTowarow.Location = New System.Drawing.Point(236, 97)
        Me.ChkGrupaTowarow.Name = "ChkGrupaTowarow"
        Me.ChkGrupaTowarow.Size = New System.Drawing.Size(125, 21)
        Me.ChkGrupaTowarow.TabIndex = 14
        Me.ChkGrupaTowarow.Text = "Grupa towarów"
        Me.ChkGrupaTowarow.UseVisualStyleBackColor = True
        '
        'CboGrupaTowarow
        '
        Me.CboGrupaTowarow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboGrupaTowarow.FormattingEnabled = True
        Me.CboGrupaTowarow.Location = New System.Drawing.Point(236, 124)
        Me.CboGrupaTowarow.Name = "CboGrupaTowarow"
        Me.CboGrupaTowarow.Size = New System.Drawing.Size(218, 24)
        Me.CboGrupaTowarow.TabIndex = 13
        '
        'ChkMagazyn
        '
        Me.ChkMagazyn.AutoSize = True
        Me.ChkMagazyn.Location = New System.Drawing.Point(12, 97)
        Me.ChkMagazyn.Name = "ChkMagazyn"
        Me.ChkMagazyn.Size = New System.Drawing.Size(87, 21)
        Me.ChkMagazyn.TabIndex = 12
        Me.ChkMagazyn.Text = "Magazyn"
        Me.ChkMagazyn.UseVisualStyleBackColor = True
        '
        'CboMagazyn
        '
        Me.CboMagazyn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboMagazyn.FormattingEnabled = True
        Me.CboMagazyn.Location = New System.Drawing.Point(12, 124)
        Me.CboMagazyn.Name = "CboMagazyn"
        Me.CboMagazyn.Size = New System.Drawing.Size(218, 24)
        Me.CboMagazyn.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(233, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Na dzień"
        '
        'DtData
        '
        Me.DtData.CustomFormat = "yyyy-MM-dd"
        Me.DtData.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtData.Location = New System.Drawing.Point(236, 43)
        Me.DtData.Name = "DtData"
        Me.DtData.Size = New System.Drawing.Size(99, 22)
        Me.DtData.TabIndex = 9
        '
        'frmPrintMagStany
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(468, 290)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintMagStany"
        Me.Text = "Wydruk stanów magazynowych"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlMain As Panel
    Friend WithEvents GBox01 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents DtData As DateTimePicker
    Friend WithEvents ChkMagazyn As CheckBox
    Friend WithEvents CboMagazyn As ComboBox
    Friend WithEvents ChkGrupaTowarow As CheckBox
    Friend WithEvents CboGrupaTowarow As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CboRodzajStanow As ComboBox
    Friend WithEvents ImgListBt As ImageList
    Friend WithEvents BtTowar As Button
    Friend WithEvents TxtTowar As Label
    Friend WithEvents ChkTowar As CheckBox
End Class
