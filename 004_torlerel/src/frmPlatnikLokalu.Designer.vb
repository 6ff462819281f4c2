<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmPlatnikLokalu
    Inherits torlerel.frmBaseItem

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

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblDataOd As System.Windows.Forms.Label
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents LblPlatnik As System.Windows.Forms.Label
    Friend WithEvents TxtPlatnik As System.Windows.Forms.Label
    Friend WithEvents BtPlatnik As System.Windows.Forms.Button
    Friend WithEvents BtWlasciciel As System.Windows.Forms.Button
    Friend WithEvents TxtWlasciciel As System.Windows.Forms.Label
    Friend WithEvents LblWlasciciel As System.Windows.Forms.Label
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents BtOdbiorca As System.Windows.Forms.Button
    Friend WithEvents TxtOdbiorca As System.Windows.Forms.Label
    Friend WithEvents ChkOdbiorca As System.Windows.Forms.CheckBox
    Friend WithEvents BtKontoWn As System.Windows.Forms.Button
    Friend WithEvents LblKontoWn As System.Windows.Forms.Label
    Friend WithEvents ChkInneKontoWn As System.Windows.Forms.CheckBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlatnikLokalu))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.BtKontoWn = New System.Windows.Forms.Button()
        Me.LblKontoWn = New System.Windows.Forms.Label()
        Me.ChkInneKontoWn = New System.Windows.Forms.CheckBox()
        Me.BtOdbiorca = New System.Windows.Forms.Button()
        Me.TxtOdbiorca = New System.Windows.Forms.Label()
        Me.ChkOdbiorca = New System.Windows.Forms.CheckBox()
        Me.BtWlasciciel = New System.Windows.Forms.Button()
        Me.TxtWlasciciel = New System.Windows.Forms.Label()
        Me.LblWlasciciel = New System.Windows.Forms.Label()
        Me.BtPlatnik = New System.Windows.Forms.Button()
        Me.TxtPlatnik = New System.Windows.Forms.Label()
        Me.LblPlatnik = New System.Windows.Forms.Label()
        Me.DtDataDo = New torlerel.PVDtPicker()
        Me.LblDataDo = New System.Windows.Forms.Label()
        Me.DtDataOd = New torlerel.PVDtPicker()
        Me.LblDataOd = New System.Windows.Forms.Label()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(603, 368)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.BtKontoWn)
        Me.GBox.Controls.Add(Me.LblKontoWn)
        Me.GBox.Controls.Add(Me.ChkInneKontoWn)
        Me.GBox.Controls.Add(Me.BtOdbiorca)
        Me.GBox.Controls.Add(Me.TxtOdbiorca)
        Me.GBox.Controls.Add(Me.ChkOdbiorca)
        Me.GBox.Controls.Add(Me.BtWlasciciel)
        Me.GBox.Controls.Add(Me.TxtWlasciciel)
        Me.GBox.Controls.Add(Me.LblWlasciciel)
        Me.GBox.Controls.Add(Me.BtPlatnik)
        Me.GBox.Controls.Add(Me.TxtPlatnik)
        Me.GBox.Controls.Add(Me.LblPlatnik)
        Me.GBox.Controls.Add(Me.DtDataDo)
        Me.GBox.Controls.Add(Me.LblDataDo)
        Me.GBox.Controls.Add(Me.DtDataOd)
        Me.GBox.Controls.Add(Me.LblDataOd)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(603, 368)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'BtKontoWn
        '
        Me.BtKontoWn.Location = New System.Drawing.Point(522, 310)
        Me.BtKontoWn.Name = "BtKontoWn"
        Me.BtKontoWn.Size = New System.Drawing.Size(64, 23)
        Me.BtKontoWn.TabIndex = 14
        Me.BtKontoWn.Tag = "WLASCICIEL"
        Me.BtKontoWn.Text = "Zmień"
        '
        'LblKontoWn
        '
        Me.LblKontoWn.BackColor = System.Drawing.SystemColors.Window
        Me.LblKontoWn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblKontoWn.Location = New System.Drawing.Point(14, 310)
        Me.LblKontoWn.Name = "LblKontoWn"
        Me.LblKontoWn.Size = New System.Drawing.Size(502, 23)
        Me.LblKontoWn.TabIndex = 15
        Me.LblKontoWn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkInneKontoWn
        '
        Me.ChkInneKontoWn.AutoSize = True
        Me.ChkInneKontoWn.Location = New System.Drawing.Point(14, 286)
        Me.ChkInneKontoWn.Name = "ChkInneKontoWn"
        Me.ChkInneKontoWn.Size = New System.Drawing.Size(381, 20)
        Me.ChkInneKontoWn.TabIndex = 13
        Me.ChkInneKontoWn.Text = "Opłaty księguj na inne konto WN niż domyślne dla płatnika"
        Me.ChkInneKontoWn.UseVisualStyleBackColor = True
        '
        'BtOdbiorca
        '
        Me.BtOdbiorca.Location = New System.Drawing.Point(522, 230)
        Me.BtOdbiorca.Name = "BtOdbiorca"
        Me.BtOdbiorca.Size = New System.Drawing.Size(64, 23)
        Me.BtOdbiorca.TabIndex = 10
        Me.BtOdbiorca.Tag = "WLASCICIEL"
        Me.BtOdbiorca.Text = "Zmień"
        '
        'TxtOdbiorca
        '
        Me.TxtOdbiorca.BackColor = System.Drawing.SystemColors.Window
        Me.TxtOdbiorca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtOdbiorca.Location = New System.Drawing.Point(14, 230)
        Me.TxtOdbiorca.Name = "TxtOdbiorca"
        Me.TxtOdbiorca.Size = New System.Drawing.Size(502, 23)
        Me.TxtOdbiorca.TabIndex = 12
        Me.TxtOdbiorca.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkOdbiorca
        '
        Me.ChkOdbiorca.AutoSize = True
        Me.ChkOdbiorca.Location = New System.Drawing.Point(14, 206)
        Me.ChkOdbiorca.Name = "ChkOdbiorca"
        Me.ChkOdbiorca.Size = New System.Drawing.Size(201, 20)
        Me.ChkOdbiorca.TabIndex = 9
        Me.ChkOdbiorca.Text = "Podmiot3 FA3 (np. Odbiorca)"
        Me.ChkOdbiorca.UseVisualStyleBackColor = True
        '
        'BtWlasciciel
        '
        Me.BtWlasciciel.Location = New System.Drawing.Point(522, 157)
        Me.BtWlasciciel.Name = "BtWlasciciel"
        Me.BtWlasciciel.Size = New System.Drawing.Size(64, 23)
        Me.BtWlasciciel.TabIndex = 3
        Me.BtWlasciciel.Tag = "WLASCICIEL"
        Me.BtWlasciciel.Text = "Zmień"
        '
        'TxtWlasciciel
        '
        Me.TxtWlasciciel.BackColor = System.Drawing.SystemColors.Window
        Me.TxtWlasciciel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtWlasciciel.Location = New System.Drawing.Point(14, 157)
        Me.TxtWlasciciel.Name = "TxtWlasciciel"
        Me.TxtWlasciciel.Size = New System.Drawing.Size(502, 23)
        Me.TxtWlasciciel.TabIndex = 8
        Me.TxtWlasciciel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblWlasciciel
        '
        Me.LblWlasciciel.Location = New System.Drawing.Point(14, 138)
        Me.LblWlasciciel.Name = "LblWlasciciel"
        Me.LblWlasciciel.Size = New System.Drawing.Size(96, 19)
        Me.LblWlasciciel.TabIndex = 7
        Me.LblWlasciciel.Text = "Właściciel"
        '
        'BtPlatnik
        '
        Me.BtPlatnik.Location = New System.Drawing.Point(522, 97)
        Me.BtPlatnik.Name = "BtPlatnik"
        Me.BtPlatnik.Size = New System.Drawing.Size(64, 23)
        Me.BtPlatnik.TabIndex = 2
        Me.BtPlatnik.Tag = "PLATNIK"
        Me.BtPlatnik.Text = "Zmień"
        '
        'TxtPlatnik
        '
        Me.TxtPlatnik.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPlatnik.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtPlatnik.Location = New System.Drawing.Point(14, 97)
        Me.TxtPlatnik.Name = "TxtPlatnik"
        Me.TxtPlatnik.Size = New System.Drawing.Size(502, 23)
        Me.TxtPlatnik.TabIndex = 5
        Me.TxtPlatnik.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblPlatnik
        '
        Me.LblPlatnik.AutoSize = True
        Me.LblPlatnik.Location = New System.Drawing.Point(14, 77)
        Me.LblPlatnik.Name = "LblPlatnik"
        Me.LblPlatnik.Size = New System.Drawing.Size(117, 16)
        Me.LblPlatnik.TabIndex = 4
        Me.LblPlatnik.Text = "Nabywca - Płatnik"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(130, 37)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(108, 22)
        Me.DtDataDo.TabIndex = 1
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(130, 18)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(96, 19)
        Me.LblDataDo.TabIndex = 2
        Me.LblDataDo.Text = "Do dnia"
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(14, 37)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(109, 22)
        Me.DtDataOd.TabIndex = 0
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataOd
        '
        Me.LblDataOd.Location = New System.Drawing.Point(14, 18)
        Me.LblDataOd.Name = "LblDataOd"
        Me.LblDataOd.Size = New System.Drawing.Size(96, 19)
        Me.LblDataOd.TabIndex = 0
        Me.LblDataOd.Text = "Od dnia"
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        '
        'frmPlatnikLokalu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(603, 405)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPlatnikLokalu"
        Me.Text = "Płatnik lokalu"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
