<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWbAutoBankPocztowyZbRodzajDaty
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
        Me.RbDataOperacjiWPliku = New System.Windows.Forms.RadioButton()
        Me.RbDataInna = New System.Windows.Forms.RadioButton()
        Me.DtDataInna = New System.Windows.Forms.DateTimePicker()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(571, 234)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DtDataInna)
        Me.GroupBox1.Controls.Add(Me.RbDataInna)
        Me.GroupBox1.Controls.Add(Me.RbDataOperacjiWPliku)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(571, 234)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'RbDataOperacjiWPliku
        '
        Me.RbDataOperacjiWPliku.AutoSize = True
        Me.RbDataOperacjiWPliku.Location = New System.Drawing.Point(76, 58)
        Me.RbDataOperacjiWPliku.Name = "RbDataOperacjiWPliku"
        Me.RbDataOperacjiWPliku.Size = New System.Drawing.Size(421, 21)
        Me.RbDataOperacjiWPliku.TabIndex = 0
        Me.RbDataOperacjiWPliku.TabStop = True
        Me.RbDataOperacjiWPliku.Text = "Księguj pod datami poszczególnych operacji zawartych w pliku"
        Me.RbDataOperacjiWPliku.UseVisualStyleBackColor = True
        '
        'RbDataInna
        '
        Me.RbDataInna.AutoSize = True
        Me.RbDataInna.Location = New System.Drawing.Point(76, 112)
        Me.RbDataInna.Name = "RbDataInna"
        Me.RbDataInna.Size = New System.Drawing.Size(399, 21)
        Me.RbDataInna.TabIndex = 1
        Me.RbDataInna.TabStop = True
        Me.RbDataInna.Text = "Wszystkie operacje z pliku księguj pod jedną wybraną datą"
        Me.RbDataInna.UseVisualStyleBackColor = True
        '
        'DtDataInna
        '
        Me.DtDataInna.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataInna.Location = New System.Drawing.Point(98, 150)
        Me.DtDataInna.Name = "DtDataInna"
        Me.DtDataInna.Size = New System.Drawing.Size(118, 22)
        Me.DtDataInna.TabIndex = 2
        '
        'FrmWbAutoBankPocztowyZbRodzajDaty
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(571, 271)
        Me.Name = "FrmWbAutoBankPocztowyZbRodzajDaty"
        Me.Text = "Wybór daty księgowania"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DtDataInna As DateTimePicker
    Friend WithEvents RbDataInna As RadioButton
    Friend WithEvents RbDataOperacjiWPliku As RadioButton
End Class
