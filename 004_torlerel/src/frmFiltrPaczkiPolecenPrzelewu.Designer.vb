<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmFiltrPaczkiPolecenPrzelewu
    Inherits torlerel.frmBaseItem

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
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.CboBank = New System.Windows.Forms.ComboBox
        Me.ChkBank = New System.Windows.Forms.CheckBox
        Me.DtDataDo = New torlerel.PVDtPicker
        Me.DtDataOd = New torlerel.PVDtPicker
        Me.LblDataDo = New System.Windows.Forms.Label
        Me.ChkData = New System.Windows.Forms.CheckBox
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(453, 210)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.DtDataDo)
        Me.GBox.Controls.Add(Me.DtDataOd)
        Me.GBox.Controls.Add(Me.LblDataDo)
        Me.GBox.Controls.Add(Me.ChkData)
        Me.GBox.Controls.Add(Me.CboBank)
        Me.GBox.Controls.Add(Me.ChkBank)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(453, 210)
        Me.GBox.TabIndex = 2
        Me.GBox.TabStop = False
        '
        'CboBank
        '
        Me.CboBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboBank.Location = New System.Drawing.Point(12, 50)
        Me.CboBank.Name = "CboBank"
        Me.CboBank.Size = New System.Drawing.Size(423, 24)
        Me.CboBank.TabIndex = 7
        '
        'ChkBank
        '
        Me.ChkBank.Location = New System.Drawing.Point(12, 26)
        Me.ChkBank.Name = "ChkBank"
        Me.ChkBank.Size = New System.Drawing.Size(231, 24)
        Me.ChkBank.TabIndex = 6
        Me.ChkBank.Text = "Bank"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(123, 133)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(105, 22)
        Me.DtDataDo.TabIndex = 12
        Me.DtDataDo.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(12, 133)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(105, 22)
        Me.DtDataOd.TabIndex = 11
        Me.DtDataOd.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'LblDataDo
        '
        Me.LblDataDo.Location = New System.Drawing.Point(123, 110)
        Me.LblDataDo.Name = "LblDataDo"
        Me.LblDataDo.Size = New System.Drawing.Size(120, 20)
        Me.LblDataDo.TabIndex = 10
        Me.LblDataDo.Text = "Do:"
        '
        'ChkData
        '
        Me.ChkData.Location = New System.Drawing.Point(12, 110)
        Me.ChkData.Name = "ChkData"
        Me.ChkData.Size = New System.Drawing.Size(105, 18)
        Me.ChkData.TabIndex = 9
        Me.ChkData.Text = "Data od:"
        '
        'Buttons
        '
        Me.Buttons = "OK;CLOSE"
        '
        'frmFiltrPaczkiPolecenPrzelewu
        '
        Me.ClientSize = New System.Drawing.Size(453, 247)
        Me.Name = "frmFiltrPaczkiPolecenPrzelewu"
        Me.Text = "Kryteria przeglądania - polecenia przelewu"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#Region "Control"
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents CboBank As System.Windows.Forms.ComboBox
    Friend WithEvents ChkBank As System.Windows.Forms.CheckBox
    Friend WithEvents DtDataDo As torlerel.PVDtPicker
    Friend WithEvents DtDataOd As torlerel.PVDtPicker
    Friend WithEvents LblDataDo As System.Windows.Forms.Label
    Friend WithEvents ChkData As System.Windows.Forms.CheckBox

#End Region
    
End Class
