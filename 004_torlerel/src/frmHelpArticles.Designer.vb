Partial Class frmHelpArticles
    Inherits frmBaseListV

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents CHItemName As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CHItemName = New System.Windows.Forms.ColumnHeader()
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(800, 37)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(673, 43)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(305, 0)
        Me.lblTitle.Size = New System.Drawing.Size(483, 33)
        Me.lblTitle.Text = "Tematy pomocy"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHItemName, Me.CHNazwa})
        Me.ListV.Size = New System.Drawing.Size(673, 381)
        '
        'CHItemName
        '
        Me.CHItemName.Text = "ItemName"
        Me.CHItemName.Width = 100
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 300
        '
        'frmHelpArticles
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(800, 461)
        Me.Name = "frmHelpArticles"
        Me.SqlCommandText = "SELECT * FROM tbHelpArticles ORDER BY Sort, ItemName"
        Me.Text = "Tematy pomocy"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
