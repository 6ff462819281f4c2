<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPozycjaDokumentuRozliczenia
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
        Me.TxtWrBrutto = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtWrVat = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtWrNetto = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtCena = New System.Windows.Forms.TextBox
        Me.LblCena = New System.Windows.Forms.Label
        Me.TxtIlosc = New System.Windows.Forms.TextBox
        Me.CboStawkaVat = New System.Windows.Forms.ComboBox
        Me.LblStawkaVat = New System.Windows.Forms.Label
        Me.CboJm = New System.Windows.Forms.ComboBox
        Me.LblIlosc = New System.Windows.Forms.Label
        Me.LblJm = New System.Windows.Forms.Label
        Me.ChkLiczAuto = New System.Windows.Forms.CheckBox
        Me.TxtNazwaSkladnika = New System.Windows.Forms.Label
        Me.LblNazwaSkladnika = New System.Windows.Forms.Label
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(403, 346)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.TxtWrBrutto)
        Me.GBox01.Controls.Add(Me.Label3)
        Me.GBox01.Controls.Add(Me.TxtWrVat)
        Me.GBox01.Controls.Add(Me.Label2)
        Me.GBox01.Controls.Add(Me.TxtWrNetto)
        Me.GBox01.Controls.Add(Me.Label1)
        Me.GBox01.Controls.Add(Me.TxtCena)
        Me.GBox01.Controls.Add(Me.LblCena)
        Me.GBox01.Controls.Add(Me.TxtIlosc)
        Me.GBox01.Controls.Add(Me.CboStawkaVat)
        Me.GBox01.Controls.Add(Me.LblStawkaVat)
        Me.GBox01.Controls.Add(Me.CboJm)
        Me.GBox01.Controls.Add(Me.LblIlosc)
        Me.GBox01.Controls.Add(Me.LblJm)
        Me.GBox01.Controls.Add(Me.ChkLiczAuto)
        Me.GBox01.Controls.Add(Me.TxtNazwaSkladnika)
        Me.GBox01.Controls.Add(Me.LblNazwaSkladnika)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(403, 346)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        '
        'TxtWrBrutto
        '
        Me.TxtWrBrutto.Location = New System.Drawing.Point(248, 265)
        Me.TxtWrBrutto.MaxLength = 12
        Me.TxtWrBrutto.Name = "TxtWrBrutto"
        Me.TxtWrBrutto.Size = New System.Drawing.Size(135, 22)
        Me.TxtWrBrutto.TabIndex = 55
        Me.TxtWrBrutto.Tag = ""
        Me.TxtWrBrutto.Text = "0,00"
        Me.TxtWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(248, 246)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 18)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Wartość brutto"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWrVat
        '
        Me.TxtWrVat.Location = New System.Drawing.Point(136, 265)
        Me.TxtWrVat.MaxLength = 12
        Me.TxtWrVat.Name = "TxtWrVat"
        Me.TxtWrVat.Size = New System.Drawing.Size(106, 22)
        Me.TxtWrVat.TabIndex = 53
        Me.TxtWrVat.Tag = ""
        Me.TxtWrVat.Text = "0,00"
        Me.TxtWrVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(136, 246)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 18)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "Wartość vat"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtWrNetto
        '
        Me.TxtWrNetto.Location = New System.Drawing.Point(12, 265)
        Me.TxtWrNetto.MaxLength = 12
        Me.TxtWrNetto.Name = "TxtWrNetto"
        Me.TxtWrNetto.Size = New System.Drawing.Size(115, 22)
        Me.TxtWrNetto.TabIndex = 51
        Me.TxtWrNetto.Tag = ""
        Me.TxtWrNetto.Text = "0,00"
        Me.TxtWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 246)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 18)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Wartość netto"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtCena
        '
        Me.TxtCena.Location = New System.Drawing.Point(136, 203)
        Me.TxtCena.MaxLength = 12
        Me.TxtCena.Name = "TxtCena"
        Me.TxtCena.Size = New System.Drawing.Size(106, 22)
        Me.TxtCena.TabIndex = 3
        Me.TxtCena.Tag = ""
        Me.TxtCena.Text = "0,00"
        Me.TxtCena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblCena
        '
        Me.LblCena.Location = New System.Drawing.Point(136, 184)
        Me.LblCena.Name = "LblCena"
        Me.LblCena.Size = New System.Drawing.Size(106, 19)
        Me.LblCena.TabIndex = 49
        Me.LblCena.Text = "Cena"
        Me.LblCena.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtIlosc
        '
        Me.TxtIlosc.Location = New System.Drawing.Point(12, 203)
        Me.TxtIlosc.MaxLength = 12
        Me.TxtIlosc.Name = "TxtIlosc"
        Me.TxtIlosc.Size = New System.Drawing.Size(115, 22)
        Me.TxtIlosc.TabIndex = 2
        Me.TxtIlosc.Tag = "DEFAULT"
        Me.TxtIlosc.Text = "0,00"
        Me.TxtIlosc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboStawkaVat
        '
        Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStawkaVat.Location = New System.Drawing.Point(136, 135)
        Me.CboStawkaVat.Name = "CboStawkaVat"
        Me.CboStawkaVat.Size = New System.Drawing.Size(106, 24)
        Me.CboStawkaVat.TabIndex = 44
        '
        'LblStawkaVat
        '
        Me.LblStawkaVat.Location = New System.Drawing.Point(136, 116)
        Me.LblStawkaVat.Name = "LblStawkaVat"
        Me.LblStawkaVat.Size = New System.Drawing.Size(106, 19)
        Me.LblStawkaVat.TabIndex = 48
        Me.LblStawkaVat.Text = "Stawka vat"
        '
        'CboJm
        '
        Me.CboJm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboJm.Location = New System.Drawing.Point(12, 135)
        Me.CboJm.Name = "CboJm"
        Me.CboJm.Size = New System.Drawing.Size(115, 24)
        Me.CboJm.TabIndex = 43
        Me.CboJm.Tag = ""
        '
        'LblIlosc
        '
        Me.LblIlosc.Location = New System.Drawing.Point(12, 184)
        Me.LblIlosc.Name = "LblIlosc"
        Me.LblIlosc.Size = New System.Drawing.Size(115, 19)
        Me.LblIlosc.TabIndex = 50
        Me.LblIlosc.Text = "Ilość"
        Me.LblIlosc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LblJm
        '
        Me.LblJm.Location = New System.Drawing.Point(12, 116)
        Me.LblJm.Name = "LblJm"
        Me.LblJm.Size = New System.Drawing.Size(98, 19)
        Me.LblJm.TabIndex = 47
        Me.LblJm.Text = "J.m."
        '
        'ChkLiczAuto
        '
        Me.ChkLiczAuto.AutoSize = True
        Me.ChkLiczAuto.Location = New System.Drawing.Point(12, 81)
        Me.ChkLiczAuto.Name = "ChkLiczAuto"
        Me.ChkLiczAuto.Size = New System.Drawing.Size(176, 21)
        Me.ChkLiczAuto.TabIndex = 1
        Me.ChkLiczAuto.Text = "Wyliczaj automatycznie"
        Me.ChkLiczAuto.UseVisualStyleBackColor = True
        '
        'TxtNazwaSkladnika
        '
        Me.TxtNazwaSkladnika.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNazwaSkladnika.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNazwaSkladnika.Location = New System.Drawing.Point(12, 42)
        Me.TxtNazwaSkladnika.Name = "TxtNazwaSkladnika"
        Me.TxtNazwaSkladnika.Size = New System.Drawing.Size(371, 23)
        Me.TxtNazwaSkladnika.TabIndex = 0
        Me.TxtNazwaSkladnika.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblNazwaSkladnika
        '
        Me.LblNazwaSkladnika.Location = New System.Drawing.Point(12, 23)
        Me.LblNazwaSkladnika.Name = "LblNazwaSkladnika"
        Me.LblNazwaSkladnika.Size = New System.Drawing.Size(174, 19)
        Me.LblNazwaSkladnika.TabIndex = 22
        Me.LblNazwaSkladnika.Text = "Składnik"
        '
        'frmPozycjaDokumentuRozliczenia
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(403, 383)
        Me.Name = "frmPozycjaDokumentuRozliczenia"
        Me.Text = "Pozycja rozliczenia"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNazwaSkladnika As System.Windows.Forms.Label
    Friend WithEvents LblNazwaSkladnika As System.Windows.Forms.Label
    Friend WithEvents ChkLiczAuto As System.Windows.Forms.CheckBox
    Friend WithEvents TxtCena As System.Windows.Forms.TextBox
    Friend WithEvents LblCena As System.Windows.Forms.Label
    Friend WithEvents TxtIlosc As System.Windows.Forms.TextBox
    Friend WithEvents CboStawkaVat As System.Windows.Forms.ComboBox
    Friend WithEvents LblStawkaVat As System.Windows.Forms.Label
    Friend WithEvents CboJm As System.Windows.Forms.ComboBox
    Friend WithEvents LblIlosc As System.Windows.Forms.Label
    Friend WithEvents LblJm As System.Windows.Forms.Label
    Friend WithEvents TxtWrBrutto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtWrVat As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtWrNetto As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
