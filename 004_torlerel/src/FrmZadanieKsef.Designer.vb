<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmZadanieKsef
    Inherits torlerel.frmBaseDbItem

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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DtDataRozpoczecia = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DtDataZakonczenia = New System.Windows.Forms.DateTimePicker()
        Me.TxtStatus = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtResultCode = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtAction = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtUserName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtKontekstOdczyt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtResultMessage = New System.Windows.Forms.TextBox()
        Me.TxtLog = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox2)
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(1067, 679)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtResultMessage)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.DtDataDo)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.DtDataOd)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtKontekstOdczyt)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TxtUserName)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtAction)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtResultCode)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtStatus)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.DtDataZakonczenia)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DtDataRozpoczecia)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1067, 157)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtLog)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 157)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1067, 522)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'DtDataRozpoczecia
        '
        Me.DtDataRozpoczecia.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DtDataRozpoczecia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataRozpoczecia.Location = New System.Drawing.Point(12, 54)
        Me.DtDataRozpoczecia.Name = "DtDataRozpoczecia"
        Me.DtDataRozpoczecia.Size = New System.Drawing.Size(167, 22)
        Me.DtDataRozpoczecia.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Data rozpoczęcia"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(185, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Data zakończenia"
        '
        'DtDataZakonczenia
        '
        Me.DtDataZakonczenia.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DtDataZakonczenia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataZakonczenia.Location = New System.Drawing.Point(185, 54)
        Me.DtDataZakonczenia.Name = "DtDataZakonczenia"
        Me.DtDataZakonczenia.Size = New System.Drawing.Size(167, 22)
        Me.DtDataZakonczenia.TabIndex = 2
        '
        'TxtStatus
        '
        Me.TxtStatus.Location = New System.Drawing.Point(358, 54)
        Me.TxtStatus.Name = "TxtStatus"
        Me.TxtStatus.Size = New System.Drawing.Size(41, 22)
        Me.TxtStatus.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(355, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Status"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(402, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Kod"
        '
        'TxtResultCode
        '
        Me.TxtResultCode.Location = New System.Drawing.Point(405, 54)
        Me.TxtResultCode.Name = "TxtResultCode"
        Me.TxtResultCode.Size = New System.Drawing.Size(41, 22)
        Me.TxtResultCode.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(449, 33)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Akcja"
        '
        'TxtAction
        '
        Me.TxtAction.Location = New System.Drawing.Point(452, 54)
        Me.TxtAction.Name = "TxtAction"
        Me.TxtAction.Size = New System.Drawing.Size(41, 22)
        Me.TxtAction.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(496, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Użytkownik"
        '
        'TxtUserName
        '
        Me.TxtUserName.Location = New System.Drawing.Point(499, 54)
        Me.TxtUserName.Name = "TxtUserName"
        Me.TxtUserName.Size = New System.Drawing.Size(100, 22)
        Me.TxtUserName.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(602, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Kontekst odczyt"
        '
        'TxtKontekstOdczyt
        '
        Me.TxtKontekstOdczyt.Location = New System.Drawing.Point(605, 54)
        Me.TxtKontekstOdczyt.Name = "TxtKontekstOdczyt"
        Me.TxtKontekstOdczyt.Size = New System.Drawing.Size(97, 22)
        Me.TxtKontekstOdczyt.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(708, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 16)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Data od"
        '
        'DtDataOd
        '
        Me.DtDataOd.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataOd.Location = New System.Drawing.Point(708, 54)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(167, 22)
        Me.DtDataOd.TabIndex = 14
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(881, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 16)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Data do"
        '
        'DtDataDo
        '
        Me.DtDataDo.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtDataDo.Location = New System.Drawing.Point(881, 54)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(167, 22)
        Me.DtDataDo.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 16)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Komunikat"
        '
        'TxtResultMessage
        '
        Me.TxtResultMessage.Location = New System.Drawing.Point(12, 113)
        Me.TxtResultMessage.Name = "TxtResultMessage"
        Me.TxtResultMessage.Size = New System.Drawing.Size(1036, 22)
        Me.TxtResultMessage.TabIndex = 18
        '
        'TxtLog
        '
        Me.TxtLog.Location = New System.Drawing.Point(12, 21)
        Me.TxtLog.Multiline = True
        Me.TxtLog.Name = "TxtLog"
        Me.TxtLog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtLog.Size = New System.Drawing.Size(1036, 495)
        Me.TxtLog.TabIndex = 19
        '
        'FrmZadanieKsef
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(1067, 716)
        Me.Name = "FrmZadanieKsef"
        Me.Text = "Zadanie ksef"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents DtDataRozpoczecia As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents DtDataZakonczenia As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtStatus As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtResultCode As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtAction As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtUserName As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents DtDataDo As DateTimePicker
    Friend WithEvents Label8 As Label
    Friend WithEvents DtDataOd As DateTimePicker
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtKontekstOdczyt As TextBox
    Friend WithEvents TxtLog As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TxtResultMessage As TextBox
End Class
