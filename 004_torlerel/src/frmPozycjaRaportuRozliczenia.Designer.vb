<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPozycjaRaportuRozliczenia
    Inherits torlerel.frmBaseItem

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
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.ChkWrBezwzgledna = New System.Windows.Forms.CheckBox()
        Me.LblOpisKwotyDodatniej = New System.Windows.Forms.Label()
        Me.TxtOpisKwotyDodatniej = New System.Windows.Forms.TextBox()
        Me.LblOpisKwotyUjemnej = New System.Windows.Forms.Label()
        Me.TxtOpisKwotyUjemnej = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblTypOkresu = New System.Windows.Forms.Label()
        Me.CboTypOkresu = New System.Windows.Forms.ComboBox()
        Me.LblTypKwoty = New System.Windows.Forms.Label()
        Me.CboTypKwoty = New System.Windows.Forms.ComboBox()
        Me.LblKonto = New System.Windows.Forms.Label()
        Me.CboKonto = New System.Windows.Forms.ComboBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(537, 368)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.LblSort)
        Me.GBox01.Controls.Add(Me.TxtSort)
        Me.GBox01.Controls.Add(Me.ChkWrBezwzgledna)
        Me.GBox01.Controls.Add(Me.LblOpisKwotyDodatniej)
        Me.GBox01.Controls.Add(Me.TxtOpisKwotyDodatniej)
        Me.GBox01.Controls.Add(Me.LblOpisKwotyUjemnej)
        Me.GBox01.Controls.Add(Me.TxtOpisKwotyUjemnej)
        Me.GBox01.Controls.Add(Me.LblNazwa)
        Me.GBox01.Controls.Add(Me.TxtNazwa)
        Me.GBox01.Controls.Add(Me.LblTypOkresu)
        Me.GBox01.Controls.Add(Me.CboTypOkresu)
        Me.GBox01.Controls.Add(Me.LblTypKwoty)
        Me.GBox01.Controls.Add(Me.CboTypKwoty)
        Me.GBox01.Controls.Add(Me.LblKonto)
        Me.GBox01.Controls.Add(Me.CboKonto)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(537, 368)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'ChkWrBezwzgledna
        '
        Me.ChkWrBezwzgledna.AutoSize = True
        Me.ChkWrBezwzgledna.Location = New System.Drawing.Point(25, 293)
        Me.ChkWrBezwzgledna.Name = "ChkWrBezwzgledna"
        Me.ChkWrBezwzgledna.Size = New System.Drawing.Size(284, 21)
        Me.ChkWrBezwzgledna.TabIndex = 7
        Me.ChkWrBezwzgledna.Text = "Na wydruku pokaż wartość bezwzględną"
        Me.ChkWrBezwzgledna.UseVisualStyleBackColor = True
        '
        'LblOpisKwotyDodatniej
        '
        Me.LblOpisKwotyDodatniej.AutoSize = True
        Me.LblOpisKwotyDodatniej.Location = New System.Drawing.Point(273, 224)
        Me.LblOpisKwotyDodatniej.Name = "LblOpisKwotyDodatniej"
        Me.LblOpisKwotyDodatniej.Size = New System.Drawing.Size(123, 17)
        Me.LblOpisKwotyDodatniej.TabIndex = 11
        Me.LblOpisKwotyDodatniej.Text = "Opis dla kwoty > 0"
        '
        'TxtOpisKwotyDodatniej
        '
        Me.TxtOpisKwotyDodatniej.Location = New System.Drawing.Point(276, 244)
        Me.TxtOpisKwotyDodatniej.MaxLength = 50
        Me.TxtOpisKwotyDodatniej.Name = "TxtOpisKwotyDodatniej"
        Me.TxtOpisKwotyDodatniej.Size = New System.Drawing.Size(232, 22)
        Me.TxtOpisKwotyDodatniej.TabIndex = 6
        '
        'LblOpisKwotyUjemnej
        '
        Me.LblOpisKwotyUjemnej.AutoSize = True
        Me.LblOpisKwotyUjemnej.Location = New System.Drawing.Point(22, 224)
        Me.LblOpisKwotyUjemnej.Name = "LblOpisKwotyUjemnej"
        Me.LblOpisKwotyUjemnej.Size = New System.Drawing.Size(123, 17)
        Me.LblOpisKwotyUjemnej.TabIndex = 9
        Me.LblOpisKwotyUjemnej.Text = "Opis dla kwoty < 0"
        '
        'TxtOpisKwotyUjemnej
        '
        Me.TxtOpisKwotyUjemnej.Location = New System.Drawing.Point(25, 244)
        Me.TxtOpisKwotyUjemnej.MaxLength = 50
        Me.TxtOpisKwotyUjemnej.Name = "TxtOpisKwotyUjemnej"
        Me.TxtOpisKwotyUjemnej.Size = New System.Drawing.Size(232, 22)
        Me.TxtOpisKwotyUjemnej.TabIndex = 5
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(22, 37)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(137, 17)
        Me.LblNazwa.TabIndex = 7
        Me.LblNazwa.Text = "Nazwa (opis pozycji)"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(25, 57)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(395, 22)
        Me.TxtNazwa.TabIndex = 0
        '
        'LblTypOkresu
        '
        Me.LblTypOkresu.AutoSize = True
        Me.LblTypOkresu.Location = New System.Drawing.Point(273, 160)
        Me.LblTypOkresu.Name = "LblTypOkresu"
        Me.LblTypOkresu.Size = New System.Drawing.Size(107, 17)
        Me.LblTypOkresu.TabIndex = 5
        Me.LblTypOkresu.Text = "Okres księgowy"
        '
        'CboTypOkresu
        '
        Me.CboTypOkresu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypOkresu.FormattingEnabled = True
        Me.CboTypOkresu.Location = New System.Drawing.Point(276, 180)
        Me.CboTypOkresu.Name = "CboTypOkresu"
        Me.CboTypOkresu.Size = New System.Drawing.Size(232, 24)
        Me.CboTypOkresu.TabIndex = 4
        '
        'LblTypKwoty
        '
        Me.LblTypKwoty.AutoSize = True
        Me.LblTypKwoty.Location = New System.Drawing.Point(22, 160)
        Me.LblTypKwoty.Name = "LblTypKwoty"
        Me.LblTypKwoty.Size = New System.Drawing.Size(158, 17)
        Me.LblTypKwoty.TabIndex = 3
        Me.LblTypKwoty.Text = "Rodzaj wyliczanej kwoty"
        '
        'CboTypKwoty
        '
        Me.CboTypKwoty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTypKwoty.FormattingEnabled = True
        Me.CboTypKwoty.Location = New System.Drawing.Point(25, 180)
        Me.CboTypKwoty.Name = "CboTypKwoty"
        Me.CboTypKwoty.Size = New System.Drawing.Size(232, 24)
        Me.CboTypKwoty.TabIndex = 3
        '
        'LblKonto
        '
        Me.LblKonto.AutoSize = True
        Me.LblKonto.Location = New System.Drawing.Point(22, 99)
        Me.LblKonto.Name = "LblKonto"
        Me.LblKonto.Size = New System.Drawing.Size(107, 17)
        Me.LblKonto.TabIndex = 1
        Me.LblKonto.Text = "Konto księgowe"
        '
        'CboKonto
        '
        Me.CboKonto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboKonto.FormattingEnabled = True
        Me.CboKonto.Location = New System.Drawing.Point(25, 119)
        Me.CboKonto.Name = "CboKonto"
        Me.CboKonto.Size = New System.Drawing.Size(483, 24)
        Me.CboKonto.TabIndex = 2
        '
        'LblSort
        '
        Me.LblSort.AutoSize = True
        Me.LblSort.Location = New System.Drawing.Point(438, 37)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(69, 17)
        Me.LblSort.TabIndex = 14
        Me.LblSort.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(441, 57)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(67, 22)
        Me.TxtSort.TabIndex = 1
        Me.TxtSort.Text = "0"
        Me.TxtSort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmPozycjaRaportuRozliczenia
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(537, 405)
        Me.Name = "frmPozycjaRaportuRozliczenia"
        Me.Text = "Pozycja raportu"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As GroupBox
    Friend WithEvents LblNazwa As Label
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents LblTypOkresu As Label
    Friend WithEvents CboTypOkresu As ComboBox
    Friend WithEvents LblTypKwoty As Label
    Friend WithEvents CboTypKwoty As ComboBox
    Friend WithEvents LblKonto As Label
    Friend WithEvents CboKonto As ComboBox
    Friend WithEvents ChkWrBezwzgledna As CheckBox
    Friend WithEvents LblOpisKwotyDodatniej As Label
    Friend WithEvents TxtOpisKwotyDodatniej As TextBox
    Friend WithEvents LblOpisKwotyUjemnej As Label
    Friend WithEvents TxtOpisKwotyUjemnej As TextBox
    Friend WithEvents LblSort As Label
    Friend WithEvents TxtSort As TextBox
End Class
