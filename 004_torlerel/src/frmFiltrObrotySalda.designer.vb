<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFiltrObrotySalda
    Inherits torlerel.frmBaseItem

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents RbSynt As System.Windows.Forms.RadioButton
    Friend WithEvents RbAnal As System.Windows.Forms.RadioButton
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents ChkKontoSlownikowe As System.Windows.Forms.CheckBox
    Friend WithEvents CboKontoSlownikowe As System.Windows.Forms.ComboBox
    Friend WithEvents ChkKontoOdDo As System.Windows.Forms.CheckBox
    Friend WithEvents ImgListBt As System.Windows.Forms.ImageList
    Friend WithEvents LblKontoOd As System.Windows.Forms.Label
    Friend WithEvents BtKontoDo As System.Windows.Forms.Button
    Friend WithEvents BtKontoOd As System.Windows.Forms.Button
    Friend WithEvents TxtKontoDo As System.Windows.Forms.Label
    Friend WithEvents LblKontoDo As System.Windows.Forms.Label
    Friend WithEvents TxtNrKontaPattern As System.Windows.Forms.TextBox
    Friend WithEvents ChkKontoPattern As System.Windows.Forms.CheckBox
    Friend WithEvents BtKontoPattern As System.Windows.Forms.Button
    Friend WithEvents RbAll As System.Windows.Forms.RadioButton
    Friend WithEvents ChkSlownikoweAll As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBoSaldami As System.Windows.Forms.CheckBox
    Friend WithEvents TxtKontoOd As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrObrotySalda))
        Me.RbSynt = New System.Windows.Forms.RadioButton()
        Me.RbAnal = New System.Windows.Forms.RadioButton()
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.ChkSlownikoweAll = New System.Windows.Forms.CheckBox()
        Me.RbAll = New System.Windows.Forms.RadioButton()
        Me.BtKontoPattern = New System.Windows.Forms.Button()
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtNrKontaPattern = New System.Windows.Forms.TextBox()
        Me.ChkKontoPattern = New System.Windows.Forms.CheckBox()
        Me.LblKontoOd = New System.Windows.Forms.Label()
        Me.BtKontoDo = New System.Windows.Forms.Button()
        Me.BtKontoOd = New System.Windows.Forms.Button()
        Me.TxtKontoDo = New System.Windows.Forms.Label()
        Me.LblKontoDo = New System.Windows.Forms.Label()
        Me.TxtKontoOd = New System.Windows.Forms.Label()
        Me.ChkKontoOdDo = New System.Windows.Forms.CheckBox()
        Me.CboKontoSlownikowe = New System.Windows.Forms.ComboBox()
        Me.ChkKontoSlownikowe = New System.Windows.Forms.CheckBox()
        Me.LblOkres = New System.Windows.Forms.Label()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.ChkBoSaldami = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(415, 479)
        '
        'RbSynt
        '
        Me.RbSynt.Checked = True
        Me.RbSynt.Location = New System.Drawing.Point(25, 23)
        Me.RbSynt.Name = "RbSynt"
        Me.RbSynt.Size = New System.Drawing.Size(177, 27)
        Me.RbSynt.TabIndex = 0
        Me.RbSynt.TabStop = True
        Me.RbSynt.Text = "Konta syntetyczne"
        '
        'RbAnal
        '
        Me.RbAnal.Location = New System.Drawing.Point(24, 132)
        Me.RbAnal.Name = "RbAnal"
        Me.RbAnal.Size = New System.Drawing.Size(246, 28)
        Me.RbAnal.TabIndex = 4
        Me.RbAnal.Text = "Konta analityczne"
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ChkBoSaldami)
        Me.GBox.Controls.Add(Me.ChkSlownikoweAll)
        Me.GBox.Controls.Add(Me.RbAll)
        Me.GBox.Controls.Add(Me.BtKontoPattern)
        Me.GBox.Controls.Add(Me.TxtNrKontaPattern)
        Me.GBox.Controls.Add(Me.ChkKontoPattern)
        Me.GBox.Controls.Add(Me.LblKontoOd)
        Me.GBox.Controls.Add(Me.BtKontoDo)
        Me.GBox.Controls.Add(Me.BtKontoOd)
        Me.GBox.Controls.Add(Me.TxtKontoDo)
        Me.GBox.Controls.Add(Me.LblKontoDo)
        Me.GBox.Controls.Add(Me.TxtKontoOd)
        Me.GBox.Controls.Add(Me.ChkKontoOdDo)
        Me.GBox.Controls.Add(Me.CboKontoSlownikowe)
        Me.GBox.Controls.Add(Me.ChkKontoSlownikowe)
        Me.GBox.Controls.Add(Me.LblOkres)
        Me.GBox.Controls.Add(Me.CboOkres)
        Me.GBox.Controls.Add(Me.RbSynt)
        Me.GBox.Controls.Add(Me.RbAnal)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(415, 479)
        Me.GBox.TabIndex = 5
        Me.GBox.TabStop = False
        '
        'ChkSlownikoweAll
        '
        Me.ChkSlownikoweAll.Location = New System.Drawing.Point(42, 89)
        Me.ChkSlownikoweAll.Name = "ChkSlownikoweAll"
        Me.ChkSlownikoweAll.Size = New System.Drawing.Size(343, 23)
        Me.ChkSlownikoweAll.TabIndex = 3
        Me.ChkSlownikoweAll.Text = "Uwzględnij konta słownikowe"
        '
        'RbAll
        '
        Me.RbAll.Location = New System.Drawing.Point(24, 55)
        Me.RbAll.Name = "RbAll"
        Me.RbAll.Size = New System.Drawing.Size(246, 28)
        Me.RbAll.TabIndex = 2
        Me.RbAll.Text = "Konta syntetyczne i analityczne"
        '
        'BtKontoPattern
        '
        Me.BtKontoPattern.ImageIndex = 0
        Me.BtKontoPattern.ImageList = Me.ImgListBt
        Me.BtKontoPattern.Location = New System.Drawing.Point(356, 410)
        Me.BtKontoPattern.Name = "BtKontoPattern"
        Me.BtKontoPattern.Size = New System.Drawing.Size(29, 26)
        Me.BtKontoPattern.TabIndex = 24
        Me.BtKontoPattern.Tag = ""
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "Open16.ico")
        '
        'TxtNrKontaPattern
        '
        Me.TxtNrKontaPattern.Location = New System.Drawing.Point(24, 412)
        Me.TxtNrKontaPattern.MaxLength = 50
        Me.TxtNrKontaPattern.Name = "TxtNrKontaPattern"
        Me.TxtNrKontaPattern.Size = New System.Drawing.Size(327, 22)
        Me.TxtNrKontaPattern.TabIndex = 23
        '
        'ChkKontoPattern
        '
        Me.ChkKontoPattern.Location = New System.Drawing.Point(25, 382)
        Me.ChkKontoPattern.Name = "ChkKontoPattern"
        Me.ChkKontoPattern.Size = New System.Drawing.Size(326, 23)
        Me.ChkKontoPattern.TabIndex = 22
        Me.ChkKontoPattern.Text = "Wzorzec konta (np. 501-X-2)"
        '
        'LblKontoOd
        '
        Me.LblKontoOd.Location = New System.Drawing.Point(25, 274)
        Me.LblKontoOd.Name = "LblKontoOd"
        Me.LblKontoOd.Size = New System.Drawing.Size(139, 14)
        Me.LblKontoOd.TabIndex = 21
        Me.LblKontoOd.Text = "Od konta"
        '
        'BtKontoDo
        '
        Me.BtKontoDo.ImageIndex = 0
        Me.BtKontoDo.ImageList = Me.ImgListBt
        Me.BtKontoDo.Location = New System.Drawing.Point(356, 341)
        Me.BtKontoDo.Name = "BtKontoDo"
        Me.BtKontoDo.Size = New System.Drawing.Size(29, 26)
        Me.BtKontoDo.TabIndex = 17
        Me.BtKontoDo.Tag = ""
        '
        'BtKontoOd
        '
        Me.BtKontoOd.ImageIndex = 0
        Me.BtKontoOd.ImageList = Me.ImgListBt
        Me.BtKontoOd.Location = New System.Drawing.Point(356, 290)
        Me.BtKontoOd.Name = "BtKontoOd"
        Me.BtKontoOd.Size = New System.Drawing.Size(29, 26)
        Me.BtKontoOd.TabIndex = 20
        '
        'TxtKontoDo
        '
        Me.TxtKontoDo.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoDo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontoDo.Location = New System.Drawing.Point(25, 343)
        Me.TxtKontoDo.Name = "TxtKontoDo"
        Me.TxtKontoDo.Size = New System.Drawing.Size(326, 21)
        Me.TxtKontoDo.TabIndex = 16
        Me.TxtKontoDo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblKontoDo
        '
        Me.LblKontoDo.Location = New System.Drawing.Point(25, 324)
        Me.LblKontoDo.Name = "LblKontoDo"
        Me.LblKontoDo.Size = New System.Drawing.Size(139, 14)
        Me.LblKontoDo.TabIndex = 19
        Me.LblKontoDo.Text = "Do konta"
        '
        'TxtKontoOd
        '
        Me.TxtKontoOd.BackColor = System.Drawing.SystemColors.Window
        Me.TxtKontoOd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtKontoOd.Location = New System.Drawing.Point(25, 292)
        Me.TxtKontoOd.Name = "TxtKontoOd"
        Me.TxtKontoOd.Size = New System.Drawing.Size(326, 21)
        Me.TxtKontoOd.TabIndex = 18
        Me.TxtKontoOd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChkKontoOdDo
        '
        Me.ChkKontoOdDo.Location = New System.Drawing.Point(25, 246)
        Me.ChkKontoOdDo.Name = "ChkKontoOdDo"
        Me.ChkKontoOdDo.Size = New System.Drawing.Size(221, 23)
        Me.ChkKontoOdDo.TabIndex = 7
        Me.ChkKontoOdDo.Text = "Zakres kont"
        '
        'CboKontoSlownikowe
        '
        Me.CboKontoSlownikowe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKontoSlownikowe.Location = New System.Drawing.Point(25, 199)
        Me.CboKontoSlownikowe.Name = "CboKontoSlownikowe"
        Me.CboKontoSlownikowe.Size = New System.Drawing.Size(355, 24)
        Me.CboKontoSlownikowe.TabIndex = 6
        '
        'ChkKontoSlownikowe
        '
        Me.ChkKontoSlownikowe.Location = New System.Drawing.Point(25, 176)
        Me.ChkKontoSlownikowe.Name = "ChkKontoSlownikowe"
        Me.ChkKontoSlownikowe.Size = New System.Drawing.Size(355, 23)
        Me.ChkKontoSlownikowe.TabIndex = 5
        Me.ChkKontoSlownikowe.Text = "Wybrane konto słownikowe"
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(270, 28)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(120, 18)
        Me.LblOkres.TabIndex = 3
        Me.LblOkres.Text = "Okres księgowy"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(270, 46)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(110, 24)
        Me.CboOkres.TabIndex = 99
        '
        'ChkBoSaldami
        '
        Me.ChkBoSaldami.Location = New System.Drawing.Point(24, 453)
        Me.ChkBoSaldami.Name = "ChkBoSaldami"
        Me.ChkBoSaldami.Size = New System.Drawing.Size(343, 23)
        Me.ChkBoSaldami.TabIndex = 100
        Me.ChkBoSaldami.Text = "BO saldami"
        '
        'frmFiltrObrotySalda
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(415, 516)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrObrotySalda"
        Me.Text = "Obroty i salda kont - kryteria"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
