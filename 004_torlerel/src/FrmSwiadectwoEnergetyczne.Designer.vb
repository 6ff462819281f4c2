<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSwiadectwoEnergetyczne
    Inherits frmBaseDbItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtNumerSwiadectwa = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.DtDataWystawienia = New System.Windows.Forms.DateTimePicker
        Me.DtDataWaznosci = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtPowierzchniaRTP = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtWRZEU = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtWRZEK = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtWRZNEP = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtJWECO2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtUOZE = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.CboJm = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(596, 419)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.CboJm)
        Me.GroupBox1.Controls.Add(Me.TxtUOZE)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TxtJWECO2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TxtWRZNEP)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtWRZEK)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TxtWRZEU)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtPowierzchniaRTP)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.DtDataWaznosci)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.DtDataWystawienia)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtNumerSwiadectwa)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(596, 419)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Numer świadectwa"
        '
        'TxtNumerSwiadectwa
        '
        Me.TxtNumerSwiadectwa.Location = New System.Drawing.Point(15, 38)
        Me.TxtNumerSwiadectwa.MaxLength = 100
        Me.TxtNumerSwiadectwa.Name = "TxtNumerSwiadectwa"
        Me.TxtNumerSwiadectwa.Size = New System.Drawing.Size(563, 22)
        Me.TxtNumerSwiadectwa.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Data wystawienia"
        '
        'DtDataWystawienia
        '
        Me.DtDataWystawienia.CustomFormat = "yyyy-MM-dd"
        Me.DtDataWystawienia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataWystawienia.Location = New System.Drawing.Point(15, 99)
        Me.DtDataWystawienia.Name = "DtDataWystawienia"
        Me.DtDataWystawienia.Size = New System.Drawing.Size(112, 22)
        Me.DtDataWystawienia.TabIndex = 3
        '
        'DtDataWaznosci
        '
        Me.DtDataWaznosci.CustomFormat = "yyyy-MM-dd"
        Me.DtDataWaznosci.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataWaznosci.Location = New System.Drawing.Point(133, 99)
        Me.DtDataWaznosci.Name = "DtDataWaznosci"
        Me.DtDataWaznosci.Size = New System.Drawing.Size(112, 22)
        Me.DtDataWaznosci.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(130, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Data ważności"
        '
        'TxtPowierzchniaRTP
        '
        Me.TxtPowierzchniaRTP.Location = New System.Drawing.Point(15, 156)
        Me.TxtPowierzchniaRTP.MaxLength = 14
        Me.TxtPowierzchniaRTP.Name = "TxtPowierzchniaRTP"
        Me.TxtPowierzchniaRTP.Size = New System.Drawing.Size(82, 22)
        Me.TxtPowierzchniaRTP.TabIndex = 7
        Me.TxtPowierzchniaRTP.Text = "0,00"
        Me.TxtPowierzchniaRTP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Pow. RTP"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWRZEU
        '
        Me.TxtWRZEU.Location = New System.Drawing.Point(497, 194)
        Me.TxtWRZEU.MaxLength = 14
        Me.TxtWRZEU.Name = "TxtWRZEU"
        Me.TxtWRZEU.Size = New System.Drawing.Size(82, 22)
        Me.TxtWRZEU.TabIndex = 9
        Me.TxtWRZEU.Text = "0,00"
        Me.TxtWRZEU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 197)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(376, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Wskaźnik rocznego zapotrzebowania na energię użytkową"
        '
        'TxtWRZEK
        '
        Me.TxtWRZEK.Location = New System.Drawing.Point(497, 238)
        Me.TxtWRZEK.MaxLength = 14
        Me.TxtWRZEK.Name = "TxtWRZEK"
        Me.TxtWRZEK.Size = New System.Drawing.Size(82, 22)
        Me.TxtWRZEK.TabIndex = 11
        Me.TxtWRZEK.Text = "0,00"
        Me.TxtWRZEK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 241)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(373, 17)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Wskaźnik rocznego zapotrzebowania na energię końcową"
        '
        'TxtWRZNEP
        '
        Me.TxtWRZNEP.Location = New System.Drawing.Point(497, 281)
        Me.TxtWRZNEP.MaxLength = 14
        Me.TxtWRZNEP.Name = "TxtWRZNEP"
        Me.TxtWRZNEP.Size = New System.Drawing.Size(82, 22)
        Me.TxtWRZNEP.TabIndex = 13
        Me.TxtWRZNEP.Text = "0,00"
        Me.TxtWRZNEP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 284)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(473, 17)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Wskaźnik rocznego zapotrzebowania na nieodnawialną energię pierwotną"
        '
        'TxtJWECO2
        '
        Me.TxtJWECO2.Location = New System.Drawing.Point(497, 326)
        Me.TxtJWECO2.MaxLength = 14
        Me.TxtJWECO2.Name = "TxtJWECO2"
        Me.TxtJWECO2.Size = New System.Drawing.Size(82, 22)
        Me.TxtJWECO2.TabIndex = 15
        Me.TxtJWECO2.Text = "0,00"
        Me.TxtJWECO2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 329)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(217, 17)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Jednostkowa wielkość emisji CO2"
        '
        'TxtUOZE
        '
        Me.TxtUOZE.Location = New System.Drawing.Point(497, 370)
        Me.TxtUOZE.MaxLength = 14
        Me.TxtUOZE.Name = "TxtUOZE"
        Me.TxtUOZE.Size = New System.Drawing.Size(82, 22)
        Me.TxtUOZE.TabIndex = 17
        Me.TxtUOZE.Text = "0,00"
        Me.TxtUOZE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 373)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(392, 17)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Udział OZE w rocznym zapotrzebowaniu na energię końcową"
        '
        'CboJm
        '
        Me.CboJm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJm.FormattingEnabled = True
        Me.CboJm.Location = New System.Drawing.Point(497, 156)
        Me.CboJm.Name = "CboJm"
        Me.CboJm.Size = New System.Drawing.Size(81, 24)
        Me.CboJm.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(494, 136)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 17)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "J.m."
        '
        'FrmSwiadectwoEnergetyczne
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(596, 456)
        Me.Name = "FrmSwiadectwoEnergetyczne"
        Me.Text = "Świadectwo energetyczne"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DtDataWystawienia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNumerSwiadectwa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DtDataWaznosci As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtPowierzchniaRTP As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CboJm As System.Windows.Forms.ComboBox
    Friend WithEvents TxtUOZE As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtJWECO2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtWRZNEP As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtWRZEK As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtWRZEU As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
