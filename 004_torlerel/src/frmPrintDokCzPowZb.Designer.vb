<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintDokCzPowZb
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
        Me.GBox01 = New System.Windows.Forms.GroupBox()
        Me.LblTytul = New System.Windows.Forms.Label()
        Me.TxtTytul = New System.Windows.Forms.TextBox()
        Me.LblTekst = New System.Windows.Forms.Label()
        Me.CboTekst = New System.Windows.Forms.ComboBox()
        Me.GBox02 = New System.Windows.Forms.GroupBox()
        Me.RBWlasciciel = New System.Windows.Forms.RadioButton()
        Me.RBPlatnik = New System.Windows.Forms.RadioButton()
        Me.PanelFill.SuspendLayout()
        Me.GBox01.SuspendLayout()
        Me.GBox02.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox02)
        Me.PanelFill.Controls.Add(Me.GBox01)
        Me.PanelFill.Size = New System.Drawing.Size(489, 230)
        '
        'GBox01
        '
        Me.GBox01.Controls.Add(Me.CboTekst)
        Me.GBox01.Controls.Add(Me.LblTekst)
        Me.GBox01.Controls.Add(Me.TxtTytul)
        Me.GBox01.Controls.Add(Me.LblTytul)
        Me.GBox01.Dock = System.Windows.Forms.DockStyle.Top
        Me.GBox01.Location = New System.Drawing.Point(0, 0)
        Me.GBox01.Name = "GBox01"
        Me.GBox01.Size = New System.Drawing.Size(489, 140)
        Me.GBox01.TabIndex = 0
        Me.GBox01.TabStop = False
        Me.GBox01.Text = "Wydruk"
        '
        'LblTytul
        '
        Me.LblTytul.AutoSize = True
        Me.LblTytul.Location = New System.Drawing.Point(15, 24)
        Me.LblTytul.Name = "LblTytul"
        Me.LblTytul.Size = New System.Drawing.Size(39, 17)
        Me.LblTytul.TabIndex = 0
        Me.LblTytul.Text = "Tytuł"
        '
        'TxtTytul
        '
        Me.TxtTytul.Location = New System.Drawing.Point(18, 44)
        Me.TxtTytul.MaxLength = 100
        Me.TxtTytul.Name = "TxtTytul"
        Me.TxtTytul.Size = New System.Drawing.Size(451, 22)
        Me.TxtTytul.TabIndex = 1
        Me.TxtTytul.Tag = "DEFAULT"
        '
        'LblTekst
        '
        Me.LblTekst.AutoSize = True
        Me.LblTekst.Location = New System.Drawing.Point(15, 80)
        Me.LblTekst.Name = "LblTekst"
        Me.LblTekst.Size = New System.Drawing.Size(164, 17)
        Me.LblTekst.TabIndex = 2
        Me.LblTekst.Text = "Na wydruku umieść tekst"
        '
        'CboTekst
        '
        Me.CboTekst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboTekst.Location = New System.Drawing.Point(18, 100)
        Me.CboTekst.Name = "CboTekst"
        Me.CboTekst.Size = New System.Drawing.Size(451, 24)
        Me.CboTekst.TabIndex = 3
        '
        'GBox02
        '
        Me.GBox02.Controls.Add(Me.RBPlatnik)
        Me.GBox02.Controls.Add(Me.RBWlasciciel)
        Me.GBox02.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox02.Location = New System.Drawing.Point(0, 140)
        Me.GBox02.Name = "GBox02"
        Me.GBox02.Size = New System.Drawing.Size(489, 90)
        Me.GBox02.TabIndex = 1
        Me.GBox02.TabStop = False
        Me.GBox02.Text = "Płatnik / właściciel"
        '
        'RBWlasciciel
        '
        Me.RBWlasciciel.AutoSize = True
        Me.RBWlasciciel.Location = New System.Drawing.Point(27, 40)
        Me.RBWlasciciel.Name = "RBWlasciciel"
        Me.RBWlasciciel.Size = New System.Drawing.Size(120, 21)
        Me.RBWlasciciel.TabIndex = 0
        Me.RBWlasciciel.Text = "Dla właściciela"
        '
        'RBPlatnik
        '
        Me.RBPlatnik.AutoSize = True
        Me.RBPlatnik.Location = New System.Drawing.Point(265, 40)
        Me.RBPlatnik.Name = "RBPlatnik"
        Me.RBPlatnik.Size = New System.Drawing.Size(103, 21)
        Me.RBPlatnik.TabIndex = 1
        Me.RBPlatnik.Text = "Dla płatnika"
        '
        'frmPrintDokCzPowZb
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(489, 267)
        Me.Name = "frmPrintDokCzPowZb"
        Me.Text = "Wydruk zbiorczy powiadomień"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox01.ResumeLayout(False)
        Me.GBox01.PerformLayout()
        Me.GBox02.ResumeLayout(False)
        Me.GBox02.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GBox01 As System.Windows.Forms.GroupBox
    Friend WithEvents LblTytul As System.Windows.Forms.Label
    Friend WithEvents TxtTytul As System.Windows.Forms.TextBox
    Friend WithEvents LblTekst As System.Windows.Forms.Label
    Friend WithEvents CboTekst As System.Windows.Forms.ComboBox
    Friend WithEvents GBox02 As System.Windows.Forms.GroupBox
    Friend WithEvents RBWlasciciel As System.Windows.Forms.RadioButton
    Friend WithEvents RBPlatnik As System.Windows.Forms.RadioButton
End Class
