<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintZasobyRejestrKw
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ChkNieruchomosc = New System.Windows.Forms.CheckBox()
        Me.ChkBudynek = New System.Windows.Forms.CheckBox()
        Me.ChkOsiedle = New System.Windows.Forms.CheckBox()
        Me.CboNieruchomosc = New System.Windows.Forms.ComboBox()
        Me.CboBudynek = New System.Windows.Forms.ComboBox()
        Me.CboOsiedle = New System.Windows.Forms.ComboBox()
        Me.ChkStatusLokalu = New System.Windows.Forms.CheckBox()
        Me.CboStatusLokalu = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(338, 306)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkStatusLokalu)
        Me.GroupBox1.Controls.Add(Me.CboStatusLokalu)
        Me.GroupBox1.Controls.Add(Me.ChkNieruchomosc)
        Me.GroupBox1.Controls.Add(Me.ChkBudynek)
        Me.GroupBox1.Controls.Add(Me.ChkOsiedle)
        Me.GroupBox1.Controls.Add(Me.CboNieruchomosc)
        Me.GroupBox1.Controls.Add(Me.CboBudynek)
        Me.GroupBox1.Controls.Add(Me.CboOsiedle)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(338, 306)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ChkNieruchomosc
        '
        Me.ChkNieruchomosc.Location = New System.Drawing.Point(12, 85)
        Me.ChkNieruchomosc.Name = "ChkNieruchomosc"
        Me.ChkNieruchomosc.Size = New System.Drawing.Size(293, 23)
        Me.ChkNieruchomosc.TabIndex = 12
        Me.ChkNieruchomosc.Text = "Nieruchomość"
        '
        'ChkBudynek
        '
        Me.ChkBudynek.Location = New System.Drawing.Point(12, 154)
        Me.ChkBudynek.Name = "ChkBudynek"
        Me.ChkBudynek.Size = New System.Drawing.Size(293, 23)
        Me.ChkBudynek.TabIndex = 10
        Me.ChkBudynek.Text = "Budynek"
        '
        'ChkOsiedle
        '
        Me.ChkOsiedle.Location = New System.Drawing.Point(12, 20)
        Me.ChkOsiedle.Name = "ChkOsiedle"
        Me.ChkOsiedle.Size = New System.Drawing.Size(293, 23)
        Me.ChkOsiedle.TabIndex = 8
        Me.ChkOsiedle.Text = "Osiedle"
        '
        'CboNieruchomosc
        '
        Me.CboNieruchomosc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboNieruchomosc.Location = New System.Drawing.Point(12, 108)
        Me.CboNieruchomosc.Name = "CboNieruchomosc"
        Me.CboNieruchomosc.Size = New System.Drawing.Size(312, 24)
        Me.CboNieruchomosc.TabIndex = 13
        '
        'CboBudynek
        '
        Me.CboBudynek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBudynek.Location = New System.Drawing.Point(12, 177)
        Me.CboBudynek.Name = "CboBudynek"
        Me.CboBudynek.Size = New System.Drawing.Size(312, 24)
        Me.CboBudynek.TabIndex = 11
        '
        'CboOsiedle
        '
        Me.CboOsiedle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOsiedle.Location = New System.Drawing.Point(12, 43)
        Me.CboOsiedle.Name = "CboOsiedle"
        Me.CboOsiedle.Size = New System.Drawing.Size(312, 24)
        Me.CboOsiedle.TabIndex = 9
        '
        'ChkStatusLokalu
        '
        Me.ChkStatusLokalu.Location = New System.Drawing.Point(12, 225)
        Me.ChkStatusLokalu.Name = "ChkStatusLokalu"
        Me.ChkStatusLokalu.Size = New System.Drawing.Size(293, 23)
        Me.ChkStatusLokalu.TabIndex = 14
        Me.ChkStatusLokalu.Text = "Status lokalu"
        '
        'CboStatusLokalu
        '
        Me.CboStatusLokalu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStatusLokalu.Location = New System.Drawing.Point(12, 248)
        Me.CboStatusLokalu.Name = "CboStatusLokalu"
        Me.CboStatusLokalu.Size = New System.Drawing.Size(312, 24)
        Me.CboStatusLokalu.TabIndex = 15
        '
        'frmPrintZasobyRejestrKw
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(338, 343)
        Me.Name = "frmPrintZasobyRejestrKw"
        Me.Text = "Rejestr lokali z KW"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkNieruchomosc As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBudynek As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOsiedle As System.Windows.Forms.CheckBox
    Friend WithEvents CboNieruchomosc As System.Windows.Forms.ComboBox
    Friend WithEvents CboBudynek As System.Windows.Forms.ComboBox
    Friend WithEvents CboOsiedle As System.Windows.Forms.ComboBox
    Friend WithEvents ChkStatusLokalu As System.Windows.Forms.CheckBox
    Friend WithEvents CboStatusLokalu As System.Windows.Forms.ComboBox
End Class
