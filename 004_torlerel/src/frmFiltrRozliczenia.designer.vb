<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrRozliczenia
    Inherits frmBaseItem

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
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents CboTypRozliczenia As System.Windows.Forms.ComboBox
    Friend WithEvents ChkOkres As System.Windows.Forms.CheckBox
    Friend WithEvents ChkTypRozliczenia As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrRozliczenia))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.CboTypRozliczenia = New System.Windows.Forms.ComboBox
        Me.ChkTypRozliczenia = New System.Windows.Forms.CheckBox
        Me.CboOkres = New System.Windows.Forms.ComboBox
        Me.ChkOkres = New System.Windows.Forms.CheckBox
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(659, 185)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ChkOkres)
        Me.GBox.Controls.Add(Me.CboTypRozliczenia)
        Me.GBox.Controls.Add(Me.ChkTypRozliczenia)
        Me.GBox.Controls.Add(Me.CboOkres)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(659, 185)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'CboTypRozliczenia
        '
        Me.CboTypRozliczenia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypRozliczenia.Location = New System.Drawing.Point(208, 60)
        Me.CboTypRozliczenia.Name = "CboTypRozliczenia"
        Me.CboTypRozliczenia.Size = New System.Drawing.Size(423, 24)
        Me.CboTypRozliczenia.TabIndex = 7
        '
        'ChkTypRozliczenia
        '
        Me.ChkTypRozliczenia.Location = New System.Drawing.Point(208, 36)
        Me.ChkTypRozliczenia.Name = "ChkTypRozliczenia"
        Me.ChkTypRozliczenia.Size = New System.Drawing.Size(231, 24)
        Me.ChkTypRozliczenia.TabIndex = 6
        Me.ChkTypRozliczenia.Text = "Typ rozliczenia"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(29, 60)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(134, 24)
        Me.CboOkres.TabIndex = 4
        '
        'ChkOkres
        '
        Me.ChkOkres.Location = New System.Drawing.Point(29, 36)
        Me.ChkOkres.Name = "ChkOkres"
        Me.ChkOkres.Size = New System.Drawing.Size(148, 24)
        Me.ChkOkres.TabIndex = 8
        Me.ChkOkres.Text = "Okres księgowy"
        '
        'frmFiltrRozliczenia
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(659, 185)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrRozliczenia"
        Me.Text = "Kryteria - rozliczenia"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
