<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPozycjaDokumentuVatInne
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
        Me.CboStawkaVat = New System.Windows.Forms.ComboBox()
        Me.LblWrVatDoOdliczenia = New System.Windows.Forms.Label()
        Me.TxtWrVat = New System.Windows.Forms.TextBox()
        Me.LblOkres = New System.Windows.Forms.Label()
        Me.CboOkres = New System.Windows.Forms.ComboBox()
        Me.LblRejestr = New System.Windows.Forms.Label()
        Me.CboTypVat = New System.Windows.Forms.ComboBox()
        Me.DtDataTpDz = New System.Windows.Forms.DateTimePicker()
        Me.LblData = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(505, 187)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.LblData)
        Me.GBox.Controls.Add(Me.DtDataTpDz)
        Me.GBox.Controls.Add(Me.CboStawkaVat)
        Me.GBox.Controls.Add(Me.LblWrVatDoOdliczenia)
        Me.GBox.Controls.Add(Me.TxtWrVat)
        Me.GBox.Controls.Add(Me.LblOkres)
        Me.GBox.Controls.Add(Me.CboOkres)
        Me.GBox.Controls.Add(Me.LblRejestr)
        Me.GBox.Controls.Add(Me.CboTypVat)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(505, 187)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'CboStawkaVat
        '
        Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStawkaVat.Location = New System.Drawing.Point(19, 112)
        Me.CboStawkaVat.Name = "CboStawkaVat"
        Me.CboStawkaVat.Size = New System.Drawing.Size(101, 24)
        Me.CboStawkaVat.TabIndex = 39
        Me.CboStawkaVat.Visible = False
        '
        'LblWrVatDoOdliczenia
        '
        Me.LblWrVatDoOdliczenia.AutoSize = True
        Me.LblWrVatDoOdliczenia.Location = New System.Drawing.Point(134, 93)
        Me.LblWrVatDoOdliczenia.Name = "LblWrVatDoOdliczenia"
        Me.LblWrVatDoOdliczenia.Size = New System.Drawing.Size(60, 17)
        Me.LblWrVatDoOdliczenia.TabIndex = 38
        Me.LblWrVatDoOdliczenia.Text = "Wartość"
        Me.LblWrVatDoOdliczenia.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWrVat
        '
        Me.TxtWrVat.Location = New System.Drawing.Point(134, 114)
        Me.TxtWrVat.MaxLength = 15
        Me.TxtWrVat.Name = "TxtWrVat"
        Me.TxtWrVat.Size = New System.Drawing.Size(112, 22)
        Me.TxtWrVat.TabIndex = 7
        Me.TxtWrVat.Tag = ""
        Me.TxtWrVat.Text = "0,00"
        Me.TxtWrVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblOkres
        '
        Me.LblOkres.AutoSize = True
        Me.LblOkres.Location = New System.Drawing.Point(21, 25)
        Me.LblOkres.Name = "LblOkres"
        Me.LblOkres.Size = New System.Drawing.Size(46, 17)
        Me.LblOkres.TabIndex = 36
        Me.LblOkres.Text = "Okres"
        '
        'CboOkres
        '
        Me.CboOkres.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboOkres.Location = New System.Drawing.Point(19, 46)
        Me.CboOkres.Name = "CboOkres"
        Me.CboOkres.Size = New System.Drawing.Size(101, 24)
        Me.CboOkres.TabIndex = 8
        '
        'LblRejestr
        '
        Me.LblRejestr.AutoSize = True
        Me.LblRejestr.Location = New System.Drawing.Point(136, 25)
        Me.LblRejestr.Name = "LblRejestr"
        Me.LblRejestr.Size = New System.Drawing.Size(52, 17)
        Me.LblRejestr.TabIndex = 25
        Me.LblRejestr.Text = "Rodzaj"
        Me.LblRejestr.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CboTypVat
        '
        Me.CboTypVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypVat.Location = New System.Drawing.Point(134, 46)
        Me.CboTypVat.Name = "CboTypVat"
        Me.CboTypVat.Size = New System.Drawing.Size(352, 24)
        Me.CboTypVat.TabIndex = 0
        Me.CboTypVat.Tag = "DEFAULT"
        '
        'DtDataTpDz
        '
        Me.DtDataTpDz.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataTpDz.Location = New System.Drawing.Point(382, 114)
        Me.DtDataTpDz.Name = "DtDataTpDz"
        Me.DtDataTpDz.Size = New System.Drawing.Size(104, 22)
        Me.DtDataTpDz.TabIndex = 40
        '
        'LblData
        '
        Me.LblData.AutoSize = True
        Me.LblData.Location = New System.Drawing.Point(379, 93)
        Me.LblData.Name = "LblData"
        Me.LblData.Size = New System.Drawing.Size(38, 17)
        Me.LblData.TabIndex = 41
        Me.LblData.Text = "Data"
        '
        'frmPozycjaDokumentuVatInne
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(505, 224)
        Me.Name = "frmPozycjaDokumentuVatInne"
        Me.Text = "Pozycja dok. vat - inne"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblWrVatDoOdliczenia As System.Windows.Forms.Label
    Friend WithEvents TxtWrVat As System.Windows.Forms.TextBox
    Friend WithEvents LblOkres As System.Windows.Forms.Label
    Friend WithEvents CboOkres As System.Windows.Forms.ComboBox
    Friend WithEvents LblRejestr As System.Windows.Forms.Label
    Friend WithEvents CboTypVat As System.Windows.Forms.ComboBox
    Friend WithEvents CboStawkaVat As System.Windows.Forms.ComboBox
    Friend WithEvents LblData As System.Windows.Forms.Label
    Friend WithEvents DtDataTpDz As System.Windows.Forms.DateTimePicker
End Class
