<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmElvonixSendDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmElvonixSendDialog))
        Me.BgWork = New System.ComponentModel.BackgroundWorker
        Me.BtCancel = New System.Windows.Forms.Button
        Me.LblJobStatus = New System.Windows.Forms.Label
        Me.PrgBar = New System.Windows.Forms.ProgressBar
        Me.Tmr = New System.Windows.Forms.Timer(Me.components)
        Me.BtResult = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'BgWork
        '
        Me.BgWork.WorkerReportsProgress = True
        Me.BgWork.WorkerSupportsCancellation = True
        '
        'BtCancel
        '
        Me.BtCancel.Location = New System.Drawing.Point(470, 19)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(101, 31)
        Me.BtCancel.TabIndex = 0
        Me.BtCancel.Text = "Anuluj"
        Me.BtCancel.UseVisualStyleBackColor = True
        '
        'LblJobStatus
        '
        Me.LblJobStatus.AutoSize = True
        Me.LblJobStatus.Location = New System.Drawing.Point(12, 19)
        Me.LblJobStatus.Name = "LblJobStatus"
        Me.LblJobStatus.Size = New System.Drawing.Size(278, 17)
        Me.LblJobStatus.TabIndex = 1
        Me.LblJobStatus.Text = "Wspólnota mieszkaniowa przy ul. Przykładowej"
        '
        'PrgBar
        '
        Me.PrgBar.Location = New System.Drawing.Point(12, 84)
        Me.PrgBar.Name = "PrgBar"
        Me.PrgBar.Size = New System.Drawing.Size(436, 17)
        Me.PrgBar.TabIndex = 4
        '
        'Tmr
        '
        Me.Tmr.Interval = 200
        '
        'BtResult
        '
        Me.BtResult.Location = New System.Drawing.Point(470, 70)
        Me.BtResult.Name = "BtResult"
        Me.BtResult.Size = New System.Drawing.Size(101, 31)
        Me.BtResult.TabIndex = 5
        Me.BtResult.Text = "Szczegóły"
        Me.BtResult.UseVisualStyleBackColor = True
        '
        'frmElvonixSendDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(583, 120)
        Me.Controls.Add(Me.BtResult)
        Me.Controls.Add(Me.PrgBar)
        Me.Controls.Add(Me.LblJobStatus)
        Me.Controls.Add(Me.BtCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmElvonixSendDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Aktualizacja internetowej kartoteki mieszkańców"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BgWork As System.ComponentModel.BackgroundWorker
    Friend WithEvents BtCancel As System.Windows.Forms.Button
    Friend WithEvents LblJobStatus As System.Windows.Forms.Label
    Friend WithEvents PrgBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Tmr As System.Windows.Forms.Timer
    Friend WithEvents BtResult As System.Windows.Forms.Button
End Class
