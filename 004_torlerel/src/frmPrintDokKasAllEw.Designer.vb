<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintDokKasAllEw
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
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblDataOd = New System.Windows.Forms.Label()
        Me.DtDataOd = New torlerel.PVDtPicker()
        Me.LblDataDo = New System.Windows.Forms.Label()
        Me.DtDataDo = New torlerel.PVDtPicker()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(400, 100)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.DtDataDo)
        Me.GBox.Controls.Add(Me.LblDataDo)
        Me.GBox.Controls.Add(Me.DtDataOd)
        Me.GBox.Controls.Add(Me.LblDataOd)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(400, 100)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        Me.GBox.Text = "Data operacji"
        '
        'LblDataOd
        '
        Me.LblDataOd.AutoSize = True
        Me.LblDataOd.Location = New System.Drawing.Point(40, 30)
        Me.LblDataOd.Name = "LblDataOd"
        Me.LblDataOd.Size = New System.Drawing.Size(25, 17)
        Me.LblDataOd.TabIndex = 0
        Me.LblDataOd.Text = "Od"
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(40, 52)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(120, 22)
        Me.DtDataOd.TabIndex = 1
        Me.DtDataOd.Tag = "DEFAULT"
        '
        'LblDataDo
        '
        Me.LblDataDo.AutoSize = True
        Me.LblDataDo.Location = New System.Drawing.Point(230, 30)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(25, 17)
        Me.LblDataDo.TabIndex = 2
        Me.LblDataDo.Text = "Do"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(230, 52)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(120, 22)
        Me.DtDataDo.TabIndex = 3
        '
        'frmPrintDokKasAllEw
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(400, 137)
        Me.Name = "frmPrintDokKasAllEw"
        Me.Text = "Operacje kasowe ze wszystkich ewidencji"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblDataOd As System.Windows.Forms.Label
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
End Class
