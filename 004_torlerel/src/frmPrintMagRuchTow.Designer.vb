<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintMagRuchTow
    Inherits torlerel.frmBaseItem

    'Formularz przesłania metodę Dispose, aby wyczyścić listę składników.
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
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy tego modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintMagRuchTow))
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.BtTowar = New System.Windows.Forms.Button()
        Me.TxtTowar = New System.Windows.Forms.Label()
        Me.ChkTowar = New System.Windows.Forms.CheckBox()
        Me.ChkDodzajDokumentu = New System.Windows.Forms.CheckBox()
        Me.CboRodzajDokumentu = New System.Windows.Forms.ComboBox()
        Me.ChkMagazyn = New System.Windows.Forms.CheckBox()
        Me.CboMagazyn = New System.Windows.Forms.ComboBox()
        Me.LblDataOd = New System.Windows.Forms.Label()
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.LblDataDo = New System.Windows.Forms.Label()
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
        Me.BtKontrahent = New System.Windows.Forms.Button()
        Me.TxtKontrahent = New System.Windows.Forms.Label()
        Me.ChkKontrahent = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlMain)
        Me.PanelFill.Size = New System.Drawing.Size(471, 329)
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.GBox01)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 0)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(471, 329)
        Me.PnlMain.TabIndex = 0
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.BtKontrahent)
        Me.GBox01.Controls.Add(Me.TxtKontrahent)
        Me.GBox01.Controls.Add(Me.ChkKontrahent)
        Me.GBox01.Controls.Add(Me.LblDataDo)
        Me.GBox01.Controls.Add(Me.DtDataDo)
        Me.GBox01.Controls.Add(Me.BtTowar)
        Me.GBox01.Controls.Add(Me.TxtTowar)
        Me.GBox01.Controls.Add(Me.ChkTowar)
        Me.GBox01.Controls.Add(Me.ChkDodzajDokumentu)
        Me.GBox01.Controls.Add(Me.CboRodzajDokumentu)
        Me.GBox01.Controls.Add(Me.ChkMagazyn)
        Me.GBox01.Controls.Add(Me.CboMagazyn)
        Me.GBox01.Controls.Add(Me.LblDataOd)
        Me.GBox01.Controls.Add(Me.DtDataOd)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(471, 329)
        Me.GBox01.TabIndex = 1
        Me.GBox01.TabStop = False
        '
        'BtTowar
        '
        Me.BtTowar.ImageIndex = 0
        Me.BtTowar.ImageList = Me.ImgListBt
        Me.BtTowar.Location = New System.Drawing.Point(426, 45)
        Me.BtTowar.Name = "BtTowar"
        Me.BtTowar.Size = New System.Drawing.Size(28, 26)
        Me.BtTowar.TabIndex = 19
        Me.BtTowar.Tag = "PLATNIK"
        '
        'TxtTowar
        '
        Me.TxtTowar.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTowar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtTowar.Location = New System.Drawing.Point(12, 47)
        Me.TxtTowar.Name = "TxtTowar"
        Me.TxtTowar.Size = New System.Drawing.Size(408, 23)
        Me.TxtTowar.TabIndex = 18
        Me.TxtTowar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkTowar
        '
        Me.ChkTowar.Location = New System.Drawing.Point(12, 24)
        Me.ChkTowar.Name = "ChkTowar"
        Me.ChkTowar.Size = New System.Drawing.Size(230, 18)
        Me.ChkTowar.TabIndex = 17
        Me.ChkTowar.Text = "Towar / materiał"
        '
        'ChkDodzajDokumentu
        '
        Me.ChkDodzajDokumentu.AutoSize = True
        Me.ChkDodzajDokumentu.Location = New System.Drawing.Point(236, 163)
        Me.ChkDodzajDokumentu.Name = "ChkDodzajDokumentu"
        Me.ChkDodzajDokumentu.Size = New System.Drawing.Size(148, 21)
        Me.ChkDodzajDokumentu.TabIndex = 14
        Me.ChkDodzajDokumentu.Text = "Rodzaj dokumentu"
        Me.ChkDodzajDokumentu.UseVisualStyleBackColor = True
        '
        'CboRodzajDokumentu
        '
        Me.CboRodzajDokumentu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRodzajDokumentu.FormattingEnabled = True
        Me.CboRodzajDokumentu.Location = New System.Drawing.Point(236, 190)
        Me.CboRodzajDokumentu.Name = "CboRodzajDokumentu"
        Me.CboRodzajDokumentu.Size = New System.Drawing.Size(218, 24)
        Me.CboRodzajDokumentu.TabIndex = 13
        '
        'ChkMagazyn
        '
        Me.ChkMagazyn.AutoSize = True
        Me.ChkMagazyn.Location = New System.Drawing.Point(12, 163)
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
        Me.CboMagazyn.Location = New System.Drawing.Point(12, 190)
        Me.CboMagazyn.Name = "CboMagazyn"
        Me.CboMagazyn.Size = New System.Drawing.Size(218, 24)
        Me.CboMagazyn.TabIndex = 11
        '
        'LblDataOd
        '
        Me.LblDataOd.AutoSize = True
        Me.LblDataOd.Location = New System.Drawing.Point(9, 94)
        Me.LblDataOd.Name = "LblDataOd"
        Me.LblDataOd.Size = New System.Drawing.Size(58, 17)
        Me.LblDataOd.TabIndex = 10
        Me.LblDataOd.Text = "Od dnia"
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(12, 114)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(99, 22)
        Me.DtDataOd.TabIndex = 9
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'LblDataDo
        '
        Me.LblDataDo.AutoSize = True
        Me.LblDataDo.Location = New System.Drawing.Point(128, 94)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(57, 17)
        Me.LblDataDo.TabIndex = 21
        Me.LblDataDo.Text = "Do dnia"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(131, 114)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(99, 22)
        Me.DtDataDo.TabIndex = 20
        '
        'BtKontrahent
        '
        Me.BtKontrahent.ImageIndex = 0
        Me.BtKontrahent.ImageList = Me.ImgListBt
        Me.BtKontrahent.Location = New System.Drawing.Point(426, 267)
        Me.BtKontrahent.Name = "BtKontrahent"
        Me.BtKontrahent.Size = New System.Drawing.Size(28, 26)
        Me.BtKontrahent.TabIndex = 24
        Me.BtKontrahent.Tag = "PLATNIK"
        '
        'TxtKontrahent
        '
        Me.TxtKontrahent.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontrahent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontrahent.Location = New System.Drawing.Point(12, 269)
        Me.TxtKontrahent.Name = "TxtKontrahent"
        Me.TxtKontrahent.Size = New System.Drawing.Size(408, 23)
        Me.TxtKontrahent.TabIndex = 23
        Me.TxtKontrahent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkKontrahent
        '
        Me.ChkKontrahent.Location = New System.Drawing.Point(12, 246)
        Me.ChkKontrahent.Name = "ChkKontrahent"
        Me.ChkKontrahent.Size = New System.Drawing.Size(230, 18)
        Me.ChkKontrahent.TabIndex = 22
        Me.ChkKontrahent.Text = "Kontrahent"
        '
        'frmPrintMagRuchTow
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(471, 366)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintMagRuchTow"
        Me.Text = "Ruch towaru"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents BtTowar As System.Windows.Forms.Button
    Friend WithEvents TxtTowar As System.Windows.Forms.Label
    Friend WithEvents ChkTowar As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDodzajDokumentu As System.Windows.Forms.CheckBox
    Friend WithEvents CboRodzajDokumentu As System.Windows.Forms.ComboBox
    Friend WithEvents ChkMagazyn As System.Windows.Forms.CheckBox
    Friend WithEvents CboMagazyn As System.Windows.Forms.ComboBox
    Friend WithEvents LblDataOd As System.Windows.Forms.Label
    Friend WithEvents DtDataOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents DtDataDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtKontrahent As System.Windows.Forms.Button
    Friend WithEvents TxtKontrahent As System.Windows.Forms.Label
    Friend WithEvents ChkKontrahent As System.Windows.Forms.CheckBox
End Class
