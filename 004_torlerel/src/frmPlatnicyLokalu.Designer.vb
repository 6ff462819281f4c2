<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlatnicyLokalu
    Inherits torlerel.frmBaseItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents TBar As System.Windows.Forms.ToolBar
    Friend WithEvents TBarNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSep01 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImgListTb As System.Windows.Forms.ImageList
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents CHDataOd As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHDataDo As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHPlatnik As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHWlasciciel As System.Windows.Forms.ColumnHeader
    Friend WithEvents CtxMnu As torlerel.PVContextMenu
    Friend CtxMnuNew As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuOpen As torlerel.PVContextMenu.CMenuItem
    Friend CtxMnuSep01 As torlerel.PVContextMenu.CMenuItem
    Friend WithEvents CHOdbiorca As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChkInneKontoWn As System.Windows.Forms.ColumnHeader
    Friend CtxMnuDelete As torlerel.PVContextMenu.CMenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlatnicyLokalu))
        Me.GBox = New System.Windows.Forms.GroupBox
        Me.ListV = New System.Windows.Forms.ListView
        Me.CHDataOd = New System.Windows.Forms.ColumnHeader
        Me.CHDataDo = New System.Windows.Forms.ColumnHeader
        Me.CHPlatnik = New System.Windows.Forms.ColumnHeader
        Me.CHWlasciciel = New System.Windows.Forms.ColumnHeader
        Me.CHOdbiorca = New System.Windows.Forms.ColumnHeader
        Me.CtxMnu = New torlerel.PVContextMenu
        Me.ImgListTb = New System.Windows.Forms.ImageList(Me.components)
        Me.CtxMnuNew = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuOpen = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuSep01 = New torlerel.PVContextMenu.CMenuItem
        Me.CtxMnuDelete = New torlerel.PVContextMenu.CMenuItem
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTBar = New System.Windows.Forms.Panel
        Me.TBar = New System.Windows.Forms.ToolBar
        Me.TBarNew = New System.Windows.Forms.ToolBarButton
        Me.TBarOpen = New System.Windows.Forms.ToolBarButton
        Me.TBarSep01 = New System.Windows.Forms.ToolBarButton
        Me.TBarDelete = New System.Windows.Forms.ToolBarButton
        Me.ChkInneKontoWn = New System.Windows.Forms.ColumnHeader
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(949, 411)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.ListV)
        Me.GBox.Controls.Add(Me.PnlTBar)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(949, 411)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHDataOd, Me.CHDataDo, Me.CHPlatnik, Me.CHWlasciciel, Me.CHOdbiorca, Me.ChkInneKontoWn})
        Me.ListV.ContextMenu = Me.CtxMnu
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.FullRowSelect = True
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(3, 45)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(943, 363)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 4
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHDataOd
        '
        Me.CHDataOd.Text = "Od dnia"
        Me.CHDataOd.Width = 100
        '
        'CHDataDo
        '
        Me.CHDataDo.Text = "Do dnia"
        Me.CHDataDo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CHDataDo.Width = 100
        '
        'CHPlatnik
        '
        Me.CHPlatnik.Text = "Płatnik"
        Me.CHPlatnik.Width = 200
        '
        'CHWlasciciel
        '
        Me.CHWlasciciel.Text = "Właściciel"
        Me.CHWlasciciel.Width = 200
        '
        'CHOdbiorca
        '
        Me.CHOdbiorca.Text = "Odbiorca na fakturze"
        Me.CHOdbiorca.Width = 200
        '
        'CtxMnu
        '
        Me.CtxMnu.ImageList = Me.ImgListTb
        Me.CtxMnu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuNew, Me.CtxMnuOpen, Me.CtxMnuSep01, Me.CtxMnuDelete})
        '
        'ImgListTb
        '
        Me.ImgListTb.ImageStream = CType(resources.GetObject("ImgListTb.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTb.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTb.Images.SetKeyName(0, "")
        Me.ImgListTb.Images.SetKeyName(1, "")
        Me.ImgListTb.Images.SetKeyName(2, "")
        '
        'CtxMnuNew
        '
        Me.CtxMnuNew.ImageIndex = 0
        Me.CtxMnuNew.Index = 0
        Me.CtxMnuNew.OwnerDraw = True
        Me.CtxMnuNew.Tag = "NEW"
        Me.CtxMnuNew.Text = "Nowy płatnik"
        '
        'CtxMnuOpen
        '
        Me.CtxMnuOpen.ImageIndex = 1
        Me.CtxMnuOpen.Index = 1
        Me.CtxMnuOpen.OwnerDraw = True
        Me.CtxMnuOpen.Tag = "OPEN"
        Me.CtxMnuOpen.Text = "Edycja"
        '
        'CtxMnuSep01
        '
        Me.CtxMnuSep01.Index = 2
        Me.CtxMnuSep01.Tag = ""
        Me.CtxMnuSep01.Text = "-"
        '
        'CtxMnuDelete
        '
        Me.CtxMnuDelete.ImageIndex = 2
        Me.CtxMnuDelete.Index = 3
        Me.CtxMnuDelete.OwnerDraw = True
        Me.CtxMnuDelete.Tag = "DELETE"
        Me.CtxMnuDelete.Text = "Usuń"
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBar)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(3, 18)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Size = New System.Drawing.Size(943, 27)
        Me.PnlTBar.TabIndex = 3
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarNew, Me.TBarOpen, Me.TBarSep01, Me.TBarDelete})
        Me.TBar.Divider = False
        Me.TBar.DropDownArrows = True
        Me.TBar.ImageList = Me.ImgListTb
        Me.TBar.Location = New System.Drawing.Point(0, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = True
        Me.TBar.Size = New System.Drawing.Size(943, 26)
        Me.TBar.TabIndex = 2
        '
        'TBarNew
        '
        Me.TBarNew.ImageIndex = 0
        Me.TBarNew.Name = "TBarNew"
        Me.TBarNew.Tag = "NEW"
        Me.TBarNew.ToolTipText = "Nowy płatnik"
        '
        'TBarOpen
        '
        Me.TBarOpen.ImageIndex = 1
        Me.TBarOpen.Name = "TBarOpen"
        Me.TBarOpen.Tag = "OPEN"
        Me.TBarOpen.ToolTipText = "Edycja"
        '
        'TBarSep01
        '
        Me.TBarSep01.Name = "TBarSep01"
        Me.TBarSep01.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarDelete
        '
        Me.TBarDelete.ImageIndex = 2
        Me.TBarDelete.Name = "TBarDelete"
        Me.TBarDelete.Tag = "DELETE"
        Me.TBarDelete.ToolTipText = "Usuń"
        '
        'ChkInneKontoWn
        '
        Me.ChkInneKontoWn.Text = "Inne konto WN"
        Me.ChkInneKontoWn.Width = 100
        '
        'frmPlatnicyLokalu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(949, 448)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPlatnicyLokalu"
        Me.Text = "Płatnicy lokalu"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
