Partial Class frmRodzajOdsetek
    Inherits torlerel.frmBaseDbItem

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

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblNazwa As System.Windows.Forms.Label
    Friend WithEvents TxtNazwa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents CHDataOd As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDataDo As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHStopa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImgListCtx As System.Windows.Forms.ImageList
    Friend WithEvents CtxMnuListV As PVContextMenu
    Friend CtxMnuListVNew As PVContextMenu.CMenuItem
    Friend CtxMnuListVOpen As PVContextMenu.CMenuItem
    Friend CtxMnuListVSep01 As PVContextMenu.CMenuItem
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend CtxMnuListVDelete As PVContextMenu.CMenuItem

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRodzajOdsetek))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHDataOd = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHDataDo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CHStopa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CtxMnuListV = New PVContextMenu()
        Me.ImgListCtx = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuListVNew = New PVContextMenu.CMenuItem()
        Me.CtxMnuListVOpen = New PVContextMenu.CMenuItem()
        Me.CtxMnuListVSep01 = New PVContextMenu.CMenuItem()
        Me.CtxMnuListVDelete = New PVContextMenu.CMenuItem()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNazwa = New System.Windows.Forms.TextBox()
        Me.LblNazwa = New System.Windows.Forms.Label()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(505, 349)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ListV)
        Me.GBox.Controls.Add(Me.Label1)
        Me.GBox.Controls.Add(Me.TxtNazwa)
        Me.GBox.Controls.Add(Me.LblNazwa)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(505, 349)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHDataOd, Me.CHDataDo, Me.CHStopa})
        Me.ListV.ContextMenu = Me.CtxMnuListV
        Me.ListV.FullRowSelect = True
        Me.ListV.Location = New System.Drawing.Point(14, 106)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(476, 185)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 3
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHDataOd
        '
        Me.CHDataOd.Text = "Od dnia"
        Me.CHDataOd.Width = 110
        '
        'CHDataDo
        '
        Me.CHDataDo.Text = "Do dnia"
        Me.CHDataDo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHDataDo.Width = 110
        '
        'CHStopa
        '
        Me.CHStopa.Text = "Roczna stopa [%]"
        Me.CHStopa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHStopa.Width = 130
        '
        'CtxMnuListV
        '
        Me.CtxMnuListV.ImageList = Me.ImgListCtx
        Me.CtxMnuListV.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuListVNew, Me.CtxMnuListVOpen, Me.CtxMnuListVSep01, Me.CtxMnuListVDelete})
        '
        'ImgListCtx
        '
        Me.ImgListCtx.ImageStream = CType(resources.GetObject("ImgListCtx.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListCtx.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListCtx.Images.SetKeyName(0, "")
        Me.ImgListCtx.Images.SetKeyName(1, "")
        Me.ImgListCtx.Images.SetKeyName(2, "")
        '
        'CtxMnuListVNew
        '
        Me.CtxMnuListVNew.ImageIndex = 0
        Me.CtxMnuListVNew.Index = 0
        Me.CtxMnuListVNew.OwnerDraw = True
        Me.CtxMnuListVNew.Tag = "NEW"
        Me.CtxMnuListVNew.Text = "Dodaj ..."
        '
        'CtxMnuListVOpen
        '
        Me.CtxMnuListVOpen.ImageIndex = 1
        Me.CtxMnuListVOpen.Index = 1
        Me.CtxMnuListVOpen.OwnerDraw = True
        Me.CtxMnuListVOpen.Tag = "OPEN"
        Me.CtxMnuListVOpen.Text = "Edycja ..."
        '
        'CtxMnuListVSep01
        '
        Me.CtxMnuListVSep01.Index = 2
        Me.CtxMnuListVSep01.Tag = ""
        Me.CtxMnuListVSep01.Text = "-"
        '
        'CtxMnuListVDelete
        '
        Me.CtxMnuListVDelete.ImageIndex = 2
        Me.CtxMnuListVDelete.Index = 3
        Me.CtxMnuListVDelete.OwnerDraw = True
        Me.CtxMnuListVDelete.Tag = "DELETE"
        Me.CtxMnuListVDelete.Text = "Usuń ..."
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Stopy"
        '
        'TxtNazwa
        '
        Me.TxtNazwa.Location = New System.Drawing.Point(14, 42)
        Me.TxtNazwa.MaxLength = 100
        Me.TxtNazwa.Name = "TxtNazwa"
        Me.TxtNazwa.Size = New System.Drawing.Size(476, 22)
        Me.TxtNazwa.TabIndex = 1
        Me.TxtNazwa.Tag = "DEFAULT"
        '
        'LblNazwa
        '
        Me.LblNazwa.Location = New System.Drawing.Point(14, 23)
        Me.LblNazwa.Name = "LblNazwa"
        Me.LblNazwa.Size = New System.Drawing.Size(120, 14)
        Me.LblNazwa.TabIndex = 0
        Me.LblNazwa.Text = "Nazwa"
        '
        'frmRodzajOdsetek
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(505, 349)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRodzajOdsetek"
        Me.Text = "Rodzaj odsetek"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
