<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmPracaRemontu
    Inherits torlerel.frmBaseDbItem

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer 'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPracaRemontu))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.CboStawkaVat = New System.Windows.Forms.ComboBox()
        Me.LblStawkaVat = New System.Windows.Forms.Label()
        Me.LblWrBrutto = New System.Windows.Forms.Label()
        Me.TxtWrBrutto = New System.Windows.Forms.TextBox()
        Me.LblWrVat = New System.Windows.Forms.Label()
        Me.TxtWrVat = New System.Windows.Forms.TextBox()
        Me.LblWrNetto = New System.Windows.Forms.Label()
        Me.TxtWrNetto = New System.Windows.Forms.TextBox()
        Me.LblIloscGodzin = New System.Windows.Forms.Label()
        Me.TxtIloscGodzin = New System.Windows.Forms.TextBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(479, 160)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.CboStawkaVat)
        Me.GBox.Controls.Add(Me.LblStawkaVat)
        Me.GBox.Controls.Add(Me.LblWrBrutto)
        Me.GBox.Controls.Add(Me.TxtWrBrutto)
        Me.GBox.Controls.Add(Me.LblWrVat)
        Me.GBox.Controls.Add(Me.TxtWrVat)
        Me.GBox.Controls.Add(Me.LblWrNetto)
        Me.GBox.Controls.Add(Me.TxtWrNetto)
        Me.GBox.Controls.Add(Me.LblIloscGodzin)
        Me.GBox.Controls.Add(Me.TxtIloscGodzin)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(479, 160)
        Me.GBox.TabIndex = 1
        Me.GBox.TabStop = False
        '
        'CboStawkaVat
        '
        Me.CboStawkaVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboStawkaVat.Location = New System.Drawing.Point(132, 103)
        Me.CboStawkaVat.Name = "CboStawkaVat"
        Me.CboStawkaVat.Size = New System.Drawing.Size(84, 24)
        Me.CboStawkaVat.TabIndex = 3
        '
        'LblStawkaVat
        '
        Me.LblStawkaVat.Location = New System.Drawing.Point(132, 72)
        Me.LblStawkaVat.Name = "LblStawkaVat"
        Me.LblStawkaVat.Size = New System.Drawing.Size(84, 26)
        Me.LblStawkaVat.TabIndex = 48
        Me.LblStawkaVat.Text = "Stawka vat"
        Me.LblStawkaVat.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LblWrBrutto
        '
        Me.LblWrBrutto.Location = New System.Drawing.Point(354, 75)
        Me.LblWrBrutto.Name = "LblWrBrutto"
        Me.LblWrBrutto.Size = New System.Drawing.Size(102, 23)
        Me.LblWrBrutto.TabIndex = 47
        Me.LblWrBrutto.Text = "Wartość brutto"
        Me.LblWrBrutto.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtWrBrutto
        '
        Me.TxtWrBrutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtWrBrutto.Location = New System.Drawing.Point(354, 104)
        Me.TxtWrBrutto.MaxLength = 30
        Me.TxtWrBrutto.Name = "TxtWrBrutto"
        Me.TxtWrBrutto.Size = New System.Drawing.Size(102, 23)
        Me.TxtWrBrutto.TabIndex = 5
        Me.TxtWrBrutto.Tag = ""
        Me.TxtWrBrutto.Text = "0,00"
        Me.TxtWrBrutto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblWrVat
        '
        Me.LblWrVat.Location = New System.Drawing.Point(233, 75)
        Me.LblWrVat.Name = "LblWrVat"
        Me.LblWrVat.Size = New System.Drawing.Size(102, 23)
        Me.LblWrVat.TabIndex = 45
        Me.LblWrVat.Text = "Wartość vat"
        Me.LblWrVat.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtWrVat
        '
        Me.TxtWrVat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtWrVat.Location = New System.Drawing.Point(233, 103)
        Me.TxtWrVat.MaxLength = 30
        Me.TxtWrVat.Name = "TxtWrVat"
        Me.TxtWrVat.Size = New System.Drawing.Size(102, 23)
        Me.TxtWrVat.TabIndex = 4
        Me.TxtWrVat.Tag = ""
        Me.TxtWrVat.Text = "0,00"
        Me.TxtWrVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblWrNetto
        '
        Me.LblWrNetto.Location = New System.Drawing.Point(15, 75)
        Me.LblWrNetto.Name = "LblWrNetto"
        Me.LblWrNetto.Size = New System.Drawing.Size(102, 23)
        Me.LblWrNetto.TabIndex = 43
        Me.LblWrNetto.Text = "Wartość netto"
        Me.LblWrNetto.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtWrNetto
        '
        Me.TxtWrNetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtWrNetto.Location = New System.Drawing.Point(15, 103)
        Me.TxtWrNetto.MaxLength = 30
        Me.TxtWrNetto.Name = "TxtWrNetto"
        Me.TxtWrNetto.Size = New System.Drawing.Size(102, 23)
        Me.TxtWrNetto.TabIndex = 2
        Me.TxtWrNetto.Tag = ""
        Me.TxtWrNetto.Text = "0,00"
        Me.TxtWrNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblIloscGodzin
        '
        Me.LblIloscGodzin.Location = New System.Drawing.Point(357, 9)
        Me.LblIloscGodzin.Name = "LblIloscGodzin"
        Me.LblIloscGodzin.Size = New System.Drawing.Size(102, 23)
        Me.LblIloscGodzin.TabIndex = 41
        Me.LblIloscGodzin.Text = "Ilość godzin"
        Me.LblIloscGodzin.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtIloscGodzin
        '
        Me.TxtIloscGodzin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.TxtIloscGodzin.Location = New System.Drawing.Point(357, 37)
        Me.TxtIloscGodzin.MaxLength = 30
        Me.TxtIloscGodzin.Name = "TxtIloscGodzin"
        Me.TxtIloscGodzin.Size = New System.Drawing.Size(102, 23)
        Me.TxtIloscGodzin.TabIndex = 1
        Me.TxtIloscGodzin.Tag = ""
        Me.TxtIloscGodzin.Text = "0,00"
        Me.TxtIloscGodzin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(15, 37)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(320, 22)
        Me.TxtNazwa.TabIndex = 0
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(15, 9)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(300, 26)
        Me.LblNazwa.TabIndex = 2
        Me.LblNazwa.Text = "Opis pracy"
        Me.LblNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'frmPracaRemontu
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(479, 197)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPracaRemontu"
        Me.Text = "Praca "
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents LblNazwa As Label
    Friend WithEvents LblWrBrutto As Label
    Friend WithEvents TxtWrBrutto As TextBox
    Friend WithEvents LblWrVat As Label
    Friend WithEvents TxtWrVat As TextBox
    Friend WithEvents LblWrNetto As Label
    Friend WithEvents TxtWrNetto As TextBox
    Friend WithEvents LblIloscGodzin As Label
    Friend WithEvents TxtIloscGodzin As TextBox
    Friend WithEvents CboStawkaVat As ComboBox
    Friend WithEvents LblStawkaVat As Label

End Class
