<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSekcjeSprFinPoza
    Inherits frmBaseListV

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy za pomocą edytora kodu modyfikować tej procedury.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSekcjeSprFinPoza))
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Text = "Sekcje sprawozdania finansowego"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa})
        Me.ListV.StateImageList = Me.ImgListV
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "GRAPH08.ICO")
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Tytuł"
        Me.CHNazwa.Width = 400
        '
        'frmSekcjeSprFinPoza
        '
        Me.ClientSize = New System.Drawing.Size(622, 385)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSekcjeSprFinPoza"
        Me.Text = "Sekcje sprawozdania finansowego"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
End Class
