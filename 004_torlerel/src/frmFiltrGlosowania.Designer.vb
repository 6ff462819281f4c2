<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrGlosowania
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
        Me.GBoxData = New System.Windows.Forms.GroupBox()
        Me.ChkData = New System.Windows.Forms.CheckBox()
        Me.DtDataOd = New torlerel.PVDtPicker()
        Me.DtDataDo = New torlerel.PVDtPicker()
        Me.PanelFill.SuspendLayout()
        Me.GBoxData.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxData)
        Me.PanelFill.Size = New System.Drawing.Size(400, 100)
        '
        'GBoxData
        '
        Me.GBoxData.Controls.Add(Me.DtDataDo)
        Me.GBoxData.Controls.Add(Me.DtDataOd)
        Me.GBoxData.Controls.Add(Me.ChkData)
        Me.GBoxData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxData.Location = New System.Drawing.Point(0, 0)
        Me.GBoxData.Name = "GBoxData"
        Me.GBoxData.Size = New System.Drawing.Size(400, 100)
        Me.GBoxData.TabIndex = 0
        Me.GBoxData.TabStop = False
        '
        'ChkData
        '
        Me.ChkData.AutoSize = True
        Me.ChkData.Location = New System.Drawing.Point(19, 27)
        Me.ChkData.Name = "ChkData"
        Me.ChkData.Size = New System.Drawing.Size(190, 21)
        Me.ChkData.TabIndex = 0
        Me.ChkData.Tag = "DEFAULT"
        Me.ChkData.Text = "Data głosowania (od - do)"
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(19, 56)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(120, 22)
        Me.DtDataOd.TabIndex = 1
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(150, 56)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(120, 22)
        Me.DtDataDo.TabIndex = 2
        '
        'frmFiltrGlosowania
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(400, 137)
        Me.Name = "frmFiltrGlosowania"
        Me.Text = "Kryteria przeglądania - Głosowania"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxData.ResumeLayout(False)
        Me.GBoxData.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBoxData As System.Windows.Forms.GroupBox
    Friend WithEvents ChkData As System.Windows.Forms.CheckBox
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
End Class
