<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRodzajeDokumentowSprzedazy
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRodzajeDokumentowSprzedazy))
        Me.CHSymbol = New System.Windows.Forms.ColumnHeader()
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.ImgList = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Text = "Rodzaje dokumentów sprzedaży"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHSymbol, Me.CHNazwa})
        Me.ListV.SmallImageList = Me.ImgList
        '
        'CHSymbol
        '
        Me.CHSymbol.Text = "Symbol"
        Me.CHSymbol.Width = 100
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 300
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList.Images.SetKeyName(0, "CLIP08.ICO")
        '
        'frmRodzajeDokumentowSprzedazy
        '
        Me.ClientSize = New System.Drawing.Size(622, 385)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRodzajeDokumentowSprzedazy"
        Me.Text = "Rodzaje dokumentów sprzedaży"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CHSymbol As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgList As System.Windows.Forms.ImageList
End Class
