Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmDokumentyElvonix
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDokumentyElvonix))
        Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHElvonix = New System.Windows.Forms.ColumnHeader()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Size = New System.Drawing.Size(850, 32)
        '
        'PanelLstVAddIn
        '
        Me.PanelLstVAddIn.Size = New System.Drawing.Size(744, 37)
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(435, 0)
        Me.lblTitle.Text = "Dokumenty ELVONIX"
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa, Me.CHElvonix})
        Me.ListV.Size = New System.Drawing.Size(744, 374)
        Me.ListV.SmallImageList = Me.ImgListV
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 400
        '
        'CHElvonix
        '
        Me.CHElvonix.Text = "ELVONIX"
        Me.CHElvonix.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHElvonix.Width = 200
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "CLIP07.ICO")
        '
        'frmDokumentyElvonix
        '
        Me.ClientSize = New System.Drawing.Size(850, 443)
        Me.Name = "frmDokumentyElvonix"
        Me.Text = "Dokumenty ELVONIX"
        Me.PanelTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHElvonix As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList

End Class
