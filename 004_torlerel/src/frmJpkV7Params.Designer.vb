<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmJpkV7Params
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
        Me.GBoxNaglowek = New System.Windows.Forms.GroupBox()
        Me.TxtMiesiac = New System.Windows.Forms.TextBox()
        Me.TxtRok = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtKodUrzedu = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDataWytworzenia = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtGeneruj = New System.Windows.Forms.Button()
        Me.RbCelZlozeniaZlozenie = New System.Windows.Forms.RadioButton()
        Me.RbCelZlozeniaKorekta = New System.Windows.Forms.RadioButton()
        Me.ChkDeklaracja = New System.Windows.Forms.CheckBox()
        Me.ChkEwidencja = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CboDeklaracja = New System.Windows.Forms.ComboBox()
        Me.PanelFill.SuspendLayout()
        Me.GBoxNaglowek.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.BtGeneruj)
        Me.PanelFill.Controls.Add(Me.GroupBox2)
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Controls.Add(Me.GBoxNaglowek)
        Me.PanelFill.Size = New System.Drawing.Size(447, 440)
        '
        'GBoxNaglowek
        '
        Me.GBoxNaglowek.Controls.Add(Me.TxtMiesiac)
        Me.GBoxNaglowek.Controls.Add(Me.TxtRok)
        Me.GBoxNaglowek.Controls.Add(Me.Label4)
        Me.GBoxNaglowek.Controls.Add(Me.Label3)
        Me.GBoxNaglowek.Controls.Add(Me.TxtKodUrzedu)
        Me.GBoxNaglowek.Controls.Add(Me.Label2)
        Me.GBoxNaglowek.Controls.Add(Me.TxtDataWytworzenia)
        Me.GBoxNaglowek.Controls.Add(Me.Label1)
        Me.GBoxNaglowek.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBoxNaglowek.Location = New System.Drawing.Point(0, 0)
        Me.GBoxNaglowek.Name = "GBoxNaglowek"
        Me.GBoxNaglowek.Size = New System.Drawing.Size(447, 103)
        Me.GBoxNaglowek.TabIndex = 1
        Me.GBoxNaglowek.TabStop = False
        Me.GBoxNaglowek.Text = "Nagłówek"
        '
        'TxtMiesiac
        '
        Me.TxtMiesiac.Enabled = False
        Me.TxtMiesiac.Location = New System.Drawing.Point(353, 51)
        Me.TxtMiesiac.Name = "TxtMiesiac"
        Me.TxtMiesiac.Size = New System.Drawing.Size(78, 22)
        Me.TxtMiesiac.TabIndex = 8
        '
        'TxtRok
        '
        Me.TxtRok.Enabled = False
        Me.TxtRok.Location = New System.Drawing.Point(269, 51)
        Me.TxtRok.Name = "TxtRok"
        Me.TxtRok.Size = New System.Drawing.Size(78, 22)
        Me.TxtRok.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(350, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Miesiąc"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(266, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Rok"
        '
        'TxtKodUrzedu
        '
        Me.TxtKodUrzedu.Enabled = False
        Me.TxtKodUrzedu.Location = New System.Drawing.Point(12, 51)
        Me.TxtKodUrzedu.Name = "TxtKodUrzedu"
        Me.TxtKodUrzedu.Size = New System.Drawing.Size(78, 22)
        Me.TxtKodUrzedu.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Kod urzędu"
        '
        'TxtDataWytworzenia
        '
        Me.TxtDataWytworzenia.Enabled = False
        Me.TxtDataWytworzenia.Location = New System.Drawing.Point(96, 51)
        Me.TxtDataWytworzenia.Name = "TxtDataWytworzenia"
        Me.TxtDataWytworzenia.Size = New System.Drawing.Size(167, 22)
        Me.TxtDataWytworzenia.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(93, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data wytworzenia"
        '
        'BtGeneruj
        '
        Me.BtGeneruj.Location = New System.Drawing.Point(12, 389)
        Me.BtGeneruj.Name = "BtGeneruj"
        Me.BtGeneruj.Size = New System.Drawing.Size(137, 32)
        Me.BtGeneruj.TabIndex = 24
        Me.BtGeneruj.Text = "Generuj i zapisz"
        Me.BtGeneruj.UseVisualStyleBackColor = True
        '
        'RbCelZlozeniaZlozenie
        '
        Me.RbCelZlozeniaZlozenie.AutoSize = True
        Me.RbCelZlozeniaZlozenie.Location = New System.Drawing.Point(12, 32)
        Me.RbCelZlozeniaZlozenie.Name = "RbCelZlozeniaZlozenie"
        Me.RbCelZlozeniaZlozenie.Size = New System.Drawing.Size(278, 21)
        Me.RbCelZlozeniaZlozenie.TabIndex = 9
        Me.RbCelZlozeniaZlozenie.TabStop = True
        Me.RbCelZlozeniaZlozenie.Text = "Złożenie po raz pierwszy za dany okres"
        Me.RbCelZlozeniaZlozenie.UseVisualStyleBackColor = True
        '
        'RbCelZlozeniaKorekta
        '
        Me.RbCelZlozeniaKorekta.AutoSize = True
        Me.RbCelZlozeniaKorekta.Location = New System.Drawing.Point(12, 74)
        Me.RbCelZlozeniaKorekta.Name = "RbCelZlozeniaKorekta"
        Me.RbCelZlozeniaKorekta.Size = New System.Drawing.Size(171, 21)
        Me.RbCelZlozeniaKorekta.TabIndex = 10
        Me.RbCelZlozeniaKorekta.TabStop = True
        Me.RbCelZlozeniaKorekta.Text = "Korekta za dany okres"
        Me.RbCelZlozeniaKorekta.UseVisualStyleBackColor = True
        '
        'ChkDeklaracja
        '
        Me.ChkDeklaracja.AutoSize = True
        Me.ChkDeklaracja.Location = New System.Drawing.Point(12, 34)
        Me.ChkDeklaracja.Name = "ChkDeklaracja"
        Me.ChkDeklaracja.Size = New System.Drawing.Size(141, 21)
        Me.ChkDeklaracja.TabIndex = 25
        Me.ChkDeklaracja.Text = "Deklaracja VAT-7"
        Me.ChkDeklaracja.UseVisualStyleBackColor = True
        '
        'ChkEwidencja
        '
        Me.ChkEwidencja.AutoSize = True
        Me.ChkEwidencja.Location = New System.Drawing.Point(12, 116)
        Me.ChkEwidencja.Name = "ChkEwidencja"
        Me.ChkEwidencja.Size = New System.Drawing.Size(93, 21)
        Me.ChkEwidencja.TabIndex = 26
        Me.ChkEwidencja.Text = "Ewidencja"
        Me.ChkEwidencja.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbCelZlozeniaKorekta)
        Me.GroupBox1.Controls.Add(Me.RbCelZlozeniaZlozenie)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 103)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(447, 117)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Cel złożenia"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CboDeklaracja)
        Me.GroupBox2.Controls.Add(Me.ChkEwidencja)
        Me.GroupBox2.Controls.Add(Me.ChkDeklaracja)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 220)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(447, 153)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Zawartość pliku"
        '
        'CboDeklaracja
        '
        Me.CboDeklaracja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboDeklaracja.FormattingEnabled = True
        Me.CboDeklaracja.Location = New System.Drawing.Point(33, 61)
        Me.CboDeklaracja.Name = "CboDeklaracja"
        Me.CboDeklaracja.Size = New System.Drawing.Size(398, 24)
        Me.CboDeklaracja.TabIndex = 27
        '
        'frmJpkV7Params
        '
        Me.Buttons = "CLOSE"
        Me.ClientSize = New System.Drawing.Size(447, 477)
        Me.Name = "frmJpkV7Params"
        Me.Text = "JPK VAT V7"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxNaglowek.ResumeLayout(False)
        Me.GBoxNaglowek.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBoxNaglowek As GroupBox
    Friend WithEvents BtGeneruj As Button
    Friend WithEvents TxtDataWytworzenia As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtKodUrzedu As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents RbCelZlozeniaKorekta As RadioButton
    Friend WithEvents RbCelZlozeniaZlozenie As RadioButton
    Friend WithEvents ChkEwidencja As CheckBox
    Friend WithEvents ChkDeklaracja As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TxtMiesiac As TextBox
    Friend WithEvents TxtRok As TextBox
    Friend WithEvents CboDeklaracja As ComboBox
End Class
