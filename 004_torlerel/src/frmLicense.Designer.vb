<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicense
    Inherits System.Windows.Forms.Form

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
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.TxtLicencja = New System.Windows.Forms.TextBox()
        Me.BtOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(12, 9)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(486, 36)
        Me.lblStatus.TabIndex = 0
        '
        'TxtLicencja
        '
        Me.TxtLicencja.Location = New System.Drawing.Point(12, 48)
        Me.TxtLicencja.Multiline = True
        Me.TxtLicencja.Name = "TxtLicencja"
        Me.TxtLicencja.ReadOnly = True
        Me.TxtLicencja.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtLicencja.Size = New System.Drawing.Size(486, 210)
        Me.TxtLicencja.TabIndex = 1
        '
        'BtOk
        '
        Me.BtOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtOk.Location = New System.Drawing.Point(408, 268)
        Me.BtOk.Name = "BtOk"
        Me.BtOk.Size = New System.Drawing.Size(90, 26)
        Me.BtOk.TabIndex = 2
        Me.BtOk.Text = "&Ok"
        '
        'frmLicense
        '
        Me.AcceptButton = Me.BtOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.CancelButton = Me.BtOk
        Me.ClientSize = New System.Drawing.Size(511, 305)
        Me.Controls.Add(Me.BtOk)
        Me.Controls.Add(Me.TxtLicencja)
        Me.Controls.Add(Me.lblStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicense"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Licencja"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents TxtLicencja As System.Windows.Forms.TextBox
    Friend WithEvents BtOk As System.Windows.Forms.Button
End Class
