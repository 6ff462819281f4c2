<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSFKrsPozycjaIDPD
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtLit = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtPkt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtUst = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtArt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtKwotaRB = New System.Windows.Forms.TextBox()
        Me.LblKwotaRB = New System.Windows.Forms.Label()
        Me.TxtKwotaRP = New System.Windows.Forms.TextBox()
        Me.LblKwotaRP = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GroupBox1)
        Me.PanelFill.Size = New System.Drawing.Size(709, 191)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxtLit)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TxtPkt)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtUst)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtArt)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtKwotaRB)
        Me.GroupBox1.Controls.Add(Me.LblKwotaRB)
        Me.GroupBox1.Controls.Add(Me.TxtKwotaRP)
        Me.GroupBox1.Controls.Add(Me.LblKwotaRP)
        Me.GroupBox1.Controls.Add(Me.TxtNazwa)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(709, 191)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pozycja z podstawą prawną (obowiązkowa dla wartości większych bądź równych 20 000" &
    " zł)"
        '
        'TxtLit
        '
        Me.TxtLit.Location = New System.Drawing.Point(634, 123)
        Me.TxtLit.MaxLength = 5
        Me.TxtLit.Name = "TxtLit"
        Me.TxtLit.Size = New System.Drawing.Size(60, 22)
        Me.TxtLit.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(633, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 17)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Lit. *"
        '
        'TxtPkt
        '
        Me.TxtPkt.Location = New System.Drawing.Point(568, 123)
        Me.TxtPkt.MaxLength = 5
        Me.TxtPkt.Name = "TxtPkt"
        Me.TxtPkt.Size = New System.Drawing.Size(60, 22)
        Me.TxtPkt.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(567, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 17)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Pkt *"
        '
        'TxtUst
        '
        Me.TxtUst.Location = New System.Drawing.Point(502, 123)
        Me.TxtUst.MaxLength = 5
        Me.TxtUst.Name = "TxtUst"
        Me.TxtUst.Size = New System.Drawing.Size(60, 22)
        Me.TxtUst.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(501, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Ust. *"
        '
        'TxtArt
        '
        Me.TxtArt.Location = New System.Drawing.Point(436, 123)
        Me.TxtArt.MaxLength = 5
        Me.TxtArt.Name = "TxtArt"
        Me.TxtArt.Size = New System.Drawing.Size(60, 22)
        Me.TxtArt.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(436, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 17)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Art."
        '
        'TxtKwotaRB
        '
        Me.TxtKwotaRB.Location = New System.Drawing.Point(153, 123)
        Me.TxtKwotaRB.MaxLength = 18
        Me.TxtKwotaRB.Name = "TxtKwotaRB"
        Me.TxtKwotaRB.Size = New System.Drawing.Size(135, 22)
        Me.TxtKwotaRB.TabIndex = 11
        Me.TxtKwotaRB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblKwotaRB
        '
        Me.LblKwotaRB.AutoSize = True
        Me.LblKwotaRB.Location = New System.Drawing.Point(203, 103)
        Me.LblKwotaRB.Name = "LblKwotaRB"
        Me.LblKwotaRB.Size = New System.Drawing.Size(85, 17)
        Me.LblKwotaRB.TabIndex = 10
        Me.LblKwotaRB.Text = "Rok bieżący"
        Me.LblKwotaRB.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtKwotaRP
        '
        Me.TxtKwotaRP.Location = New System.Drawing.Point(12, 123)
        Me.TxtKwotaRP.MaxLength = 18
        Me.TxtKwotaRP.Name = "TxtKwotaRP"
        Me.TxtKwotaRP.Size = New System.Drawing.Size(135, 22)
        Me.TxtKwotaRP.TabIndex = 9
        Me.TxtKwotaRP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LblKwotaRP
        '
        Me.LblKwotaRP.AutoSize = True
        Me.LblKwotaRP.Location = New System.Drawing.Point(47, 103)
        Me.LblKwotaRP.Name = "LblKwotaRP"
        Me.LblKwotaRP.Size = New System.Drawing.Size(100, 17)
        Me.LblKwotaRP.TabIndex = 8
        Me.LblKwotaRP.Text = "Rok poprzedni"
        Me.LblKwotaRP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(12, 50)
        Me.TxtNazwa.MaxLength = 250
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(682, 22)
        Me.TxtNazwa.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Nazwa"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(499, 157)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 17)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "*) opcjonalnie"
        '
        'frmSFKrsPozycjaIDPD
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(709, 228)
        Me.Name = "frmSFKrsPozycjaIDPD"
        Me.Text = "Pozycja z podstawą prawną"
        Me.PanelFill.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TxtKwotaRB As TextBox
    Friend WithEvents LblKwotaRB As Label
    Friend WithEvents TxtKwotaRP As TextBox
    Friend WithEvents LblKwotaRP As Label
    Friend WithEvents TxtNazwa As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtLit As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtPkt As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtUst As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtArt As TextBox
    Friend WithEvents Label3 As Label
End Class
