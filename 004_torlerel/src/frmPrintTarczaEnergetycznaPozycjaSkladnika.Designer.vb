<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPrintTarczaEnergetycznaPozycjaSkladnika
    Inherits frmBaseItem

    'Form overrides dispose to clean up the component list.
    <Diagnostics.DebuggerNonUserCode()> _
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
    <Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCenaDostTarcza = New System.Windows.Forms.TextBox()
        Me.TxtCenaDostBezTarczy = New System.Windows.Forms.TextBox()
        Me.LblSkladnik = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(651, 188)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtNazwa)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtCenaDostTarcza)
        Me.GroupBox1.Controls.Add(Me.TxtCenaDostBezTarczy)
        Me.GroupBox1.Controls.Add(Me.LblSkladnik)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(651, 188)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(22, 48)
        Me.TxtNazwa.MaxLength = 50
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(610, 22)
        Me.TxtNazwa.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(428, 17)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Cena wynikająca z zastosowania rządowego mechanizmu wsparcia"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(450, 17)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Cena wynikająca z obowiązującej taryfy lub cennika sprzedawcy ciepła"
        '
        'TxtCenaDostTarcza
        '
        Me.TxtCenaDostTarcza.Location = New System.Drawing.Point(532, 133)
        Me.TxtCenaDostTarcza.MaxLength = 10
        Me.TxtCenaDostTarcza.Name = "TxtCenaDostTarcza"
        Me.TxtCenaDostTarcza.Size = New System.Drawing.Size(100, 22)
        Me.TxtCenaDostTarcza.TabIndex = 2
        Me.TxtCenaDostTarcza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtCenaDostBezTarczy
        '
        Me.TxtCenaDostBezTarczy.Location = New System.Drawing.Point(532, 90)
        Me.TxtCenaDostBezTarczy.MaxLength = 10
        Me.TxtCenaDostBezTarczy.Name = "TxtCenaDostBezTarczy"
        Me.TxtCenaDostBezTarczy.Size = New System.Drawing.Size(100, 22)
        Me.TxtCenaDostBezTarczy.TabIndex = 1
        Me.TxtCenaDostBezTarczy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblSkladnik
        '
        Me.LblSkladnik.AutoSize = True
        Me.LblSkladnik.Location = New System.Drawing.Point(19, 25)
        Me.LblSkladnik.Name = "LblSkladnik"
        Me.LblSkladnik.Size = New System.Drawing.Size(136, 17)
        Me.LblSkladnik.TabIndex = 14
        Me.LblSkladnik.Text = "Nazwa pozycji taryfy"
        '
        'FrmPrintTarczaEnergetycznaPozycjaSkladnika
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(651, 225)
        Me.Name = "FrmPrintTarczaEnergetycznaPozycjaSkladnika"
        Me.Text = "Pozycja taryfy"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtCenaDostTarcza As System.Windows.Forms.TextBox
    Friend WithEvents TxtCenaDostBezTarczy As System.Windows.Forms.TextBox
    Friend WithEvents LblSkladnik As System.Windows.Forms.Label
End Class
