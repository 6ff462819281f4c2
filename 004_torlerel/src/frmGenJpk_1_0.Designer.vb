<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGenJpk_1_0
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.BtGeneruj = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DtDataDo = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DtDataOd = New System.Windows.Forms.DateTimePicker()
        Me.CboWaluta = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CboCelZlozenia = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CboRachunekMagazyn = New System.Windows.Forms.ComboBox()
        Me.LblRachunekMagazyn = New System.Windows.Forms.Label()
        Me.CboTypJpk = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblInfo)
        Me.GroupBox1.Controls.Add(Me.BtGeneruj)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.DtDataDo)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.DtDataOd)
        Me.GroupBox1.Controls.Add(Me.CboWaluta)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CboCelZlozenia)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CboRachunekMagazyn)
        Me.GroupBox1.Controls.Add(Me.LblRachunekMagazyn)
        Me.GroupBox1.Controls.Add(Me.CboTypJpk)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(537, 344)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.Location = New System.Drawing.Point(12, 289)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(509, 43)
        Me.LblInfo.TabIndex = 25
        '
        'BtGeneruj
        '
        Me.BtGeneruj.Location = New System.Drawing.Point(13, 244)
        Me.BtGeneruj.Name = "BtGeneruj"
        Me.BtGeneruj.Size = New System.Drawing.Size(137, 32)
        Me.BtGeneruj.TabIndex = 24
        Me.BtGeneruj.Text = "Generuj i zapisz"
        Me.BtGeneruj.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(409, 154)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 17)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Do dnia"
        '
        'DtDataDo
        '
        Me.DtDataDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataDo.Location = New System.Drawing.Point(412, 174)
        Me.DtDataDo.Name = "DtDataDo"
        Me.DtDataDo.Size = New System.Drawing.Size(109, 22)
        Me.DtDataDo.TabIndex = 22
        Me.DtDataDo.Value = New Date(2018, 8, 5, 0, 0, 0, 0)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(294, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 17)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Od dnia"
        '
        'DtDataOd
        '
        Me.DtDataOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtDataOd.Location = New System.Drawing.Point(297, 174)
        Me.DtDataOd.Name = "DtDataOd"
        Me.DtDataOd.Size = New System.Drawing.Size(109, 22)
        Me.DtDataOd.TabIndex = 20
        Me.DtDataOd.Value = New Date(2018, 8, 5, 0, 0, 0, 0)
        '
        'CboWaluta
        '
        Me.CboWaluta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboWaluta.Enabled = False
        Me.CboWaluta.FormattingEnabled = True
        Me.CboWaluta.Items.AddRange(New Object() {"PLN"})
        Me.CboWaluta.Location = New System.Drawing.Point(156, 174)
        Me.CboWaluta.Name = "CboWaluta"
        Me.CboWaluta.Size = New System.Drawing.Size(135, 24)
        Me.CboWaluta.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(156, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 17)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Waluta"
        '
        'CboCelZlozenia
        '
        Me.CboCelZlozenia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboCelZlozenia.FormattingEnabled = True
        Me.CboCelZlozenia.Location = New System.Drawing.Point(15, 174)
        Me.CboCelZlozenia.Name = "CboCelZlozenia"
        Me.CboCelZlozenia.Size = New System.Drawing.Size(135, 24)
        Me.CboCelZlozenia.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 154)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 17)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Cel złożenia"
        '
        'CboRachunekMagazyn
        '
        Me.CboRachunekMagazyn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboRachunekMagazyn.FormattingEnabled = True
        Me.CboRachunekMagazyn.Location = New System.Drawing.Point(15, 106)
        Me.CboRachunekMagazyn.Name = "CboRachunekMagazyn"
        Me.CboRachunekMagazyn.Size = New System.Drawing.Size(506, 24)
        Me.CboRachunekMagazyn.TabIndex = 15
        '
        'LblRachunekMagazyn
        '
        Me.LblRachunekMagazyn.AutoSize = True
        Me.LblRachunekMagazyn.Location = New System.Drawing.Point(15, 86)
        Me.LblRachunekMagazyn.Name = "LblRachunekMagazyn"
        Me.LblRachunekMagazyn.Size = New System.Drawing.Size(131, 17)
        Me.LblRachunekMagazyn.TabIndex = 14
        Me.LblRachunekMagazyn.Text = "Rachunek bankowy"
        '
        'CboTypJpk
        '
        Me.CboTypJpk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypJpk.FormattingEnabled = True
        Me.CboTypJpk.Location = New System.Drawing.Point(15, 41)
        Me.CboTypJpk.Name = "CboTypJpk"
        Me.CboTypJpk.Size = New System.Drawing.Size(506, 24)
        Me.CboTypJpk.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Typ JPK"
        '
        'frmGenJpk_1_0
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(537, 381)
        Me.Name = "frmGenJpk_1_0"
        Me.Text = "Generowanie pliku JPK"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents BtGeneruj As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents DtDataDo As DateTimePicker
    Friend WithEvents Label5 As Label
    Friend WithEvents DtDataOd As DateTimePicker
    Friend WithEvents CboWaluta As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CboCelZlozenia As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CboRachunekMagazyn As ComboBox
    Friend WithEvents LblRachunekMagazyn As Label
    Friend WithEvents CboTypJpk As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents LblInfo As Label
End Class
