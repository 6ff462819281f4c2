<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGlosyAllParams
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbRodzajDatyKontynuacja = New System.Windows.Forms.RadioButton()
        Me.RbRodzajDatyWskazana = New System.Windows.Forms.RadioButton()
        Me.DtDataWskazana = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtPwd = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(586, 183)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtPwd)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DtDataWskazana)
        Me.GroupBox1.Controls.Add(Me.RbRodzajDatyWskazana)
        Me.GroupBox1.Controls.Add(Me.RbRodzajDatyKontynuacja)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(586, 183)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'RbRodzajDatyKontynuacja
        '
        Me.RbRodzajDatyKontynuacja.AutoSize = True
        Me.RbRodzajDatyKontynuacja.Location = New System.Drawing.Point(12, 22)
        Me.RbRodzajDatyKontynuacja.Name = "RbRodzajDatyKontynuacja"
        Me.RbRodzajDatyKontynuacja.Size = New System.Drawing.Size(389, 21)
        Me.RbRodzajDatyKontynuacja.TabIndex = 0
        Me.RbRodzajDatyKontynuacja.TabStop = True
        Me.RbRodzajDatyKontynuacja.Text = "Pobierz głosy oddane od czasu poprzedniego pobierania"
        Me.RbRodzajDatyKontynuacja.UseVisualStyleBackColor = True
        '
        'RbRodzajDatyWskazana
        '
        Me.RbRodzajDatyWskazana.AutoSize = True
        Me.RbRodzajDatyWskazana.Location = New System.Drawing.Point(12, 65)
        Me.RbRodzajDatyWskazana.Name = "RbRodzajDatyWskazana"
        Me.RbRodzajDatyWskazana.Size = New System.Drawing.Size(237, 21)
        Me.RbRodzajDatyWskazana.TabIndex = 1
        Me.RbRodzajDatyWskazana.TabStop = True
        Me.RbRodzajDatyWskazana.Text = "Pobierz głosy oddane później niż"
        Me.RbRodzajDatyWskazana.UseVisualStyleBackColor = True
        '
        'DtDataWskazana
        '
        Me.DtDataWskazana.CustomFormat = "yyy-MM-dd HH:mm:ss"
        Me.DtDataWskazana.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataWskazana.Location = New System.Drawing.Point(265, 65)
        Me.DtDataWskazana.Name = "DtDataWskazana"
        Me.DtDataWskazana.Size = New System.Drawing.Size(178, 22)
        Me.DtDataWskazana.TabIndex = 2
        Me.DtDataWskazana.Value = New Date(2023, 8, 2, 12, 5, 24, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(164, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Hasło do aktualizacji ELVONIX"
        '
        'TxtPwd
        '
        Me.TxtPwd.Location = New System.Drawing.Point(12, 141)
        Me.TxtPwd.MaxLength = 50
        Me.TxtPwd.Name = "TxtPwd"
        Me.TxtPwd.Size = New System.Drawing.Size(562, 22)
        Me.TxtPwd.TabIndex = 4
        Me.TxtPwd.UseSystemPasswordChar = True
        '
        'FrmGlosyAllParams
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(586, 220)
        Me.Name = "FrmGlosyAllParams"
        Me.Text = "Pobieranie głosów z ELVONIX"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataWskazana As System.Windows.Forms.DateTimePicker
    Friend WithEvents RbRodzajDatyWskazana As System.Windows.Forms.RadioButton
    Friend WithEvents RbRodzajDatyKontynuacja As System.Windows.Forms.RadioButton
    Friend WithEvents TxtPwd As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
