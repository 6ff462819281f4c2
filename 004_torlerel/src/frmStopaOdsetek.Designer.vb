Partial Class frmStopaOdsetek
    Inherits frmBaseItem

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents LblDataOd As System.Windows.Forms.Label
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents LblStopa As System.Windows.Forms.Label
    Friend WithEvents TxtStopa As System.Windows.Forms.TextBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStopaOdsetek))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.TxtStopa = New System.Windows.Forms.TextBox
        Me.LblStopa = New System.Windows.Forms.Label
        Me.DtDataDo = New torlerel.PVDtPicker
        Me.LblDataDo = New System.Windows.Forms.Label
        Me.DtDataOd = New torlerel.PVDtPicker
        Me.LblDataOd = New System.Windows.Forms.Label
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(405, 128)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtStopa)
        Me.GBox.Controls.Add(Me.LblStopa)
        Me.GBox.Controls.Add(Me.DtDataDo)
        Me.GBox.Controls.Add(Me.LblDataDo)
        Me.GBox.Controls.Add(Me.DtDataOd)
        Me.GBox.Controls.Add(Me.LblDataOd)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(405, 128)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'TxtStopa
        '
        Me.TxtStopa.Location = New System.Drawing.Point(254, 37)
        Me.TxtStopa.MaxLength = 12
        Me.TxtStopa.Name = "TxtStopa"
        Me.TxtStopa.Size = New System.Drawing.Size(120, 22)
        Me.TxtStopa.TabIndex = 5
        Me.TxtStopa.Text = "0,0000"
        Me.TxtStopa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblStopa
        '
        Me.LblStopa.Location = New System.Drawing.Point(259, 18)
        Me.LblStopa.Name = "LblStopa"
        Me.LblStopa.Size = New System.Drawing.Size(115, 19)
        Me.LblStopa.TabIndex = 4
        Me.LblStopa.Text = "Roczna stopa [%]"
        Me.LblStopa.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(134, 37)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(101, 22)
        Me.DtDataDo.TabIndex = 3
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(134, 18)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(96, 19)
        Me.LblDataDo.TabIndex = 2
        Me.LblDataDo.Text = "Do dnia"
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(14, 37)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(101, 22)
        Me.DtDataOd.TabIndex = 1
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataOd
        '
        Me.LblDataOd.Location = New System.Drawing.Point(14, 18)
        Me.LblDataOd.Name = "LblDataOd"
        Me.LblDataOd.Size = New System.Drawing.Size(96, 19)
        Me.LblDataOd.TabIndex = 0
        Me.LblDataOd.Text = "Od dnia"
        '
        'frmStopaOdsetek
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(405, 128)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStopaOdsetek"
        Me.Text = "Stopa odsetek"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
