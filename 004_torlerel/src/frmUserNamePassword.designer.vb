<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmUserNamePassword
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

    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtHaslo01 As System.Windows.Forms.TextBox
    Friend WithEvents LblHaslo01 As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents LblInfo As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserNamePassword))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.TxtHaslo01 = New System.Windows.Forms.TextBox()
        Me.LblHaslo01 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(458, 355)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.LblInfo)
        Me.GBox01.Controls.Add(Me.TxtHaslo01)
        Me.GBox01.Controls.Add(Me.LblHaslo01)
        Me.GBox01.Controls.Add(Me.TxtNazwa)
        Me.GBox01.Controls.Add(Me.LblNazwa)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(458, 355)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.Location = New System.Drawing.Point(24, 28)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(398, 101)
        Me.LblInfo.TabIndex = 10
        Me.LblInfo.Text = "Label1"
        '
        'TxtHaslo01
        '
        Me.TxtHaslo01.Location = New System.Drawing.Point(24, 235)
        Me.TxtHaslo01.MaxLength = 50
        Me.TxtHaslo01.Name = "TxtHaslo01"
        Me.TxtHaslo01.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtHaslo01.Size = New System.Drawing.Size(403, 22)
        Me.TxtHaslo01.TabIndex = 1
        '
        'LblHaslo01
        '
        Me.LblHaslo01.Location = New System.Drawing.Point(24, 217)
        Me.LblHaslo01.Name = "LblHaslo01"
        Me.LblHaslo01.Size = New System.Drawing.Size(154, 14)
        Me.LblHaslo01.TabIndex = 9
        Me.LblHaslo01.Text = "Hasło"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(24, 171)
        Me.TxtNazwa.MaxLength = 50
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(403, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(24, 152)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 14)
        Me.LblNazwa.TabIndex = 8
        Me.LblNazwa.Text = "Nazwa"
        '
        'frmUserNamePassword
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(458, 355)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUserNamePassword"
        Me.Text = "Nazwa użytkownika i hasło administratora serwera SQL"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
