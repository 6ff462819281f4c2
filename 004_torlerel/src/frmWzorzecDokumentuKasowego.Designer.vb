<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWzorzecDokumentuKasowego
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWzorzecDokumentuKasowego))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.TxtNrKontaDo = New System.Windows.Forms.TextBox
        Me.LblTresc = New System.Windows.Forms.Label
        Me.TxtTresc = New System.Windows.Forms.TextBox
        Me.LblNrKonta = New System.Windows.Forms.Label
        Me.TxtNrKontaOd = New System.Windows.Forms.TextBox
        Me.LblSort = New System.Windows.Forms.Label
        Me.TxtSort = New System.Windows.Forms.TextBox
        Me.LblOpis = New System.Windows.Forms.Label
        Me.TxtOpis = New System.Windows.Forms.TextBox
        Me.LblNazwa = New System.Windows.Forms.Label
        Me.TxtNazwa = New System.Windows.Forms.TextBox
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(414, 314)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtNrKontaDo)
        Me.GBox.Controls.Add(Me.LblTresc)
        Me.GBox.Controls.Add(Me.TxtTresc)
        Me.GBox.Controls.Add(Me.LblNrKonta)
        Me.GBox.Controls.Add(Me.TxtNrKontaOd)
        Me.GBox.Controls.Add(Me.LblSort)
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.LblOpis)
        Me.GBox.Controls.Add(Me.TxtOpis)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(414, 314)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'TxtNrKontaDo
        '
        Me.TxtNrKontaDo.Location = New System.Drawing.Point(175, 184)
        Me.TxtNrKontaDo.MaxLength = 15
        Me.TxtNrKontaDo.Name = "TxtNrKontaDo"
        Me.TxtNrKontaDo.Size = New System.Drawing.Size(118, 22)
        Me.TxtNrKontaDo.TabIndex = 4
        Me.TxtNrKontaDo.Tag = "2"
        '
        'LblTresc
        '
        Me.LblTresc.Location = New System.Drawing.Point(12, 86)
        Me.LblTresc.Name = "LblTresc"
        Me.LblTresc.Size = New System.Drawing.Size(353, 22)
        Me.LblTresc.TabIndex = 29
        Me.LblTresc.Text = "Domyślny tytuł wpłaty/wypłaty"
        Me.LblTresc.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtTresc
        '
        Me.TxtTresc.Location = New System.Drawing.Point(15, 111)
        Me.TxtTresc.MaxLength = 100
        Me.TxtTresc.Name = "TxtTresc"
        Me.TxtTresc.Size = New System.Drawing.Size(382, 22)
        Me.TxtTresc.TabIndex = 2
        Me.TxtTresc.Tag = ""
        '
        'LblNrKonta
        '
        Me.LblNrKonta.Location = New System.Drawing.Point(12, 159)
        Me.LblNrKonta.Name = "LblNrKonta"
        Me.LblNrKonta.Size = New System.Drawing.Size(299, 22)
        Me.LblNrKonta.TabIndex = 27
        Me.LblNrKonta.Text = "Zakres dostępnych kont do dekretowania"
        Me.LblNrKonta.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNrKontaOd
        '
        Me.TxtNrKontaOd.Location = New System.Drawing.Point(15, 183)
        Me.TxtNrKontaOd.MaxLength = 15
        Me.TxtNrKontaOd.Name = "TxtNrKontaOd"
        Me.TxtNrKontaOd.Size = New System.Drawing.Size(118, 22)
        Me.TxtNrKontaOd.TabIndex = 3
        Me.TxtNrKontaOd.Tag = "2"
        '
        'LblSort
        '
        Me.LblSort.Location = New System.Drawing.Point(310, 16)
        Me.LblSort.Name = "LblSort"
        Me.LblSort.Size = New System.Drawing.Size(88, 22)
        Me.LblSort.TabIndex = 26
        Me.LblSort.Text = "Kolejność"
        Me.LblSort.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(313, 41)
        Me.TxtSort.MaxLength = 4
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(85, 22)
        Me.TxtSort.TabIndex = 1
        Me.TxtSort.Tag = "2"
        '
        'LblOpis
        '
        Me.LblOpis.Location = New System.Drawing.Point(12, 225)
        Me.LblOpis.Name = "LblOpis"
        Me.LblOpis.Size = New System.Drawing.Size(196, 21)
        Me.LblOpis.TabIndex = 24
        Me.LblOpis.Text = "Opis"
        Me.LblOpis.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(15, 249)
        Me.TxtOpis.MaxLength = 255
        Me.TxtOpis.Multiline = True
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(382, 45)
        Me.TxtOpis.TabIndex = 5
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(12, 16)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(288, 22)
        Me.LblNazwa.TabIndex = 23
        Me.LblNazwa.Text = "Nazwa wzorca"
        Me.LblNazwa.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(15, 41)
        Me.TxtNazwa.MaxLength = 200
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(285, 22)
        Me.TxtNazwa.TabIndex = 0
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'frmWzorzecDokumentuKasowego
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(414, 351)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWzorzecDokumentuKasowego"
        Me.Text = "Wzorzec dokumentu kasowego"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblNrKonta As System.Windows.Forms.Label
    Friend WithEvents TxtNrKontaOd As System.Windows.Forms.TextBox
    Friend WithEvents LblSort As System.Windows.Forms.Label
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents LblOpis As System.Windows.Forms.Label
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents TxtNrKontaDo As System.Windows.Forms.TextBox
    Friend WithEvents LblTresc As System.Windows.Forms.Label
    Friend WithEvents TxtTresc As System.Windows.Forms.TextBox
End Class
