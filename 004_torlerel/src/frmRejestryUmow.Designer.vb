<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmRejestryUmow
    Inherits torlerel.frmBaseListV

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRejestryUmow))
        Me.CHSymbol = New System.Windows.Forms.ColumnHeader()
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(699, 32)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(593, 37)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(284, 0)
        Me.lblTitle.Text = "Rejestry umów"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHSymbol, Me.CHNazwa})
        Me.ListV.Size = New System.Drawing.Size(593, 355)
        '
        'CHSymbol
        '
        Me.CHSymbol.Text = "Symbol"
        Me.CHSymbol.Width = 100
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 400
        '
        'frmRejestryUmow
        '
        Me.ClientSize = New System.Drawing.Size(699, 424)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRejestryUmow"
        Me.Text = "Rejestry umów"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CHSymbol As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
End Class
