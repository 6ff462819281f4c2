<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmFiltrObrotyCechZapisow
    Inherits torlerel.frmBaseItem

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Komponent jest wymagany przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows. 
    'Nie należy modyfikować za pomocą
    'edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrObrotyCechZapisow))
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.CboGrupa = New System.Windows.Forms.ComboBox()
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CboPodgrupa = New System.Windows.Forms.ComboBox()
        Me.ChkPodgrupa = New System.Windows.Forms.CheckBox()
        Me.ChkZapisy = New System.Windows.Forms.CheckBox()
        Me.ChkSalda = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(405, 328)
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(25, 44)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(110, 24)
        Me.CboOkres.TabIndex = 99
        '
        'CboGrupa
        '
        Me.CboGrupa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboGrupa.Location = New System.Drawing.Point(25, 108)
        Me.CboGrupa.Name = "CboGrupa"
        Me.CboGrupa.Size = New System.Drawing.Size(355, 24)
        Me.CboGrupa.TabIndex = 6
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ChkSalda)
        Me.GBox.Controls.Add(Me.ChkZapisy)
        Me.GBox.Controls.Add(Me.ChkPodgrupa)
        Me.GBox.Controls.Add(Me.CboPodgrupa)
        Me.GBox.Controls.Add(Me.Label2)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.CboGrupa)
        Me.GBox.Controls.Add(Me.CboOkres)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(405, 328)
        Me.GBox.TabIndex = 6
        Me.GBox.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 17)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Grupa cech"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 17)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "Okres księgowy"
        '
        'CboPodgrupa
        '
        Me.CboPodgrupa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboPodgrupa.Location = New System.Drawing.Point(25, 179)
        Me.CboPodgrupa.Name = "CboPodgrupa"
        Me.CboPodgrupa.Size = New System.Drawing.Size(355, 24)
        Me.CboPodgrupa.TabIndex = 102
        '
        'ChkPodgrupa
        '
        Me.ChkPodgrupa.AutoSize = True
        Me.ChkPodgrupa.Location = New System.Drawing.Point(25, 152)
        Me.ChkPodgrupa.Name = "ChkPodgrupa"
        Me.ChkPodgrupa.Size = New System.Drawing.Size(126, 21)
        Me.ChkPodgrupa.TabIndex = 103
        Me.ChkPodgrupa.Text = "Podgrupa cech"
        Me.ChkPodgrupa.UseVisualStyleBackColor = True
        '
        'ChkZapisy
        '
        Me.ChkZapisy.AutoSize = True
        Me.ChkZapisy.Location = New System.Drawing.Point(25, 226)
        Me.ChkZapisy.Name = "ChkZapisy"
        Me.ChkZapisy.Size = New System.Drawing.Size(310, 21)
        Me.ChkZapisy.TabIndex = 104
        Me.ChkZapisy.Text = "Tylko te pozycje, na których wystąpiły zapisy"
        Me.ChkZapisy.UseVisualStyleBackColor = True
        '
        'ChkSalda
        '
        Me.ChkSalda.AutoSize = True
        Me.ChkSalda.Location = New System.Drawing.Point(25, 268)
        Me.ChkSalda.Name = "ChkSalda"
        Me.ChkSalda.Size = New System.Drawing.Size(310, 21)
        Me.ChkSalda.TabIndex = 105
        Me.ChkSalda.Text = "Tylko te pozycje, na których występują salda"
        Me.ChkSalda.UseVisualStyleBackColor = True
        '
        'frmFiltrObrotyCechZapisow
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(405, 365)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrObrotyCechZapisow"
        Me.Text = "Kryteria przeglądania - obroty cech zapisów księgowych"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CboGrupa As ComboBox
    Friend WithEvents CboOkres As ComboBox
    Friend WithEvents ChkPodgrupa As CheckBox
    Friend WithEvents CboPodgrupa As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ChkSalda As CheckBox
    Friend WithEvents ChkZapisy As CheckBox
End Class
