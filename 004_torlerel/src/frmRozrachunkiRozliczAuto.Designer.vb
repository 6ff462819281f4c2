<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmRozrachunkiRozliczAuto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRozrachunkiRozliczAuto))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.RbOdsetki_NalGl = New System.Windows.Forms.RadioButton()
        Me.RbNalGl_Odsetki = New System.Windows.Forms.RadioButton()
        Me.RbNajstarsze = New System.Windows.Forms.RadioButton()
        Me.Lbl01 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(536, 221)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.RbOdsetki_NalGl)
        Me.GBox01.Controls.Add(Me.RbNalGl_Odsetki)
        Me.GBox01.Controls.Add(Me.RbNajstarsze)
        Me.GBox01.Controls.Add(Me.Lbl01)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(536, 221)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'RbOdsetki_NalGl
        '
        Me.RbOdsetki_NalGl.AutoSize = True
        Me.RbOdsetki_NalGl.Location = New System.Drawing.Point(42, 156)
        Me.RbOdsetki_NalGl.Name = "RbOdsetki_NalGl"
        Me.RbOdsetki_NalGl.Size = New System.Drawing.Size(464, 21)
        Me.RbOdsetki_NalGl.TabIndex = 3
        Me.RbOdsetki_NalGl.Text = "W pierwszej kolejności na odsetki, a następnie na należności główne "
        Me.RbOdsetki_NalGl.UseVisualStyleBackColor = True
        '
        'RbNalGl_Odsetki
        '
        Me.RbNalGl_Odsetki.AutoSize = True
        Me.RbNalGl_Odsetki.Location = New System.Drawing.Point(42, 112)
        Me.RbNalGl_Odsetki.Name = "RbNalGl_Odsetki"
        Me.RbNalGl_Odsetki.Size = New System.Drawing.Size(460, 21)
        Me.RbNalGl_Odsetki.TabIndex = 2
        Me.RbNalGl_Odsetki.Text = "W pierwszej kolejności na należności główne, a następnie na odsetki"
        Me.RbNalGl_Odsetki.UseVisualStyleBackColor = True
        '
        'RbNajstarsze
        '
        Me.RbNajstarsze.AutoSize = True
        Me.RbNajstarsze.Checked = True
        Me.RbNajstarsze.Location = New System.Drawing.Point(42, 70)
        Me.RbNajstarsze.Name = "RbNajstarsze"
        Me.RbNajstarsze.Size = New System.Drawing.Size(187, 21)
        Me.RbNajstarsze.TabIndex = 1
        Me.RbNajstarsze.TabStop = True
        Me.RbNajstarsze.Text = "Na najstarsze należności"
        Me.RbNajstarsze.UseVisualStyleBackColor = True
        '
        'Lbl01
        '
        Me.Lbl01.AutoSize = True
        Me.Lbl01.Location = New System.Drawing.Point(18, 25)
        Me.Lbl01.Name = "Lbl01"
        Me.Lbl01.Size = New System.Drawing.Size(280, 17)
        Me.Lbl01.TabIndex = 0
        Me.Lbl01.Text = "Zarachuj zapłaty w następującej kolejności:"
        '
        'frmRozrachunkiRozliczAuto
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(536, 258)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRozrachunkiRozliczAuto"
        Me.Text = "Automatyczne rozliczanie rozrachunków"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl01 As System.Windows.Forms.Label
    Friend WithEvents RbOdsetki_NalGl As System.Windows.Forms.RadioButton
    Friend WithEvents RbNalGl_Odsetki As System.Windows.Forms.RadioButton
    Friend WithEvents RbNajstarsze As System.Windows.Forms.RadioButton

End Class
