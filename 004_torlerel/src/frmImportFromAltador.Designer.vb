<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportFromAltador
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
        Me.DlgFileName = New System.Windows.Forms.OpenFileDialog
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.TxtStatus = New System.Windows.Forms.Label
        Me.BtImport = New System.Windows.Forms.Button
        Me.BtFileName = New System.Windows.Forms.Button
        Me.TxtFileName = New System.Windows.Forms.TextBox
        Me.LblFileName = New System.Windows.Forms.Label
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(478, 273)
        '
        'DlgFileName
        '
        Me.DlgFileName.DefaultExt = "*.mdb"
        Me.DlgFileName.Filter = "*.mdb|*.mdb"
        Me.DlgFileName.Title = "Plik bazy danych programu Księgowość S|M/WM 5.5"
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtStatus)
        Me.GBox.Controls.Add(Me.BtImport)
        Me.GBox.Controls.Add(Me.BtFileName)
        Me.GBox.Controls.Add(Me.TxtFileName)
        Me.GBox.Controls.Add(Me.LblFileName)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(478, 273)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'TxtStatus
        '
        Me.TxtStatus.Location = New System.Drawing.Point(16, 129)
        Me.TxtStatus.Name = "TxtStatus"
        Me.TxtStatus.Size = New System.Drawing.Size(443, 112)
        Me.TxtStatus.TabIndex = 7
        Me.TxtStatus.Text = "Status"
        Me.TxtStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtImport
        '
        Me.BtImport.Location = New System.Drawing.Point(16, 89)
        Me.BtImport.Name = "BtImport"
        Me.BtImport.Size = New System.Drawing.Size(75, 24)
        Me.BtImport.TabIndex = 4
        Me.BtImport.Text = "Importuj !"
        '
        'BtFileName
        '
        Me.BtFileName.Location = New System.Drawing.Point(384, 20)
        Me.BtFileName.Name = "BtFileName"
        Me.BtFileName.Size = New System.Drawing.Size(75, 24)
        Me.BtFileName.TabIndex = 2
        Me.BtFileName.Text = "Wybierz"
        '
        'TxtFileName
        '
        Me.TxtFileName.Location = New System.Drawing.Point(16, 48)
        Me.TxtFileName.Name = "TxtFileName"
        Me.TxtFileName.Size = New System.Drawing.Size(444, 20)
        Me.TxtFileName.TabIndex = 1
        '
        'LblFileName
        '
        Me.LblFileName.Location = New System.Drawing.Point(16, 32)
        Me.LblFileName.Name = "LblFileName"
        Me.LblFileName.Size = New System.Drawing.Size(348, 12)
        Me.LblFileName.TabIndex = 0
        Me.LblFileName.Text = "Ścieżka do plików programu ZRSA"
        '
        'frmImportFromAltador
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(478, 305)
        Me.Name = "frmImportFromAltador"
        Me.Text = "Importowanie danych (ZRSA)"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DlgFileName As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents TxtStatus As System.Windows.Forms.Label
    Friend WithEvents BtImport As System.Windows.Forms.Button
    Friend WithEvents BtFileName As System.Windows.Forms.Button
    Friend WithEvents TxtFileName As System.Windows.Forms.TextBox
    Friend WithEvents LblFileName As System.Windows.Forms.Label
End Class
