Partial Class frmTeksty
  Inherits frmBaseListV

#Region " Windows Form Designer generated code "

  'Form overrides dispose to clean up the component list.
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
  Friend WithEvents CHOpis As System.Windows.Forms.ColumnHeader
  Friend WithEvents ImgListV As System.Windows.Forms.ImageList
  <System.Diagnostics.DebuggerStepThrough()>
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTeksty))
    Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
    Me.CHOpis = New System.Windows.Forms.ColumnHeader()
    Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
    Me.PanelTop.SuspendLayout()
    Me.SuspendLayout()
    '
    'PanelTop
    '
    Me.PanelTop.Size = New System.Drawing.Size(661, 37)
    '
    'PanelLstVAddIn
    '
    Me.PanelLstVAddIn.Size = New System.Drawing.Size(534, 43)
    '
    'lblTitle
    '
    Me.lblTitle.Location = New System.Drawing.Point(166, 0)
    Me.lblTitle.Size = New System.Drawing.Size(483, 33)
    Me.lblTitle.Text = "Treści pism"
    '
    'ListV
    '
    Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHOpis})
    Me.ListV.Size = New System.Drawing.Size(534, 361)
    Me.ListV.StateImageList = Me.ImgListV
    '
    'CHNazwa
    '
    Me.CHNazwa.Text = "Nazwa"
    Me.CHNazwa.Width = 200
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
    'frmTeksty
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
    Me.ClientSize = New System.Drawing.Size(661, 441)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmTeksty"
    Me.SqlCommandText = "SELECT Id, Nazwa, Opis FROM tbTeksty"
    Me.Text = "Treści pism"
    Me.PanelTop.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

#End Region

End Class
