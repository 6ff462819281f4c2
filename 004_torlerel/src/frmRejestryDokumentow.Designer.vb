<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRejestryDokumentow
    Inherits torlerel.frmBaseListV

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHOpis As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRejestryDokumentow))
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHOpis = New System.Windows.Forms.ColumnHeader()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(651, 37)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(545, 43)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(156, 0)
        Me.lblTitle.Size = New System.Drawing.Size(483, 33)
        Me.lblTitle.Text = "Rejestry dokumentów księgowych"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.ColumnHeader1, Me.CHOpis})
        Me.ListV.Size = New System.Drawing.Size(545, 340)
        Me.ListV.StateImageList = Me.ImgListV
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 250
        '
        'CHOpis
        '
        Me.CHOpis.Text = "Opis"
        Me.CHOpis.Width = 300
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Symbol"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmRejestryDokumentow
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(651, 420)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRejestryDokumentow"
        Me.SqlCommandText = "SELECT Id, Nazwa, Opis FROM tbRejestryDokumentow ORDER BY Nazwa"
        Me.Text = "Rejestry dokumentów księgowych"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
