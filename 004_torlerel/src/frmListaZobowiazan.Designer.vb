<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListaZobowiazan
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
        Me.ListVZobowiazania = New System.Windows.Forms.ListView()
        Me.CHEwidencja = New System.Windows.Forms.ColumnHeader()
        Me.CHNrKonta = New System.Windows.Forms.ColumnHeader()
        Me.CHBeneficjent = New System.Windows.Forms.ColumnHeader()
        Me.CHNrDokumentu = New System.Windows.Forms.ColumnHeader()
        Me.CHTerminPlatnosci = New System.Windows.Forms.ColumnHeader()
        Me.CHKwota = New System.Windows.Forms.ColumnHeader()
        Me.PanelFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.ListVZobowiazania)
        Me.PanelFill.Size = New System.Drawing.Size(760, 400)
        '
        'ListVZobowiazania
        '
        Me.ListVZobowiazania.CheckBoxes = True
        Me.ListVZobowiazania.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHEwidencja, Me.CHNrKonta, Me.CHBeneficjent, Me.CHNrDokumentu, Me.CHTerminPlatnosci, Me.CHKwota})
        Me.ListVZobowiazania.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListVZobowiazania.FullRowSelect = True
        Me.ListVZobowiazania.HideSelection = False
        Me.ListVZobowiazania.Name = "ListVZobowiazania"
        Me.ListVZobowiazania.TabIndex = 0
        Me.ListVZobowiazania.Tag = "DEFAULT"
        Me.ListVZobowiazania.View = System.Windows.Forms.View.Details
        '
        'CHEwidencja
        '
        Me.CHEwidencja.Text = "Ewidencja"
        Me.CHEwidencja.Width = 80
        '
        'CHNrKonta
        '
        Me.CHNrKonta.Text = "Konto"
        Me.CHNrKonta.Width = 100
        '
        'CHBeneficjent
        '
        Me.CHBeneficjent.Text = "Odbiorca"
        Me.CHBeneficjent.Width = 220
        '
        'CHNrDokumentu
        '
        Me.CHNrDokumentu.Text = "Nr dokumentu"
        Me.CHNrDokumentu.Width = 120
        '
        'CHTerminPlatnosci
        '
        Me.CHTerminPlatnosci.Text = "Termin płatności"
        Me.CHTerminPlatnosci.Width = 110
        '
        'CHKwota
        '
        Me.CHKwota.Text = "Kwota"
        Me.CHKwota.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHKwota.Width = 100
        '
        'frmListaZobowiazan
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(760, 437)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Name = "frmListaZobowiazan"
        Me.Text = "Lista zobowiązań"
        Me.PanelFill.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListVZobowiazania As System.Windows.Forms.ListView
    Friend WithEvents CHEwidencja As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNrKonta As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHBeneficjent As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNrDokumentu As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHTerminPlatnosci As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKwota As System.Windows.Forms.ColumnHeader
End Class
