<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSekcjaSprFinPoza
    Inherits frmBaseDbItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy za pomocą edytora kodu modyfikować tej procedury.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSekcjaSprFinPoza))
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.LblTekstWynikDod = New System.Windows.Forms.Label()
        Me.ChkSuma = New System.Windows.Forms.CheckBox()
        Me.TxtTekstWynikDod = New System.Windows.Forms.TextBox()
        Me.LblTekstWynikUj = New System.Windows.Forms.Label()
        Me.TxtTekstWynikUj = New System.Windows.Forms.TextBox()
        Me.LblSort = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(604, 229)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.LblTekstWynikDod)
        Me.GBox01.Controls.Add(Me.ChkSuma)
        Me.GBox01.Controls.Add(Me.TxtTekstWynikDod)
        Me.GBox01.Controls.Add(Me.LblTekstWynikUj)
        Me.GBox01.Controls.Add(Me.TxtTekstWynikUj)
        Me.GBox01.Controls.Add(Me.LblSort)
        Me.GBox01.Controls.Add(Me.TxtSort)
        Me.GBox01.Controls.Add(Me.LblNazwa)
        Me.GBox01.Controls.Add(Me.TxtNazwa)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(604, 229)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'LblTekstWynikDod
        '
        Me.LblTekstWynikDod.AutoSize = True
        Me.LblTekstWynikDod.Location = New System.Drawing.Point(308, 138)
        Me.LblTekstWynikDod.Name = "LblTekstWynikDod"
        Me.LblTekstWynikDod.Size = New System.Drawing.Size(228, 17)
        Me.LblTekstWynikDod.TabIndex = 9
        Me.LblTekstWynikDod.Text = "Opis dla wyniku podsumowania > 0"
        '
        'ChkSuma
        '
        Me.ChkSuma.AutoSize = True
        Me.ChkSuma.Location = New System.Drawing.Point(12, 92)
        Me.ChkSuma.Name = "ChkSuma"
        Me.ChkSuma.Size = New System.Drawing.Size(125, 21)
        Me.ChkSuma.TabIndex = 2
        Me.ChkSuma.Text = "Podsumowanie"
        Me.ChkSuma.UseVisualStyleBackColor = True
        '
        'TxtTekstWynikDod
        '
        Me.TxtTekstWynikDod.Location = New System.Drawing.Point(311, 158)
        Me.TxtTekstWynikDod.Name = "TxtTekstWynikDod"
        Me.TxtTekstWynikDod.Size = New System.Drawing.Size(281, 22)
        Me.TxtTekstWynikDod.TabIndex = 4
        '
        'LblTekstWynikUj
        '
        Me.LblTekstWynikUj.AutoSize = True
        Me.LblTekstWynikUj.Location = New System.Drawing.Point(9, 138)
        Me.LblTekstWynikUj.Name = "LblTekstWynikUj"
        Me.LblTekstWynikUj.Size = New System.Drawing.Size(228, 17)
        Me.LblTekstWynikUj.TabIndex = 5
        Me.LblTekstWynikUj.Text = "Opis dla wyniku podsumowania < 0"
        '
        'TxtTekstWynikUj
        '
        Me.TxtTekstWynikUj.Location = New System.Drawing.Point(12, 158)
        Me.TxtTekstWynikUj.Name = "TxtTekstWynikUj"
        Me.TxtTekstWynikUj.Size = New System.Drawing.Size(281, 22)
        Me.TxtTekstWynikUj.TabIndex = 3
        '
        'LblSort
        '
        Me.LblSort.AutoSize = True
        Me.LblSort.Location = New System.Drawing.Point(509, 19)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(69, 17)
        Me.LblSort.TabIndex = 3
        Me.LblSort.Text = "Kolejność"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(508, 39)
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(84, 22)
        Me.TxtSort.TabIndex = 1
        '
        'LblNazwa
        '
        Me.LblNazwa.AutoSize = True
        Me.LblNazwa.Location = New System.Drawing.Point(9, 19)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(39, 17)
        Me.LblNazwa.TabIndex = 1
        Me.LblNazwa.Text = "Tytuł"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 39)
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(480, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'frmSekcjaSprFinPoza
        '
        Me.ClientSize = New System.Drawing.Size(604, 266)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSekcjaSprFinPoza"
        Me.Text = "Sekcja sprawozdania finansowego"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkSuma As System.Windows.Forms.CheckBox
    Friend WithEvents TxtTekstWynikDod As System.Windows.Forms.TextBox
    Friend WithEvents LblTekstWynikUj As System.Windows.Forms.Label
    Friend WithEvents TxtTekstWynikUj As System.Windows.Forms.TextBox
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents LblTekstWynikDod As System.Windows.Forms.Label
End Class
