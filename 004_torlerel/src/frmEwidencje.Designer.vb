<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEwidencje
    Inherits torlerel.frmBaseItem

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEwidencje))
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListBt = New System.Windows.Forms.ImageList(Me.components)
        Me.GBoxDatabases = New System.Windows.Forms.GroupBox()
        Me.BtEwidencjaDelete = New System.Windows.Forms.Button()
        Me.BtEwidencjaEdit = New System.Windows.Forms.Button()
        Me.BtEwidencjaNew = New System.Windows.Forms.Button()
        Me.ListVEwidencje = New System.Windows.Forms.ListView()
        Me.ListVEwidencjaSymbol = New System.Windows.Forms.ColumnHeader()
        Me.ListVEwidencjeNazwa = New System.Windows.Forms.ColumnHeader()
        Me.CHMaxCount = New System.Windows.Forms.ColumnHeader()
        Me.ListVEwidencjeUlica = New System.Windows.Forms.ColumnHeader()
        Me.PanelFill.SuspendLayout()
        Me.GBoxDatabases.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBoxDatabases)
        Me.PanelFill.Size = New System.Drawing.Size(750, 311)
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'ImgListBt
        '
        Me.ImgListBt.ImageStream = CType(resources.GetObject("ImgListBt.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListBt.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListBt.Images.SetKeyName(0, "")
        Me.ImgListBt.Images.SetKeyName(1, "")
        Me.ImgListBt.Images.SetKeyName(2, "")
        Me.ImgListBt.Images.SetKeyName(3, "")
        Me.ImgListBt.Images.SetKeyName(4, "")
        Me.ImgListBt.Images.SetKeyName(5, "")
        '
        'GBoxDatabases
        '
        Me.GBoxDatabases.Controls.Add(Me.BtEwidencjaDelete)
        Me.GBoxDatabases.Controls.Add(Me.BtEwidencjaEdit)
        Me.GBoxDatabases.Controls.Add(Me.BtEwidencjaNew)
        Me.GBoxDatabases.Controls.Add(Me.ListVEwidencje)
        Me.GBoxDatabases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxDatabases.Location = New System.Drawing.Point(0, 0)
        Me.GBoxDatabases.Name = "GBoxDatabases"
        Me.GBoxDatabases.Size = New System.Drawing.Size(750, 311)
        Me.GBoxDatabases.TabIndex = 3
        Me.GBoxDatabases.TabStop = False
        '
        'BtEwidencjaDelete
        '
        Me.BtEwidencjaDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtEwidencjaDelete.ImageIndex = 3
        Me.BtEwidencjaDelete.ImageList = Me.ImgListBt
        Me.BtEwidencjaDelete.Location = New System.Drawing.Point(629, 272)
        Me.BtEwidencjaDelete.Name = "BtEwidencjaDelete"
        Me.BtEwidencjaDelete.Size = New System.Drawing.Size(110, 33)
        Me.BtEwidencjaDelete.TabIndex = 3
        Me.BtEwidencjaDelete.Tag = "EWIDENCJADELETE"
        Me.BtEwidencjaDelete.Text = "       Usuń ..."
        Me.BtEwidencjaDelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtEwidencjaEdit
        '
        Me.BtEwidencjaEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtEwidencjaEdit.ImageIndex = 2
        Me.BtEwidencjaEdit.ImageList = Me.ImgListBt
        Me.BtEwidencjaEdit.Location = New System.Drawing.Point(629, 69)
        Me.BtEwidencjaEdit.Name = "BtEwidencjaEdit"
        Me.BtEwidencjaEdit.Size = New System.Drawing.Size(110, 33)
        Me.BtEwidencjaEdit.TabIndex = 2
        Me.BtEwidencjaEdit.Tag = "EWIDENCJAEDIT"
        Me.BtEwidencjaEdit.Text = "       Edycja ..."
        Me.BtEwidencjaEdit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtEwidencjaNew
        '
        Me.BtEwidencjaNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtEwidencjaNew.ImageIndex = 1
        Me.BtEwidencjaNew.ImageList = Me.ImgListBt
        Me.BtEwidencjaNew.Location = New System.Drawing.Point(629, 18)
        Me.BtEwidencjaNew.Name = "BtEwidencjaNew"
        Me.BtEwidencjaNew.Size = New System.Drawing.Size(110, 33)
        Me.BtEwidencjaNew.TabIndex = 1
        Me.BtEwidencjaNew.Tag = "EWIDENCJANEW"
        Me.BtEwidencjaNew.Text = "       Nowa ..."
        Me.BtEwidencjaNew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ListVEwidencje
        '
        Me.ListVEwidencje.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ListVEwidencjaSymbol, Me.ListVEwidencjeNazwa, Me.CHMaxCount, Me.ListVEwidencjeUlica})
        Me.ListVEwidencje.HideSelection = False
        Me.ListVEwidencje.Location = New System.Drawing.Point(10, 18)
        Me.ListVEwidencje.Name = "ListVEwidencje"
        Me.ListVEwidencje.Size = New System.Drawing.Size(613, 287)
        Me.ListVEwidencje.SmallImageList = Me.ImgListV
        Me.ListVEwidencje.TabIndex = 0
        Me.ListVEwidencje.UseCompatibleStateImageBehavior = False
        Me.ListVEwidencje.View = System.Windows.Forms.View.Details
        '
        'ListVEwidencjaSymbol
        '
        Me.ListVEwidencjaSymbol.Text = "Symbol"
        Me.ListVEwidencjaSymbol.Width = 130
        '
        'ListVEwidencjeNazwa
        '
        Me.ListVEwidencjeNazwa.Text = "Nazwa"
        Me.ListVEwidencjeNazwa.Width = 270
        '
        'CHMaxCount
        '
        Me.CHMaxCount.Text = "Maks. ilość zasobów"
        Me.CHMaxCount.Width = 100
        '
        'ListVEwidencjeUlica
        '
        Me.ListVEwidencjeUlica.Text = "Ulica"
        Me.ListVEwidencjeUlica.Width = 120
        '
        'frmEwidencje
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(750, 348)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEwidencje"
        Me.Text = "Ewidencje"
        Me.PanelFill.ResumeLayout(False)
        Me.GBoxDatabases.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImgListV As Windows.Forms.ImageList
    Friend WithEvents ImgListBt As Windows.Forms.ImageList
    Friend WithEvents GBoxDatabases As Windows.Forms.GroupBox
    Friend WithEvents BtEwidencjaDelete As Windows.Forms.Button
    Friend WithEvents BtEwidencjaEdit As Windows.Forms.Button
    Friend WithEvents BtEwidencjaNew As Windows.Forms.Button
    Friend WithEvents ListVEwidencje As Windows.Forms.ListView
    Friend WithEvents ListVEwidencjeNazwa As Windows.Forms.ColumnHeader
    Friend WithEvents ListVEwidencjaSymbol As Windows.Forms.ColumnHeader
    Friend WithEvents ListVEwidencjeUlica As Windows.Forms.ColumnHeader
    Friend WithEvents CHMaxCount As System.Windows.Forms.ColumnHeader
End Class
