<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PVPozycjaDokumentuPoza
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox
    Friend WithEvents CboKonto As System.Windows.Forms.ComboBox

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtOpis = New System.Windows.Forms.TextBox
        Me.TxtKwota = New System.Windows.Forms.TextBox
        Me.CboKonto = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(336, 0)
        Me.TxtOpis.MaxLength = 50
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(196, 20)
        Me.TxtOpis.TabIndex = 2
        Me.TxtOpis.Text = ""
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(236, 0)
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.TabIndex = 1
        Me.TxtKwota.Text = "0,00"
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CboKonto
        '
        Me.CboKonto.Name = "CboKonto"
        Me.CboKonto.Size = New System.Drawing.Size(237, 21)
        Me.CboKonto.TabIndex = 0
        '
        'PVPozycjaDokumentuPoza
        '
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TxtOpis, Me.TxtKwota, Me.CboKonto})
        Me.Name = "PVPozycjaDokumentuPoza"
        Me.Size = New System.Drawing.Size(532, 52)
        Me.ResumeLayout(False)

    End Sub

End Class
