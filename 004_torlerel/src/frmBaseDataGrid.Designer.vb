<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBaseDataGrid
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Public WithEvents PnlTopControls As System.Windows.Forms.Panel
    Friend WithEvents BaseDataView As System.Data.DataView
	Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Public WithEvents PnlBottomControls As System.Windows.Forms.Panel
    Friend WithEvents PnlGrd As System.Windows.Forms.Panel
    Friend WithEvents DtGrid As PVReadOnlyDataGrid
    Friend WithEvents BaseToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents BaseToolStripBtOk As System.Windows.Forms.ToolStripButton
    Friend WithEvents BaseToolStripBtSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BaseToolStripBtClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents BaseToolStripBtSep02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BaseToolStripBtOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents BaseToolStripBtSep03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BaseToolStripBtDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents BaseToolStripBtFiltr As System.Windows.Forms.ToolStripButton
    Friend WithEvents BaseToolStripBtPrint As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BaseToolStripBtExt As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BaseCtxMnuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BaseToolStripMnuItemNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BaseToolStripMnuItemOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BaseToolStripMnuItemSep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BaseToolStripMnuItemDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BaseToolStripMnuItemSep02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BaseToolStripMnuItemFiltr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BaseToolStripMnuItemExt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BaseToolStripMnuItemPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BaseToolStripBtNew As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BaseToolStripPrint As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BaseToolStripExt As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BaseToolStripBtSep04 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BaseToolStripMnuItemSep03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BaseToolStripNew As System.Windows.Forms.ContextMenuStrip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PnlTBar = New System.Windows.Forms.Panel()
        Me.BaseToolStrip = New System.Windows.Forms.ToolStrip()
        Me.BaseToolStripBtOk = New System.Windows.Forms.ToolStripButton()
        Me.BaseToolStripBtSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.BaseToolStripBtClose = New System.Windows.Forms.ToolStripButton()
        Me.BaseToolStripBtSep02 = New System.Windows.Forms.ToolStripSeparator()
        Me.BaseToolStripBtNew = New System.Windows.Forms.ToolStripDropDownButton()
        Me.BaseToolStripNew = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BaseToolStripBtOpen = New System.Windows.Forms.ToolStripButton()
        Me.BaseToolStripBtSep03 = New System.Windows.Forms.ToolStripSeparator()
        Me.BaseToolStripBtDelete = New System.Windows.Forms.ToolStripButton()
        Me.BaseToolStripBtSep04 = New System.Windows.Forms.ToolStripSeparator()
        Me.BaseToolStripBtFiltr = New System.Windows.Forms.ToolStripButton()
        Me.BaseToolStripBtPrint = New System.Windows.Forms.ToolStripDropDownButton()
        Me.BaseToolStripPrint = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BaseToolStripMnuItemPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.BaseToolStripBtExt = New System.Windows.Forms.ToolStripDropDownButton()
        Me.BaseToolStripExt = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BaseToolStripMnuItemExt = New System.Windows.Forms.ToolStripMenuItem()
        Me.BaseToolStripMnuItemNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.PnlTopControls = New System.Windows.Forms.Panel()
        Me.BaseDataView = New System.Data.DataView()
        Me.PnlBottomControls = New System.Windows.Forms.Panel()
        Me.PnlGrd = New System.Windows.Forms.Panel()
        Me.BaseCtxMnuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BaseToolStripMnuItemOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.BaseToolStripMnuItemSep01 = New System.Windows.Forms.ToolStripSeparator()
        Me.BaseToolStripMnuItemDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.BaseToolStripMnuItemSep02 = New System.Windows.Forms.ToolStripSeparator()
        Me.BaseToolStripMnuItemFiltr = New System.Windows.Forms.ToolStripMenuItem()
        Me.BaseToolStripMnuItemSep03 = New System.Windows.Forms.ToolStripSeparator()
        Me.DtGrid = New torlerel.PVReadOnlyDataGrid()
        Me.PnlTBar.SuspendLayout()
        Me.BaseToolStrip.SuspendLayout()
        CType(Me.BaseDataView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlGrd.SuspendLayout()
        Me.BaseCtxMnuStrip.SuspendLayout()
        CType(Me.DtGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.BaseToolStrip)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(0, 0)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Size = New System.Drawing.Size(735, 29)
        Me.PnlTBar.TabIndex = 0
        '
        'BaseToolStrip
        '
        Me.BaseToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BaseToolStripBtOk, Me.BaseToolStripBtSep01, Me.BaseToolStripBtClose, Me.BaseToolStripBtSep02, Me.BaseToolStripBtNew, Me.BaseToolStripBtOpen, Me.BaseToolStripBtSep03, Me.BaseToolStripBtDelete, Me.BaseToolStripBtSep04, Me.BaseToolStripBtFiltr, Me.BaseToolStripBtPrint, Me.BaseToolStripBtExt})
        Me.BaseToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.BaseToolStrip.Name = "BaseToolStrip"
        Me.BaseToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.BaseToolStrip.Size = New System.Drawing.Size(735, 25)
        Me.BaseToolStrip.TabIndex = 0
        '
        'BaseToolStripBtOk
        '
        Me.BaseToolStripBtOk.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BaseToolStripBtOk.Image = Global.torlerel.My.Resources.Resources.Ok
        Me.BaseToolStripBtOk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BaseToolStripBtOk.Name = "BaseToolStripBtOk"
        Me.BaseToolStripBtOk.Size = New System.Drawing.Size(29, 22)
        Me.BaseToolStripBtOk.Tag = "OK"
        Me.BaseToolStripBtOk.Text = "Ok"
        '
        'BaseToolStripBtSep01
        '
        Me.BaseToolStripBtSep01.Name = "BaseToolStripBtSep01"
        Me.BaseToolStripBtSep01.Size = New System.Drawing.Size(6, 25)
        '
        'BaseToolStripBtClose
        '
        Me.BaseToolStripBtClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BaseToolStripBtClose.Image = Global.torlerel.My.Resources.Resources.Close16
        Me.BaseToolStripBtClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BaseToolStripBtClose.Name = "BaseToolStripBtClose"
        Me.BaseToolStripBtClose.Size = New System.Drawing.Size(29, 22)
        Me.BaseToolStripBtClose.Tag = "CLOSE"
        Me.BaseToolStripBtClose.Text = "Zamknij"
        '
        'BaseToolStripBtSep02
        '
        Me.BaseToolStripBtSep02.Name = "BaseToolStripBtSep02"
        Me.BaseToolStripBtSep02.Size = New System.Drawing.Size(6, 25)
        '
        'BaseToolStripBtNew
        '
        Me.BaseToolStripBtNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BaseToolStripBtNew.DropDown = Me.BaseToolStripNew
        Me.BaseToolStripBtNew.Image = Global.torlerel.My.Resources.Resources._New
        Me.BaseToolStripBtNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BaseToolStripBtNew.Name = "BaseToolStripBtNew"
        Me.BaseToolStripBtNew.Size = New System.Drawing.Size(30, 22)
        Me.BaseToolStripBtNew.Tag = "NEW"
        Me.BaseToolStripBtNew.Text = "Dodaj"
        '
        'BaseToolStripNew
        '
        Me.BaseToolStripNew.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.BaseToolStripNew.Name = "BaseToolStripNew"
        Me.BaseToolStripNew.OwnerItem = Me.BaseToolStripBtNew
        Me.BaseToolStripNew.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.BaseToolStripNew.Size = New System.Drawing.Size(61, 4)
        '
        'BaseToolStripBtOpen
        '
        Me.BaseToolStripBtOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BaseToolStripBtOpen.Image = Global.torlerel.My.Resources.Resources.Open16
        Me.BaseToolStripBtOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BaseToolStripBtOpen.Name = "BaseToolStripBtOpen"
        Me.BaseToolStripBtOpen.Size = New System.Drawing.Size(29, 22)
        Me.BaseToolStripBtOpen.Tag = "OPEN"
        Me.BaseToolStripBtOpen.Text = "Edycja"
        '
        'BaseToolStripBtSep03
        '
        Me.BaseToolStripBtSep03.Name = "BaseToolStripBtSep03"
        Me.BaseToolStripBtSep03.Size = New System.Drawing.Size(6, 25)
        '
        'BaseToolStripBtDelete
        '
        Me.BaseToolStripBtDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BaseToolStripBtDelete.Image = Global.torlerel.My.Resources.Resources.Delete16
        Me.BaseToolStripBtDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BaseToolStripBtDelete.Name = "BaseToolStripBtDelete"
        Me.BaseToolStripBtDelete.Size = New System.Drawing.Size(29, 22)
        Me.BaseToolStripBtDelete.Tag = "DELETE"
        Me.BaseToolStripBtDelete.Text = "Usuń"
        '
        'BaseToolStripBtSep04
        '
        Me.BaseToolStripBtSep04.Name = "BaseToolStripBtSep04"
        Me.BaseToolStripBtSep04.Size = New System.Drawing.Size(6, 25)
        '
        'BaseToolStripBtFiltr
        '
        Me.BaseToolStripBtFiltr.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BaseToolStripBtFiltr.Image = Global.torlerel.My.Resources.Resources.Filtr16
        Me.BaseToolStripBtFiltr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BaseToolStripBtFiltr.Name = "BaseToolStripBtFiltr"
        Me.BaseToolStripBtFiltr.Size = New System.Drawing.Size(29, 22)
        Me.BaseToolStripBtFiltr.Tag = "FILTR"
        Me.BaseToolStripBtFiltr.Text = "Kryteria"
        '
        'BaseToolStripBtPrint
        '
        Me.BaseToolStripBtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BaseToolStripBtPrint.DropDown = Me.BaseToolStripPrint
        Me.BaseToolStripBtPrint.Image = Global.torlerel.My.Resources.Resources.Print
        Me.BaseToolStripBtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BaseToolStripBtPrint.Name = "BaseToolStripBtPrint"
        Me.BaseToolStripBtPrint.Size = New System.Drawing.Size(30, 22)
        Me.BaseToolStripBtPrint.Tag = "PRINT"
        Me.BaseToolStripBtPrint.Text = "Drukuj"
        '
        'BaseToolStripPrint
        '
        Me.BaseToolStripPrint.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.BaseToolStripPrint.Name = "BaseCtxMnuStripPrint"
        Me.BaseToolStripPrint.OwnerItem = Me.BaseToolStripMnuItemPrint
        Me.BaseToolStripPrint.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.BaseToolStripPrint.Size = New System.Drawing.Size(61, 4)
        '
        'BaseToolStripMnuItemPrint
        '
        Me.BaseToolStripMnuItemPrint.DropDown = Me.BaseToolStripPrint
        Me.BaseToolStripMnuItemPrint.Image = Global.torlerel.My.Resources.Resources.Print
        Me.BaseToolStripMnuItemPrint.Name = "BaseToolStripMnuItemPrint"
        Me.BaseToolStripMnuItemPrint.Size = New System.Drawing.Size(210, 24)
        Me.BaseToolStripMnuItemPrint.Tag = ""
        Me.BaseToolStripMnuItemPrint.Text = "Drukuj"
        '
        'BaseToolStripBtExt
        '
        Me.BaseToolStripBtExt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BaseToolStripBtExt.DropDown = Me.BaseToolStripExt
        Me.BaseToolStripBtExt.Image = Global.torlerel.My.Resources.Resources.Tools16
        Me.BaseToolStripBtExt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BaseToolStripBtExt.Name = "BaseToolStripBtExt"
        Me.BaseToolStripBtExt.Size = New System.Drawing.Size(30, 22)
        '
        'BaseToolStripExt
        '
        Me.BaseToolStripExt.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.BaseToolStripExt.Name = "BaseCtxMnuStripPrint"
        Me.BaseToolStripExt.OwnerItem = Me.BaseToolStripMnuItemExt
        Me.BaseToolStripExt.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.BaseToolStripExt.Size = New System.Drawing.Size(61, 4)
        '
        'BaseToolStripMnuItemExt
        '
        Me.BaseToolStripMnuItemExt.DropDown = Me.BaseToolStripExt
        Me.BaseToolStripMnuItemExt.Image = Global.torlerel.My.Resources.Resources.Tools16
        Me.BaseToolStripMnuItemExt.Name = "BaseToolStripMnuItemExt"
        Me.BaseToolStripMnuItemExt.Size = New System.Drawing.Size(210, 24)
        Me.BaseToolStripMnuItemExt.Text = "Narzędzia"
        '
        'BaseToolStripMnuItemNew
        '
        Me.BaseToolStripMnuItemNew.DropDown = Me.BaseToolStripNew
        Me.BaseToolStripMnuItemNew.Image = Global.torlerel.My.Resources.Resources._New
        Me.BaseToolStripMnuItemNew.Name = "BaseToolStripMnuItemNew"
        Me.BaseToolStripMnuItemNew.Size = New System.Drawing.Size(210, 24)
        Me.BaseToolStripMnuItemNew.Tag = "NEW"
        Me.BaseToolStripMnuItemNew.Text = "Dodaj"
        '
        'PnlTopControls
        '
        Me.PnlTopControls.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTopControls.Location = New System.Drawing.Point(0, 29)
        Me.PnlTopControls.Name = "PnlTopControls"
        Me.PnlTopControls.Size = New System.Drawing.Size(735, 26)
        Me.PnlTopControls.TabIndex = 2
        '
        'BaseDataView
        '
        Me.BaseDataView.AllowDelete = False
        Me.BaseDataView.AllowEdit = False
        Me.BaseDataView.AllowNew = False
        '
        'PnlBottomControls
        '
        Me.PnlBottomControls.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlBottomControls.Location = New System.Drawing.Point(0, 405)
        Me.PnlBottomControls.Name = "PnlBottomControls"
        Me.PnlBottomControls.Size = New System.Drawing.Size(735, 36)
        Me.PnlBottomControls.TabIndex = 6
        '
        'PnlGrd
        '
        Me.PnlGrd.Controls.Add(Me.DtGrid)
        Me.PnlGrd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlGrd.Location = New System.Drawing.Point(0, 55)
        Me.PnlGrd.Name = "PnlGrd"
        Me.PnlGrd.Size = New System.Drawing.Size(735, 350)
        Me.PnlGrd.TabIndex = 7
        '
        'BaseCtxMnuStrip
        '
        Me.BaseCtxMnuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BaseToolStripMnuItemNew, Me.BaseToolStripMnuItemOpen, Me.BaseToolStripMnuItemSep01, Me.BaseToolStripMnuItemDelete, Me.BaseToolStripMnuItemSep02, Me.BaseToolStripMnuItemFiltr, Me.BaseToolStripMnuItemSep03, Me.BaseToolStripMnuItemPrint, Me.BaseToolStripMnuItemExt})
        Me.BaseCtxMnuStrip.Name = "CtxMnuListV"
        Me.BaseCtxMnuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.BaseCtxMnuStrip.Size = New System.Drawing.Size(211, 194)
        '
        'BaseToolStripMnuItemOpen
        '
        Me.BaseToolStripMnuItemOpen.Image = Global.torlerel.My.Resources.Resources.Open16
        Me.BaseToolStripMnuItemOpen.Name = "BaseToolStripMnuItemOpen"
        Me.BaseToolStripMnuItemOpen.Size = New System.Drawing.Size(210, 24)
        Me.BaseToolStripMnuItemOpen.Tag = "OPEN"
        Me.BaseToolStripMnuItemOpen.Text = "Edycja"
        '
        'BaseToolStripMnuItemSep01
        '
        Me.BaseToolStripMnuItemSep01.Name = "BaseToolStripMnuItemSep01"
        Me.BaseToolStripMnuItemSep01.Size = New System.Drawing.Size(207, 6)
        '
        'BaseToolStripMnuItemDelete
        '
        Me.BaseToolStripMnuItemDelete.Image = Global.torlerel.My.Resources.Resources.Delete16
        Me.BaseToolStripMnuItemDelete.Name = "BaseToolStripMnuItemDelete"
        Me.BaseToolStripMnuItemDelete.Size = New System.Drawing.Size(210, 24)
        Me.BaseToolStripMnuItemDelete.Tag = "DELETE"
        Me.BaseToolStripMnuItemDelete.Text = "Usuń"
        '
        'BaseToolStripMnuItemSep02
        '
        Me.BaseToolStripMnuItemSep02.Name = "BaseToolStripMnuItemSep02"
        Me.BaseToolStripMnuItemSep02.Size = New System.Drawing.Size(207, 6)
        '
        'BaseToolStripMnuItemFiltr
        '
        Me.BaseToolStripMnuItemFiltr.Image = Global.torlerel.My.Resources.Resources.Filtr16
        Me.BaseToolStripMnuItemFiltr.Name = "BaseToolStripMnuItemFiltr"
        Me.BaseToolStripMnuItemFiltr.Size = New System.Drawing.Size(210, 24)
        Me.BaseToolStripMnuItemFiltr.Tag = "FILTR"
        Me.BaseToolStripMnuItemFiltr.Text = "Kryteria"
        '
        'BaseToolStripMnuItemSep03
        '
        Me.BaseToolStripMnuItemSep03.Name = "BaseToolStripMnuItemSep03"
        Me.BaseToolStripMnuItemSep03.Size = New System.Drawing.Size(207, 6)
        '
        'DtGrid
        '
        Me.DtGrid.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DtGrid.CaptionVisible = False
        Me.DtGrid.DataMember = ""
        Me.DtGrid.DataSource = Me.BaseDataView
        Me.DtGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtGrid.FullRowSelect = True
        Me.DtGrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DtGrid.IsEditable = False
        Me.DtGrid.Location = New System.Drawing.Point(0, 0)
        Me.DtGrid.Name = "DtGrid"
        Me.DtGrid.RowHeadersVisible = False
        Me.DtGrid.Size = New System.Drawing.Size(735, 350)
        Me.DtGrid.TabIndex = 0
        '
        'frmBaseDataGrid
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(735, 441)
        Me.Controls.Add(Me.PnlGrd)
        Me.Controls.Add(Me.PnlBottomControls)
        Me.Controls.Add(Me.PnlTopControls)
        Me.Controls.Add(Me.PnlTBar)
        Me.Name = "frmBaseDataGrid"
        Me.ShowInTaskbar = False
        Me.Text = "frmBaseDataGrid"
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.BaseToolStrip.ResumeLayout(False)
        Me.BaseToolStrip.PerformLayout()
        CType(Me.BaseDataView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlGrd.ResumeLayout(False)
        Me.BaseCtxMnuStrip.ResumeLayout(False)
        CType(Me.DtGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
