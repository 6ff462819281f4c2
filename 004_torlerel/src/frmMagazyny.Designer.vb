<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public NotInheritable Class frmMagazyny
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
        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMagazyny))
        CHNazwa = New System.Windows.Forms.ColumnHeader
        CHOpis = New System.Windows.Forms.ColumnHeader
        ImgList = New System.Windows.Forms.ImageList(components)
        PanelTop.SuspendLayout()
        SuspendLayout()
        '
        'lblTitle
        '
        lblTitle.Text = "Magazyny"
        '
        'ListV
        '
        ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {CHNazwa, CHOpis})
        ListV.SmallImageList = ImgList
        '
        'CHNazwa
        '
        CHNazwa.Text = "Nazwa"
        CHNazwa.Width = 250
        '
        'CHOpis
        '
        CHOpis.Text = "Opis"
        CHOpis.Width = 200
        '
        'ImgList
        '
        ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ImgList.TransparentColor = System.Drawing.Color.Transparent
        ImgList.Images.SetKeyName(0, "GRAPH07.ICO")
        '
        'frmMagazyny
        '
        ClientSize = New System.Drawing.Size(622, 385)
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Name = "frmMagazyny"
        Text = "Magazyny"
        PanelTop.ResumeLayout(False)
        ResumeLayout(False)

    End Sub
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHOpis As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgList As System.Windows.Forms.ImageList

End Class
