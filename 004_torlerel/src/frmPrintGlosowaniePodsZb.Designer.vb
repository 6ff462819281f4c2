<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintGlosowaniePodsZb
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
        Me.GBoxTekst = New System.Windows.Forms.GroupBox()
        Me.CboTekst = New System.Windows.Forms.ComboBox()
        Me.ChkTekst = New System.Windows.Forms.CheckBox()
        Me.ChkTrescUchwaly = New System.Windows.Forms.CheckBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxTekst.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxTekst)
        Me.PanelFill.Size = New System.Drawing.Size(485, 178)
        '
        'GBoxTekst
        '
        Me.GBoxTekst.Controls.Add(Me.ChkTrescUchwaly)
        Me.GBoxTekst.Controls.Add(Me.CboTekst)
        Me.GBoxTekst.Controls.Add(Me.ChkTekst)
        Me.GBoxTekst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTekst.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTekst.Name = "GBoxTekst"
        Me.GBoxTekst.Size = New System.Drawing.Size(485, 178)
        Me.GBoxTekst.TabIndex = 0
        Me.GBoxTekst.TabStop = False
        Me.GBoxTekst.Text = "Tekst"
        '
        'CboTekst
        '
        Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekst.FormattingEnabled = True
        Me.CboTekst.Location = New System.Drawing.Point(12, 63)
        Me.CboTekst.Name = "CboTekst"
        Me.CboTekst.Size = New System.Drawing.Size(451, 24)
        Me.CboTekst.TabIndex = 2
        '
        'ChkTekst
        '
        Me.ChkTekst.AutoSize = True
        Me.ChkTekst.Location = New System.Drawing.Point(12, 36)
        Me.ChkTekst.Name = "ChkTekst"
        Me.ChkTekst.Size = New System.Drawing.Size(107, 21)
        Me.ChkTekst.TabIndex = 0
        Me.ChkTekst.Text = "Dołącz tekst"
        Me.ChkTekst.UseVisualStyleBackColor = True
        '
        'ChkTrescUchwaly
        '
        Me.ChkTrescUchwaly.AutoSize = True
        Me.ChkTrescUchwaly.Location = New System.Drawing.Point(12, 115)
        Me.ChkTrescUchwaly.Name = "ChkTrescUchwaly"
        Me.ChkTrescUchwaly.Size = New System.Drawing.Size(157, 21)
        Me.ChkTrescUchwaly.TabIndex = 3
        Me.ChkTrescUchwaly.Text = "Dołącz opis uchwały"
        Me.ChkTrescUchwaly.UseVisualStyleBackColor = True
        '
        'frmPrintGlosowaniePodsZb
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(485, 215)
        Me.Name = "frmPrintGlosowaniePodsZb"
        Me.Text = "Parametry wydruku"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxTekst.ResumeLayout(False)
        Me.GBoxTekst.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBoxTekst As System.Windows.Forms.GroupBox
    Friend WithEvents ChkTekst As System.Windows.Forms.CheckBox
    Friend WithEvents CboTekst As System.Windows.Forms.ComboBox
    Friend WithEvents ChkTrescUchwaly As CheckBox
End Class
