<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelpItem
  Inherits frmBaseDbItem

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
  Friend WithEvents GBox As System.Windows.Forms.GroupBox
  Friend WithEvents LblAkapity As System.Windows.Forms.Label
  Friend WithEvents ListVItems As System.Windows.Forms.ListView
  Friend WithEvents TxtTytul As System.Windows.Forms.TextBox
  Friend WithEvents LblTytul As System.Windows.Forms.Label
  Friend WithEvents TxtItemName As System.Windows.Forms.TextBox
  Friend WithEvents LblItemName As System.Windows.Forms.Label
  Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
  Friend WithEvents TxtSort As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents CtxMnuItems As System.Windows.Forms.ContextMenu
  Friend WithEvents CtxMnuItemsNew As System.Windows.Forms.MenuItem
  Friend WithEvents CtxMnuItemsOpen As System.Windows.Forms.MenuItem
  Friend WithEvents CtxMnuItemsSep01 As System.Windows.Forms.MenuItem
  Friend WithEvents CtxMnuItemsDelete As System.Windows.Forms.MenuItem

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.GBox = New System.Windows.Forms.GroupBox
    Me.TxtSort = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.LblAkapity = New System.Windows.Forms.Label
    Me.ListVItems = New System.Windows.Forms.ListView
    Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
    Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
    Me.CtxMnuItems = New System.Windows.Forms.ContextMenu
    Me.CtxMnuItemsNew = New System.Windows.Forms.MenuItem
    Me.CtxMnuItemsOpen = New System.Windows.Forms.MenuItem
    Me.CtxMnuItemsSep01 = New System.Windows.Forms.MenuItem
    Me.CtxMnuItemsDelete = New System.Windows.Forms.MenuItem
    Me.TxtTytul = New System.Windows.Forms.TextBox
    Me.LblTytul = New System.Windows.Forms.Label
    Me.TxtItemName = New System.Windows.Forms.TextBox
    Me.LblItemName = New System.Windows.Forms.Label
    Me.PanelFill.SuspendLayout()
    Me.GBox.SuspendLayout()
    Me.SuspendLayout()
    '
    'PanelFill
    '
    Me.PanelFill.Controls.Add(Me.GBox)
    Me.PanelFill.Size = New System.Drawing.Size(712, 452)
    '
    'GBox
    '
    Me.GBox.Controls.Add(Me.TxtSort)
    Me.GBox.Controls.Add(Me.Label1)
    Me.GBox.Controls.Add(Me.LblAkapity)
    Me.GBox.Controls.Add(Me.ListVItems)
    Me.GBox.Controls.Add(Me.TxtTytul)
    Me.GBox.Controls.Add(Me.LblTytul)
    Me.GBox.Controls.Add(Me.TxtItemName)
    Me.GBox.Controls.Add(Me.LblItemName)
    Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.GBox.Location = New System.Drawing.Point(0, 0)
    Me.GBox.Name = "GBox"
    Me.GBox.Size = New System.Drawing.Size(712, 452)
    Me.GBox.TabIndex = 1
    Me.GBox.TabStop = False
    '
    'TxtSort
    '
    Me.TxtSort.Location = New System.Drawing.Point(19, 37)
    Me.TxtSort.Name = "TxtSort"
    Me.TxtSort.Size = New System.Drawing.Size(63, 22)
    Me.TxtSort.TabIndex = 9
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(19, 18)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(58, 19)
    Me.Label1.TabIndex = 10
    Me.Label1.Text = "Sort"
    '
    'LblAkapity
    '
    Me.LblAkapity.Location = New System.Drawing.Point(19, 78)
    Me.LblAkapity.Name = "LblAkapity"
    Me.LblAkapity.Size = New System.Drawing.Size(120, 19)
    Me.LblAkapity.TabIndex = 5
    Me.LblAkapity.Text = "Artykuly"
    '
    'ListVItems
    '
    Me.ListVItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader1})
    Me.ListVItems.ContextMenu = Me.CtxMnuItems
    Me.ListVItems.HideSelection = False
    Me.ListVItems.Location = New System.Drawing.Point(19, 97)
    Me.ListVItems.MultiSelect = False
    Me.ListVItems.Name = "ListVItems"
    Me.ListVItems.Size = New System.Drawing.Size(677, 291)
    Me.ListVItems.TabIndex = 4
    Me.ListVItems.UseCompatibleStateImageBehavior = False
    Me.ListVItems.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader2
    '
    Me.ColumnHeader2.Text = "ItemName"
    Me.ColumnHeader2.Width = 150
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = "Nazwa"
    Me.ColumnHeader1.Width = 350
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
    Me.TxtTytul.Location = New System.Drawing.Point(269, 37)
    Me.TxtTytul.Name = "TxtTytul"
    Me.TxtTytul.Size = New System.Drawing.Size(427, 22)
    Me.TxtTytul.TabIndex = 3
    '
    'LblTytul
    '
    Me.LblTytul.Location = New System.Drawing.Point(269, 18)
    Me.LblTytul.Name = "LblTytul"
    Me.LblTytul.Size = New System.Drawing.Size(427, 19)
    Me.LblTytul.TabIndex = 2
    Me.LblTytul.Text = "Tytuł"
    '
    'TxtItemName
    '
    Me.TxtItemName.Location = New System.Drawing.Point(101, 37)
    Me.TxtItemName.Name = "TxtItemName"
    Me.TxtItemName.Size = New System.Drawing.Size(144, 22)
    Me.TxtItemName.TabIndex = 1
    '
    'LblItemName
    '
    Me.LblItemName.Location = New System.Drawing.Point(101, 18)
    Me.LblItemName.Name = "LblItemName"
    Me.LblItemName.Size = New System.Drawing.Size(120, 19)
    Me.LblItemName.TabIndex = 0
    Me.LblItemName.Text = "ItemName"
    '
    'frmHelpItem
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
    Me.ClientSize = New System.Drawing.Size(712, 452)
    Me.Name = "frmHelpItem"
    Me.Text = "Rozdział pomocy"
    Me.PanelFill.ResumeLayout(False)
    Me.GBox.ResumeLayout(False)
    Me.GBox.PerformLayout()
    Me.ResumeLayout(False)

  End Sub

End Class
