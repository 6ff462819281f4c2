<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFolderyPrzesylekEmail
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
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFolderyPrzesylekEmail))
Me.CHNazwa = New System.Windows.Forms.ColumnHeader()
Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
Me.PanelTop.SuspendLayout()
Me.SuspendLayout()
'
'lblTitle
'
Me.lblTitle.Text = "Foldery e-mail"
'
'ListV
'
Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa})
Me.ListV.SmallImageList = Me.ImgListV
'
'CHNazwa
'
Me.CHNazwa.Text = "Nazwa"
Me.CHNazwa.Width = 300
'
'ImgListV
'
Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
Me.ImgListV.Images.SetKeyName(0, "FOLDER03.ICO")
'
'frmFolderyPrzesylekEmail
'
Me.ClientSize = New System.Drawing.Size(622, 385)
Me.Name = "frmFolderyPrzesylekEmail"
Me.Text = "Foldery e-mail"
Me.PanelTop.ResumeLayout(False)
Me.ResumeLayout(False)

End Sub
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
End Class
