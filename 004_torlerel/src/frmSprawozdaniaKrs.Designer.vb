<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSprawozdaniaKrs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSprawozdaniaKrs))
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader
        Me.CHDataOd = New System.Windows.Forms.ColumnHeader
        Me.CHDataDo = New System.Windows.Forms.ColumnHeader
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(642, 32)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(536, 37)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(227, 0)
        Me.lblTitle.Text = "Sprawozdania KRS"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHDataOd, Me.CHDataDo})
        Me.ListV.Size = New System.Drawing.Size(536, 334)
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 300
        '
        'CHDataOd
        '
        Me.CHDataOd.Text = "Od dnia"
        Me.CHDataOd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHDataOd.Width = 100
        '
        'CHDataDo
        '
        Me.CHDataDo.Text = "Do dnia"
        Me.CHDataDo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHDataDo.Width = 100
        '
        'frmSprawozdaniaKrs
        '
        Me.ClientSize = New System.Drawing.Size(642, 403)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSprawozdaniaKrs"
        Me.Text = "Sprawozdania KRS"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDataOd As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDataDo As System.Windows.Forms.ColumnHeader
End Class
