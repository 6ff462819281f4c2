<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class FrmPodgrupyST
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
        Me.CHNazwaGrupy = New System.Windows.Forms.ColumnHeader()
        Me.CHNazwaPodgrupy = New System.Windows.Forms.ColumnHeader()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Text = "Podgrupy ST"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwaGrupy, Me.CHNazwaPodgrupy})
        '
        'CHNazwaGrupy
        '
        Me.CHNazwaGrupy.Text = "Grupa"
        Me.CHNazwaGrupy.Width = 200
        '
        'CHNazwaPodgrupy
        '
        Me.CHNazwaPodgrupy.Text = "Podgrupa"
        Me.CHNazwaPodgrupy.Width = 250
        '
        'FrmPodgrupyST
        '
        Me.ClientSize = New System.Drawing.Size(622, 385)
        Me.Name = "FrmPodgrupyST"
        Me.Text = "Podgrupy ST"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CHNazwaGrupy As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNazwaPodgrupy As System.Windows.Forms.ColumnHeader
End Class
