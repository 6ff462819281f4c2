Partial Class frmRachunkiBankowe
    Inherits torlerel.frmBaseListV

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ChNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHOpis As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRachunkiBankowe))
        Me.ChNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHOpis = New System.Windows.Forms.ColumnHeader()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(623, 37)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(496, 43)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(128, 0)
        Me.lblTitle.Size = New System.Drawing.Size(483, 33)
        Me.lblTitle.Text = "Rachunki bankowe"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ChNazwa, Me.CHOpis})
        Me.ListV.Size = New System.Drawing.Size(496, 353)
        Me.ListV.StateImageList = Me.ImgListV
        '
        'ChNazwa
        '
        Me.ChNazwa.Text = "Nazwa"
        Me.ChNazwa.Width = 200
        '
        'CHOpis
        '
        Me.CHOpis.Text = "Opis"
        Me.CHOpis.Width = 200
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'frmRachunkiBankowe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(623, 433)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRachunkiBankowe"
        Me.SqlCommandText = "SELECT Id, Nazwa, Opis FROM tbRachunkiBankowe"
        Me.Text = "Rachunki bankowe"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
