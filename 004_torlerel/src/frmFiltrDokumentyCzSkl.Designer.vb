<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrDokumentyCzSkl
    Inherits torlerel.frmBaseItem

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltrDokumentyCzSkl))
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.GBoxTop = New System.Windows.Forms.GroupBox()
        Me.RbWybraneSkl = New System.Windows.Forms.RadioButton()
        Me.RbAll = New System.Windows.Forms.RadioButton()
        Me.ImgListV = New System.Windows.Forms.ImageList(Me.components)
        Me.ImgListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlFill = New System.Windows.Forms.Panel()
        Me.GBoxListV = New System.Windows.Forms.GroupBox()
        Me.PnlListV = New System.Windows.Forms.Panel()
        Me.ListV = New System.Windows.Forms.ListView()
        Me.CHNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PnlTBar = New System.Windows.Forms.Panel()
        Me.TBar = New System.Windows.Forms.ToolBar()
        Me.TBarRefresh = New System.Windows.Forms.ToolBarButton()
        Me.TBarSep02 = New System.Windows.Forms.ToolBarButton()
        Me.TBarBtDelete = New System.Windows.Forms.ToolBarButton()
        Me.RbWybraneZest = New System.Windows.Forms.RadioButton()
        Me.PanelFill.SuspendLayout()
        Me.PnlTop.SuspendLayout()
        Me.GBoxTop.SuspendLayout()
        Me.PnlFill.SuspendLayout()
        Me.GBoxListV.SuspendLayout()
        Me.PnlListV.SuspendLayout()
        Me.PnlTBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.PnlFill)
        Me.PanelFill.Controls.Add(Me.PnlTop)
        Me.PanelFill.Size = New System.Drawing.Size(692, 352)
        '
        'PnlTop
        '
        Me.PnlTop.Controls.Add(Me.GBoxTop)
        Me.PnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(692, 70)
        Me.PnlTop.TabIndex = 1
        '
        'GBoxTop
        '
        Me.GBoxTop.Controls.Add(Me.RbWybraneZest)
        Me.GBoxTop.Controls.Add(Me.RbWybraneSkl)
        Me.GBoxTop.Controls.Add(Me.RbAll)
        Me.GBoxTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxTop.Location = New System.Drawing.Point(0, 0)
        Me.GBoxTop.Name = "GBoxTop"
        Me.GBoxTop.Size = New System.Drawing.Size(692, 70)
        Me.GBoxTop.TabIndex = 0
        Me.GBoxTop.TabStop = False
        Me.GBoxTop.Text = "Uwzględnij w wydruku"
        '
        'RbWybraneSkl
        '
        Me.RbWybraneSkl.AutoSize = True
        Me.RbWybraneSkl.Location = New System.Drawing.Point(279, 29)
        Me.RbWybraneSkl.Name = "RbWybraneSkl"
        Me.RbWybraneSkl.Size = New System.Drawing.Size(144, 21)
        Me.RbWybraneSkl.TabIndex = 1
        Me.RbWybraneSkl.TabStop = True
        Me.RbWybraneSkl.Text = "Wybrane składniki"
        Me.RbWybraneSkl.UseVisualStyleBackColor = True
        '
        'RbAll
        '
        Me.RbAll.AutoSize = True
        Me.RbAll.Location = New System.Drawing.Point(42, 29)
        Me.RbAll.Name = "RbAll"
        Me.RbAll.Size = New System.Drawing.Size(211, 21)
        Me.RbAll.TabIndex = 0
        Me.RbAll.TabStop = True
        Me.RbAll.Text = "Wszystkie zestawy i składniki"
        Me.RbAll.UseVisualStyleBackColor = True
        '
        'ImgListV
        '
        Me.ImgListV.ImageStream = CType(resources.GetObject("ImgListV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListV.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListV.Images.SetKeyName(0, "")
        '
        'ImgListTBar
        '
        Me.ImgListTBar.ImageStream = CType(resources.GetObject("ImgListTBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImgListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgListTBar.Images.SetKeyName(0, "New16.ico")
        Me.ImgListTBar.Images.SetKeyName(1, "")
        Me.ImgListTBar.Images.SetKeyName(2, "")
        '
        'PnlFill
        '
        Me.PnlFill.Controls.Add(Me.GBoxListV)
        Me.PnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlFill.Location = New System.Drawing.Point(0, 70)
        Me.PnlFill.Name = "PnlFill"
        Me.PnlFill.Size = New System.Drawing.Size(692, 282)
        Me.PnlFill.TabIndex = 2
        '
        'GBoxListV
        '
        Me.GBoxListV.Controls.Add(Me.PnlListV)
        Me.GBoxListV.Controls.Add(Me.PnlTBar)
        Me.GBoxListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBoxListV.Location = New System.Drawing.Point(0, 0)
        Me.GBoxListV.Name = "GBoxListV"
        Me.GBoxListV.Size = New System.Drawing.Size(692, 282)
        Me.GBoxListV.TabIndex = 1
        Me.GBoxListV.TabStop = False
        Me.GBoxListV.Text = "Wybrane składniki"
        '
        'PnlListV
        '
        Me.PnlListV.Controls.Add(Me.ListV)
        Me.PnlListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlListV.Location = New System.Drawing.Point(3, 44)
        Me.PnlListV.Name = "PnlListV"
        Me.PnlListV.Size = New System.Drawing.Size(686, 235)
        Me.PnlListV.TabIndex = 3
        '
        'ListV
        '
        Me.ListV.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa})
        Me.ListV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListV.HideSelection = False
        Me.ListV.Location = New System.Drawing.Point(0, 0)
        Me.ListV.MultiSelect = False
        Me.ListV.Name = "ListV"
        Me.ListV.Size = New System.Drawing.Size(686, 235)
        Me.ListV.SmallImageList = Me.ImgListV
        Me.ListV.TabIndex = 8
        Me.ListV.UseCompatibleStateImageBehavior = False
        Me.ListV.View = System.Windows.Forms.View.Details
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa"
        Me.CHNazwa.Width = 500
        '
        'PnlTBar
        '
        Me.PnlTBar.Controls.Add(Me.TBar)
        Me.PnlTBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlTBar.Location = New System.Drawing.Point(3, 18)
        Me.PnlTBar.Name = "PnlTBar"
        Me.PnlTBar.Size = New System.Drawing.Size(686, 26)
        Me.PnlTBar.TabIndex = 2
        '
        'TBar
        '
        Me.TBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.TBarRefresh, Me.TBarSep02, Me.TBarBtDelete})
        Me.TBar.Divider = False
        Me.TBar.DropDownArrows = True
        Me.TBar.ImageList = Me.ImgListTBar
        Me.TBar.Location = New System.Drawing.Point(0, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.ShowToolTips = True
        Me.TBar.Size = New System.Drawing.Size(686, 26)
        Me.TBar.TabIndex = 1
        '
        'TBarRefresh
        '
        Me.TBarRefresh.ImageIndex = 0
        Me.TBarRefresh.Name = "TBarRefresh"
        Me.TBarRefresh.Tag = "NEW"
        Me.TBarRefresh.ToolTipText = "Odbuduj listę składników"
        '
        'TBarSep02
        '
        Me.TBarSep02.Name = "TBarSep02"
        Me.TBarSep02.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TBarBtDelete
        '
        Me.TBarBtDelete.ImageIndex = 2
        Me.TBarBtDelete.Name = "TBarBtDelete"
        Me.TBarBtDelete.Tag = "DELETE"
        '
        'RbWybraneZest
        '
        Me.RbWybraneZest.AutoSize = True
        Me.RbWybraneZest.Location = New System.Drawing.Point(452, 29)
        Me.RbWybraneZest.Name = "RbWybraneZest"
        Me.RbWybraneZest.Size = New System.Drawing.Size(212, 21)
        Me.RbWybraneZest.TabIndex = 2
        Me.RbWybraneZest.TabStop = True
        Me.RbWybraneZest.Text = "Wybrane zestawy składników"
        Me.RbWybraneZest.UseVisualStyleBackColor = True
        '
        'frmFiltrDokumentyCzSkl
        '
        Me.Buttons = "OK;CLOSE"
        Me.ClientSize = New System.Drawing.Size(692, 389)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFiltrDokumentyCzSkl"
        Me.Text = "Kryteria wydruku"
        Me.PanelFill.ResumeLayout(False)
        Me.PnlTop.ResumeLayout(False)
        Me.GBoxTop.ResumeLayout(False)
        Me.GBoxTop.PerformLayout()
        Me.PnlFill.ResumeLayout(False)
        Me.GBoxListV.ResumeLayout(False)
        Me.PnlListV.ResumeLayout(False)
        Me.PnlTBar.ResumeLayout(False)
        Me.PnlTBar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents ImgListV As System.Windows.Forms.ImageList
    Friend WithEvents ImgListTBar As System.Windows.Forms.ImageList
    Friend WithEvents PnlFill As System.Windows.Forms.Panel
    Friend WithEvents GBoxListV As System.Windows.Forms.GroupBox
    Friend WithEvents PnlListV As System.Windows.Forms.Panel
    Friend WithEvents ListV As System.Windows.Forms.ListView
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents PnlTBar As System.Windows.Forms.Panel
    Friend WithEvents TBar As System.Windows.Forms.ToolBar
    Friend WithEvents TBarBtNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarSep02 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TBarBtDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents GBoxTop As System.Windows.Forms.GroupBox
    Friend WithEvents RbWybraneSkl As System.Windows.Forms.RadioButton
    Friend WithEvents RbAll As System.Windows.Forms.RadioButton
    Friend WithEvents TBarRefresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents RbWybraneZest As System.Windows.Forms.RadioButton
End Class
