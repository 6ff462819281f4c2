<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDekretacjaSprawy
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
        Me.GBox01 = New System.Windows.Forms.GroupBox
        Me.TxtTrescDekretacji = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtZleceniodawca = New System.Windows.Forms.TextBox
        Me.CboZleceniobiorca = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.DtDataReakcji = New torlerel.PVDtPicker
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(422, 320)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.TxtTrescDekretacji)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.TxtZleceniodawca)
        Me.GBox01.Controls.Add(Me.CboZleceniobiorca)
        Me.GBox01.Controls.Add(Me.Label9)
        Me.GBox01.Controls.Add(Me.Label7)
        Me.GBox01.Controls.Add(Me.Label4)
        Me.GBox01.Controls.Add(Me.DtDataReakcji)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(422, 320)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'TxtTrescDekretacji
        '
        Me.TxtTrescDekretacji.AcceptsReturn = True
        Me.TxtTrescDekretacji.Location = New System.Drawing.Point(12, 241)
        Me.TxtTrescDekretacji.MaxLength = 255
        Me.TxtTrescDekretacji.Multiline = True
        Me.TxtTrescDekretacji.Name = "TxtTrescDekretacji"
        Me.TxtTrescDekretacji.Size = New System.Drawing.Size(393, 61)
        Me.TxtTrescDekretacji.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 221)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(218, 17)
        Me.Label2.TabIndex = 86
        Me.Label2.Text = "Wytyczne sposobu postępowania"
        '
        'TxtZleceniodawca
        '
        Me.TxtZleceniodawca.Enabled = False
        Me.TxtZleceniodawca.Location = New System.Drawing.Point(12, 43)
        Me.TxtZleceniodawca.Name = "TxtZleceniodawca"
        Me.TxtZleceniodawca.Size = New System.Drawing.Size(393, 22)
        Me.TxtZleceniodawca.TabIndex = 0
        '
        'CboZleceniobiorca
        '
        Me.CboZleceniobiorca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboZleceniobiorca.FormattingEnabled = True
        Me.CboZleceniobiorca.Location = New System.Drawing.Point(12, 102)
        Me.CboZleceniobiorca.Name = "CboZleceniobiorca"
        Me.CboZleceniobiorca.Size = New System.Drawing.Size(393, 24)
        Me.CboZleceniobiorca.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 17)
        Me.Label9.TabIndex = 83
        Me.Label9.Text = "Dekretujący"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 84)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(138, 17)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "Do załatwienia przez"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 17)
        Me.Label4.TabIndex = 81
        Me.Label4.Text = "Termin"
        '
        'DtDataReakcji
        '
        Me.DtDataReakcji.CustomFormat = "yyyy-MM-dd"
        Me.DtDataReakcji.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataReakcji.Location = New System.Drawing.Point(12, 172)
        Me.DtDataReakcji.Name = "DtDataReakcji"
        Me.DtDataReakcji.Size = New System.Drawing.Size(100, 22)
        Me.DtDataReakcji.TabIndex = 2
        Me.DtDataReakcji.Value = New Date(2005, 8, 20, 13, 8, 2, 78)
        '
        'frmDekretacjaSprawy
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(422, 357)
        Me.Name = "frmDekretacjaSprawy"
        Me.Text = "Dekretacja"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtZleceniodawca As System.Windows.Forms.TextBox
    Friend WithEvents CboZleceniobiorca As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DtDataReakcji As torlerel.PVDtPicker
    Friend WithEvents TxtTrescDekretacji As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
