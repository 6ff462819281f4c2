<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrBo2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrBo2))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.ChkSlownikoweAll = New System.Windows.Forms.CheckBox()
        Me.RbAll = New System.Windows.Forms.RadioButton()
        Me.CboKontoSlownikowe = New System.Windows.Forms.ComboBox()
        Me.LblOkres = New System.Windows.Forms.Label()
        Me.CboZespol = New System.Windows.Forms.ComboBox()
        Me.RbSynt = New System.Windows.Forms.RadioButton()
        Me.RbKontoSlownikowe = New System.Windows.Forms.RadioButton()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(406, 369)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ChkSlownikoweAll)
        Me.GBox.Controls.Add(Me.RbAll)
        Me.GBox.Controls.Add(Me.CboKontoSlownikowe)
        Me.GBox.Controls.Add(Me.LblOkres)
        Me.GBox.Controls.Add(Me.CboZespol)
        Me.GBox.Controls.Add(Me.RbSynt)
        Me.GBox.Controls.Add(Me.RbKontoSlownikowe)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(406, 369)
        Me.GBox.TabIndex = 6
        Me.GBox.TabStop = False
        '
        'ChkSlownikoweAll
        '
        Me.ChkSlownikoweAll.Location = New System.Drawing.Point(43, 203)
        Me.ChkSlownikoweAll.Name = "ChkSlownikoweAll"
        Me.ChkSlownikoweAll.Size = New System.Drawing.Size(343, 23)
        Me.ChkSlownikoweAll.TabIndex = 3
        Me.ChkSlownikoweAll.Text = "Uwzględnij konta słownikowe"
        '
        'RbAll
        '
        Me.RbAll.Location = New System.Drawing.Point(25, 169)
        Me.RbAll.Name = "RbAll"
        Me.RbAll.Size = New System.Drawing.Size(246, 28)
        Me.RbAll.TabIndex = 2
        Me.RbAll.Text = "Konta syntetyczne i analityczne"
        '
        'CboKontoSlownikowe
        '
        Me.CboKontoSlownikowe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKontoSlownikowe.Location = New System.Drawing.Point(25, 290)
        Me.CboKontoSlownikowe.Name = "CboKontoSlownikowe"
        Me.CboKontoSlownikowe.Size = New System.Drawing.Size(355, 24)
        Me.CboKontoSlownikowe.TabIndex = 6
        '
        'LblOkres
        '
        Me.LblOkres.Location = New System.Drawing.Point(25, 25)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(120, 18)
        Me.LblOkres.TabIndex = 3
        Me.LblOkres.Text = "Zespół kont"
        '
        'CboZespol
        '
        Me.CboZespol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZespol.Location = New System.Drawing.Point(25, 43)
        Me.CboZespol.Name = "CboZespol"
        Me.CboZespol.Size = New System.Drawing.Size(176, 24)
        Me.CboZespol.TabIndex = 99
        '
        'RbSynt
        '
        Me.RbSynt.Checked = True
        Me.RbSynt.Location = New System.Drawing.Point(25, 106)
        Me.RbSynt.Name = "RbSynt"
        Me.RbSynt.Size = New System.Drawing.Size(177, 27)
        Me.RbSynt.TabIndex = 0
        Me.RbSynt.TabStop = True
        Me.RbSynt.Text = "Konta syntetyczne"
        '
        'RbKontoSlownikowe
        '
        Me.RbKontoSlownikowe.Location = New System.Drawing.Point(25, 256)
        Me.RbKontoSlownikowe.Name = "RbKontoSlownikowe"
        Me.RbKontoSlownikowe.Size = New System.Drawing.Size(246, 28)
        Me.RbKontoSlownikowe.TabIndex = 4
        Me.RbKontoSlownikowe.Text = "Wybrane konto słownikowe"
        '
        'frmFiltrBo2
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(406, 406)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrBo2"
        Me.Text = "Kryteria BO"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.ResumeLayout(False)

End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents ChkSlownikoweAll As System.Windows.Forms.CheckBox
    Friend WithEvents RbAll As System.Windows.Forms.RadioButton
    Friend WithEvents CboKontoSlownikowe As System.Windows.Forms.ComboBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboZespol As System.Windows.Forms.ComboBox
    Friend WithEvents RbSynt As System.Windows.Forms.RadioButton
    Friend WithEvents RbKontoSlownikowe As System.Windows.Forms.RadioButton
End Class
