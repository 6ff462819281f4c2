<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblRefresh = New System.Windows.Forms.Label()
        Me.BtRefresh = New System.Windows.Forms.Button()
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.TxtFiltr = New System.Windows.Forms.TextBox()
        Me.BtFiltr = New System.Windows.Forms.Button()
        Me.ListVEwidencje = New System.Windows.Forms.ListView()
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHUlica = New System.Windows.Forms.ColumnHeader()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.LblOkres = New System.Windows.Forms.Label()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.LblPassword = New System.Windows.Forms.Label()
        Me.TxtUserName = New System.Windows.Forms.TextBox()
        Me.LblUserName = New System.Windows.Forms.Label()
        Me.LblDatabase = New System.Windows.Forms.Label()
        Me.CHNip = New System.Windows.Forms.ColumnHeader()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(630, 436)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblRefresh)
        Me.GBox.Controls.Add(Me.BtRefresh)
        Me.GBox.Controls.Add(Me.TxtFiltr)
        Me.GBox.Controls.Add(Me.BtFiltr)
        Me.GBox.Controls.Add(Me.ListVEwidencje)
        Me.GBox.Controls.Add(Me.CboOkres)
        Me.GBox.Controls.Add(Me.LblOkres)
        Me.GBox.Controls.Add(Me.TxtPassword)
        Me.GBox.Controls.Add(Me.LblPassword)
        Me.GBox.Controls.Add(Me.TxtUserName)
        Me.GBox.Controls.Add(Me.LblUserName)
        Me.GBox.Controls.Add(Me.LblDatabase)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(630, 436)
        Me.GBox.TabIndex = 100
        Me.GBox.TabStop = False
        '
        'LblRefresh
        '
        Me.LblRefresh.Location = New System.Drawing.Point(50, 305)
        Me.LblRefresh.Name = "LblRefresh"
        Me.LblRefresh.Size = New System.Drawing.Size(192, 19)
        Me.LblRefresh.TabIndex = 9
        Me.LblRefresh.Text = "Odśwież listę ewidencji"
        Me.LblRefresh.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'BtRefresh
        '
        Me.BtRefresh.ImageIndex = 2
        Me.BtRefresh.ImageList = Me.ImgList
        Me.BtRefresh.Location = New System.Drawing.Point(17, 302)
        Me.BtRefresh.Name = "BtRefresh"
        Me.BtRefresh.Size = New System.Drawing.Size(27, 27)
        Me.BtRefresh.TabIndex = 4
        Me.BtRefresh.UseVisualStyleBackColor = True
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "Budynek.ico")
        Me.ImgList.Images.SetKeyName(1, "Filtr.ico")
        Me.ImgList.Images.SetKeyName(2, "Refresh16.ico")
        '
        'TxtFiltr
        '
        Me.TxtFiltr.Location = New System.Drawing.Point(20, 45)
        Me.TxtFiltr.MaxLength = 30
        Me.TxtFiltr.Name = "TxtFiltr"
        Me.TxtFiltr.Size = New System.Drawing.Size(559, 22)
        Me.TxtFiltr.TabIndex = 0
        Me.TxtFiltr.Tag = "DEFAULT"
        '
        'BtFiltr
        '
        Me.BtFiltr.ImageIndex = 1
        Me.BtFiltr.ImageList = Me.ImgList
        Me.BtFiltr.Location = New System.Drawing.Point(585, 43)
        Me.BtFiltr.Name = "BtFiltr"
        Me.BtFiltr.Size = New System.Drawing.Size(27, 27)
        Me.BtFiltr.TabIndex = 1
        Me.BtFiltr.UseVisualStyleBackColor = True
        '
        'ListVEwidencje
        '
        Me.ListVEwidencje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHUlica, Me.CHNip})
        Me.ListVEwidencje.FullRowSelect = True
        Me.ListVEwidencje.HideSelection = False
        Me.ListVEwidencje.Location = New System.Drawing.Point(19, 89)
        Me.ListVEwidencje.MultiSelect = False
        Me.ListVEwidencje.Name = "ListVEwidencje"
        Me.ListVEwidencje.Size = New System.Drawing.Size(592, 207)
        Me.ListVEwidencje.SmallImageList = Me.ImgList
        Me.ListVEwidencje.TabIndex = 3
        Me.ListVEwidencje.Tag = ""
        Me.ListVEwidencje.UseCompatibleStateImageBehavior = False
        Me.ListVEwidencje.View = System.Windows.Forms.View.Details
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 300
        '
        'CHUlica
        '
        Me.CHUlica.Text = "Ulica"
        Me.CHUlica.Width = 250
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(17, 372)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(191, 24)
        Me.CboOkres.TabIndex = 5
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(17, 352)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(180, 17)
        Me.LblOkres.TabIndex = 7
        Me.LblOkres.Text = "Okres"
        Me.LblOkres.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(420, 372)
        Me.TxtPassword.MaxLength = 50
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.Size = New System.Drawing.Size(191, 22)
        Me.TxtPassword.TabIndex = 7
        '
        'LblPassword
        '
        Me.LblPassword.Location = New System.Drawing.Point(420, 354)
        Me.LblPassword.Name = "LblPassword"
        Me.LblPassword.Size = New System.Drawing.Size(120, 14)
        Me.LblPassword.TabIndex = 4
        Me.LblPassword.Text = "Hasło"
        Me.LblPassword.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtUserName
        '
        Me.TxtUserName.Location = New System.Drawing.Point(218, 372)
        Me.TxtUserName.MaxLength = 50
        Me.TxtUserName.Name = "TxtUserName"
        Me.TxtUserName.Size = New System.Drawing.Size(191, 22)
        Me.TxtUserName.TabIndex = 6
        Me.TxtUserName.Tag = "DEFAULT"
        '
        'LblUserName
        '
        Me.LblUserName.Location = New System.Drawing.Point(218, 354)
        Me.LblUserName.Name = "LblUserName"
        Me.LblUserName.Size = New System.Drawing.Size(130, 14)
        Me.LblUserName.TabIndex = 2
        Me.LblUserName.Text = "Nazwa użytkownika"
        Me.LblUserName.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblDatabase
        '
        Me.LblDatabase.Location = New System.Drawing.Point(19, 18)
        Me.LblDatabase.Name = "LblDatabase"
        Me.LblDatabase.Size = New System.Drawing.Size(479, 25)
        Me.LblDatabase.TabIndex = 1
        Me.LblDatabase.Text = "Wpisz fragment nazwy lub adresu lub wybierz ewidencję z listy"
        Me.LblDatabase.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CHNip
        '
        Me.CHNip.Text = "Nip"
        Me.CHNip.Width = 100
        '
        'frmLogin
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(630, 473)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLogin"
        Me.Text = "Wybór ewidencji"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblDatabase As System.Windows.Forms.Label
    Friend WithEvents LblUserName As System.Windows.Forms.Label
    Friend WithEvents TxtUserName As System.Windows.Forms.TextBox
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents LblPassword As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents ListVEwidencje As System.Windows.Forms.ListView
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHUlica As System.Windows.Forms.ColumnHeader
    Friend WithEvents BtFiltr As System.Windows.Forms.Button
    Friend WithEvents ImgList As System.Windows.Forms.ImageList
    Friend WithEvents BtRefresh As System.Windows.Forms.Button
    Friend WithEvents LblRefresh As System.Windows.Forms.Label
    Friend WithEvents CHNip As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtFiltr As System.Windows.Forms.TextBox
End Class
