<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelpArticle
    Inherits torlerel.frmBaseDbItem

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

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents LblItemName As System.Windows.Forms.Label
    Friend WithEvents LblTytul As System.Windows.Forms.Label
    Friend WithEvents ListVItems As System.Windows.Forms.ListView
    Friend WithEvents LblAkapity As System.Windows.Forms.Label
    Friend WithEvents LblLinked As System.Windows.Forms.Label
    Friend WithEvents ListVLinked As System.Windows.Forms.ListView
    Friend WithEvents TxtTytul As System.Windows.Forms.TextBox
    Friend WithEvents TxtItemName As System.Windows.Forms.TextBox
    Friend WithEvents CtxMnuItems As System.Windows.Forms.ContextMenu
    Friend WithEvents CtxMnuItemsNew As System.Windows.Forms.MenuItem
    Friend WithEvents CtxMnuItemsOpen As System.Windows.Forms.MenuItem
    Friend WithEvents CtxMnuItemsSep01 As System.Windows.Forms.MenuItem
    Friend WithEvents CtxMnuItemsDelete As System.Windows.Forms.MenuItem
    Friend WithEvents CtxMnuLinked As System.Windows.Forms.ContextMenu
    Friend WithEvents CtxMnuLinkedNew As System.Windows.Forms.MenuItem
    Friend WithEvents CtxMnuLinkedOpen As System.Windows.Forms.MenuItem
    Friend WithEvents CtxMnuLinkedSep01 As System.Windows.Forms.MenuItem
    Friend WithEvents CtxMnuLinkedDelete As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TxtSort As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.LblLinked = New System.Windows.Forms.Label()
        Me.ListVLinked = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.CtxMnuLinked = New System.Windows.Forms.ContextMenu()
        Me.CtxMnuLinkedNew = New System.Windows.Forms.MenuItem()
        Me.CtxMnuLinkedOpen = New System.Windows.Forms.MenuItem()
        Me.CtxMnuLinkedSep01 = New System.Windows.Forms.MenuItem()
        Me.CtxMnuLinkedDelete = New System.Windows.Forms.MenuItem()
        Me.LblAkapity = New System.Windows.Forms.Label()
        Me.ListVItems = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.CtxMnuItems = New System.Windows.Forms.ContextMenu()
        Me.CtxMnuItemsNew = New System.Windows.Forms.MenuItem()
        Me.CtxMnuItemsOpen = New System.Windows.Forms.MenuItem()
        Me.CtxMnuItemsSep01 = New System.Windows.Forms.MenuItem()
        Me.CtxMnuItemsDelete = New System.Windows.Forms.MenuItem()
        Me.TxtTytul = New System.Windows.Forms.TextBox()
        Me.LblTytul = New System.Windows.Forms.Label()
        Me.TxtItemName = New System.Windows.Forms.TextBox()
        Me.LblItemName = New System.Windows.Forms.Label()
        Me.TxtSort = New System.Windows.Forms.TextBox()
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(847, 447)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtSort)
        Me.GBox.Controls.Add(Me.LblLinked)
        Me.GBox.Controls.Add(Me.ListVLinked)
        Me.GBox.Controls.Add(Me.LblAkapity)
        Me.GBox.Controls.Add(Me.ListVItems)
        Me.GBox.Controls.Add(Me.TxtTytul)
        Me.GBox.Controls.Add(Me.LblTytul)
        Me.GBox.Controls.Add(Me.TxtItemName)
        Me.GBox.Controls.Add(Me.LblItemName)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(847, 447)
        Me.GBox.TabIndex = 0
        Me.GBox.TabStop = False
        '
        'LblLinked
        '
        Me.LblLinked.Location = New System.Drawing.Point(566, 78)
        Me.LblLinked.Name = "LblLinked"
        Me.LblLinked.Size = New System.Drawing.Size(140, 19)
        Me.LblLinked.TabIndex = 7
        Me.LblLinked.Text = "Połączone artykuły"
        '
        'ListVLinked
        '
        Me.ListVLinked.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListVLinked.ContextMenu = Me.CtxMnuLinked
        Me.ListVLinked.HideSelection = False
        Me.ListVLinked.Location = New System.Drawing.Point(566, 97)
        Me.ListVLinked.MultiSelect = False
        Me.ListVLinked.Name = "ListVLinked"
        Me.ListVLinked.Size = New System.Drawing.Size(269, 291)
        Me.ListVLinked.TabIndex = 6
        Me.ListVLinked.UseCompatibleStateImageBehavior = False
        Me.ListVLinked.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Nazwa"
        Me.ColumnHeader4.Width = 150
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Item name"
        Me.ColumnHeader5.Width = 100
        '
        'CtxMnuLinked
        '
        Me.CtxMnuLinked.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuLinkedNew, Me.CtxMnuLinkedOpen, Me.CtxMnuLinkedSep01, Me.CtxMnuLinkedDelete})
        '
        'CtxMnuLinkedNew
        '
        Me.CtxMnuLinkedNew.Index = 0
        Me.CtxMnuLinkedNew.Text = "Dodaj"
        '
        'CtxMnuLinkedOpen
        '
        Me.CtxMnuLinkedOpen.Index = 1
        Me.CtxMnuLinkedOpen.Text = "Edycja"
        '
        'CtxMnuLinkedSep01
        '
        Me.CtxMnuLinkedSep01.Index = 2
        Me.CtxMnuLinkedSep01.Text = "-"
        '
        'CtxMnuLinkedDelete
        '
        Me.CtxMnuLinkedDelete.Index = 3
        Me.CtxMnuLinkedDelete.Text = "Usuń"
        '
        'LblAkapity
        '
        Me.LblAkapity.Location = New System.Drawing.Point(19, 78)
        Me.LblAkapity.Name = "LblAkapity"
        Me.LblAkapity.Size = New System.Drawing.Size(120, 19)
        Me.LblAkapity.TabIndex = 5
        Me.LblAkapity.Text = "Akapity"
        '
        'ListVItems
        '
        Me.ListVItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListVItems.ContextMenu = Me.CtxMnuItems
        Me.ListVItems.HideSelection = False
        Me.ListVItems.Location = New System.Drawing.Point(19, 97)
        Me.ListVItems.MultiSelect = False
        Me.ListVItems.Name = "ListVItems"
        Me.ListVItems.Size = New System.Drawing.Size(528, 291)
        Me.ListVItems.TabIndex = 4
        Me.ListVItems.UseCompatibleStateImageBehavior = False
        Me.ListVItems.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nazwa"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "ItemName"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Text"
        Me.ColumnHeader3.Width = 200
        '
        'CtxMnuItems
        '
        Me.CtxMnuItems.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CtxMnuItemsNew, Me.CtxMnuItemsOpen, Me.CtxMnuItemsSep01, Me.CtxMnuItemsDelete})
        '
        'CtxMnuItemsNew
        '
        Me.CtxMnuItemsNew.Index = 0
        Me.CtxMnuItemsNew.Text = "Dodaj"
        '
        'CtxMnuItemsOpen
        '
        Me.CtxMnuItemsOpen.Index = 1
        Me.CtxMnuItemsOpen.Text = "Edycja"
        '
        'CtxMnuItemsSep01
        '
        Me.CtxMnuItemsSep01.Index = 2
        Me.CtxMnuItemsSep01.Text = "-"
        '
        'CtxMnuItemsDelete
        '
        Me.CtxMnuItemsDelete.Index = 3
        Me.CtxMnuItemsDelete.Text = "Usuń"
        '
        'TxtTytul
        '
        Me.TxtTytul.Location = New System.Drawing.Point(187, 37)
        Me.TxtTytul.Name = "TxtTytul"
        Me.TxtTytul.Size = New System.Drawing.Size(576, 22)
        Me.TxtTytul.TabIndex = 3
        '
        'LblTytul
        '
        Me.LblTytul.Location = New System.Drawing.Point(187, 18)
        Me.LblTytul.Name = "LblTytul"
        Me.LblTytul.Size = New System.Drawing.Size(576, 19)
        Me.LblTytul.TabIndex = 2
        Me.LblTytul.Text = "Tytuł"
        '
        'TxtItemName
        '
        Me.TxtItemName.Location = New System.Drawing.Point(19, 37)
        Me.TxtItemName.Name = "TxtItemName"
        Me.TxtItemName.Size = New System.Drawing.Size(144, 22)
        Me.TxtItemName.TabIndex = 1
        '
        'LblItemName
        '
        Me.LblItemName.Location = New System.Drawing.Point(19, 18)
        Me.LblItemName.Name = "LblItemName"
        Me.LblItemName.Size = New System.Drawing.Size(120, 19)
        Me.LblItemName.TabIndex = 0
        Me.LblItemName.Text = "ItemName"
        '
        'TxtSort
        '
        Me.TxtSort.Location = New System.Drawing.Point(769, 37)
        Me.TxtSort.MaxLength = 3
        Me.TxtSort.Name = "TxtSort"
        Me.TxtSort.Size = New System.Drawing.Size(66, 22)
        Me.TxtSort.TabIndex = 8
        Me.TxtSort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmHelpArticle
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(847, 447)
        Me.Name = "frmHelpArticle"
        Me.Text = "Artykuł pomocy"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
