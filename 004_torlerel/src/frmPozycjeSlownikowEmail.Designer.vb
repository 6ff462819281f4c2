<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmPozycjeSlownikowEmail
    Inherits frmBaseListV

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
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader
        Me.CHUlica = New System.Windows.Forms.ColumnHeader
        Me.CHPoczta = New System.Windows.Forms.ColumnHeader
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(784, 32)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(678, 37)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(369, 0)
        Me.lblTitle.Text = "Książka adresowa"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHUlica, Me.CHPoczta})
        Me.ListV.Size = New System.Drawing.Size(678, 396)
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 250
        '
        'CHUlica
        '
        Me.CHUlica.Text = "Ulica"
        Me.CHUlica.Width = 200
        '
        'CHPoczta
        '
        Me.CHPoczta.Text = "Poczta"
        Me.CHPoczta.Width = 200
        '
        'frmPozycjeSlownikowEmail
        '
        Me.ClientSize = New System.Drawing.Size(784, 465)
        Me.Name = "frmPozycjeSlownikowEmail"
        Me.Text = "Książka adresowa"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHUlica As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPoczta As System.Windows.Forms.ColumnHeader

End Class
