<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmData))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.LblData = New System.Windows.Forms.Label
        Me.DtData = New PVDtPicker
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(291, 158)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblData)
        Me.GBox.Controls.Add(Me.DtData)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(291, 158)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'LblData
        '
        Me.LblData.Location = New System.Drawing.Point(12, 16)
        Me.LblData.Name = "LblData"
        Me.LblData.Size = New System.Drawing.Size(267, 47)
        Me.LblData.TabIndex = 1
        Me.LblData.Text = "Data"
        Me.LblData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DtData
        '
        Me.DtData.CustomFormat = "yyyy-MM-dd"
        Me.DtData.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtData.Location = New System.Drawing.Point(90, 82)
        Me.DtData.Name = "DtData"
        Me.DtData.Size = New System.Drawing.Size(105, 22)
        Me.DtData.TabIndex = 0
        Me.DtData.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'frmData
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(291, 195)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmData"
        Me.Text = "Data"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblData As System.Windows.Forms.Label
    Friend WithEvents DtData As PVDtPicker
End Class
