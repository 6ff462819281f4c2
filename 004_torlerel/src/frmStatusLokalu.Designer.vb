<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatusLokalu
    Inherits frmBaseDbItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStatusLokalu))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(536, 130)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.TxtNazwa)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(536, 130)
        Me.GBox01.TabIndex = 1
        Me.GBox01.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 17)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Nazwa"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 53)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(509, 22)
        Me.TxtNazwa.TabIndex = 4
        '
        'frmStatusLokalu
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(536, 167)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStatusLokalu"
        Me.Text = "Status lokalu"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
End Class
