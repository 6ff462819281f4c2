<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmTypyDokumentowKasowych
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTypyDokumentowKasowych))
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.CHSymbol = New System.Windows.Forms.ColumnHeader()
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHOpis = New System.Windows.Forms.ColumnHeader()
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(610, 32)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(504, 37)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(195, 0)
        Me.lblTitle.Text = "Rodzaje dokumentów kasowych"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHSymbol, Me.CHNazwa, Me.CHOpis})
        Me.ListV.Size = New System.Drawing.Size(504, 272)
        Me.ListV.StateImageList = Me.ImgListV
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "CRDFLE13.ICO")
        '
        'CHSymbol
        '
        Me.CHSymbol.Text = "Symbol"
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 150
        '
        'CHOpis
        '
        Me.CHOpis.Text = "Opis"
        Me.CHOpis.Width = 150
        '
        'frmTypyDokumentowKasowych
        '
        Me.ClientSize = New System.Drawing.Size(610, 341)
        Me.Name = "frmTypyDokumentowKasowych"
        Me.Text = "Rodzaje dokumentów kasowych"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CHSymbol As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHOpis As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
End Class
