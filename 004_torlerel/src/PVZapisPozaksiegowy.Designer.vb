Partial Class PVZapisPozaksiegowy
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents TxtKwota As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents PnlBtDropDown As System.Windows.Forms.Panel
    Friend WithEvents BtDropDown As System.Windows.Forms.Button
    Friend WithEvents TxtOpis As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PVZapisPozaksiegowy))
        Me.TxtKwota = New System.Windows.Forms.TextBox
        Me.PnlBtDropDown = New System.Windows.Forms.Panel
        Me.BtDropDown = New System.Windows.Forms.Button
        Me.TxtKonto = New System.Windows.Forms.TextBox
        Me.TxtOpis = New System.Windows.Forms.TextBox
        Me.TxtTypZapisu = New System.Windows.Forms.TextBox
        Me.PnlBtDropDown.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtKwota
        '
        Me.TxtKwota.Location = New System.Drawing.Point(216, 0)
        Me.TxtKwota.Name = "TxtKwota"
        Me.TxtKwota.TabIndex = 3
        Me.TxtKwota.Text = "0,00"
        Me.TxtKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PnlBtDropDown
        '
        Me.PnlBtDropDown.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlBtDropDown.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtDropDown})
        Me.PnlBtDropDown.Location = New System.Drawing.Point(196, 0)
        Me.PnlBtDropDown.Name = "PnlBtDropDown"
        Me.PnlBtDropDown.Size = New System.Drawing.Size(19, 20)
        Me.PnlBtDropDown.TabIndex = 6
        '
        'BtDropDown
        '
        Me.BtDropDown.BackColor = System.Drawing.SystemColors.Control
        Me.BtDropDown.Image = CType(resources.GetObject("BtDropDown.Image"), System.Drawing.Bitmap)
        Me.BtDropDown.Name = "BtDropDown"
        Me.BtDropDown.Size = New System.Drawing.Size(15, 16)
        Me.BtDropDown.TabIndex = 1
        Me.BtDropDown.TabStop = False
        '
        'TxtKonto
        '
        Me.TxtKonto.MaxLength = 10
        Me.TxtKonto.Name = "TxtKonto"
        Me.TxtKonto.Size = New System.Drawing.Size(196, 20)
        Me.TxtKonto.TabIndex = 0
        Me.TxtKonto.Text = "0000000000"
        '
        'TxtOpis
        '
        Me.TxtOpis.Location = New System.Drawing.Point(392, 0)
        Me.TxtOpis.Name = "TxtOpis"
        Me.TxtOpis.Size = New System.Drawing.Size(144, 20)
        Me.TxtOpis.TabIndex = 4
        Me.TxtOpis.Text = ""
        '
        'TxtTypZapisu
        '
        Me.TxtTypZapisu.Enabled = False
        Me.TxtTypZapisu.Location = New System.Drawing.Point(316, 0)
        Me.TxtTypZapisu.Name = "TxtTypZapisu"
        Me.TxtTypZapisu.Size = New System.Drawing.Size(76, 20)
        Me.TxtTypZapisu.TabIndex = 7
        Me.TxtTypZapisu.Text = "Zobowiązanie"
        Me.TxtTypZapisu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PVZapisPozaksiegowy
        '
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TxtTypZapisu, Me.TxtOpis, Me.PnlBtDropDown, Me.TxtKonto, Me.TxtKwota})
        Me.Name = "PVZapisPozaksiegowy"
        Me.Size = New System.Drawing.Size(536, 116)
        Me.PnlBtDropDown.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtKonto As System.Windows.Forms.TextBox
    Friend WithEvents TxtTypZapisu As System.Windows.Forms.TextBox
End Class
