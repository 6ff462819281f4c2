<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserSecurityRoles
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

    Friend WithEvents GBox As System.Windows.Forms.GroupBox
    Friend WithEvents CHNazwa As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListVUserRoles As System.Windows.Forms.ListView
    Friend WithEvents BtAddRole As System.Windows.Forms.Button
    Friend WithEvents BtRemoveRole As System.Windows.Forms.Button
    Friend WithEvents ListVRoles As System.Windows.Forms.ListView
    Friend WithEvents LblUserRoles As System.Windows.Forms.Label
    Friend WithEvents LblRoles As System.Windows.Forms.Label
    Friend WithEvents GBoxPrawaUserRole As System.Windows.Forms.GroupBox
    Friend WithEvents ChkUserRoleView As System.Windows.Forms.CheckBox
    Friend WithEvents ChkUserRoleAdd As System.Windows.Forms.CheckBox
    Friend WithEvents ChkUserRoleUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents ChkUserRoleDelete As System.Windows.Forms.CheckBox
    Friend WithEvents GBoxPrawaRole As System.Windows.Forms.GroupBox
    Friend WithEvents ChkRoleDelete As System.Windows.Forms.CheckBox
    Friend WithEvents ChkRoleUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents ChkRoleAdd As System.Windows.Forms.CheckBox
    Friend WithEvents ChkRoleView As System.Windows.Forms.CheckBox
    Friend WithEvents LblUserUprawnienia As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RbUserRoleAllUsers As System.Windows.Forms.RadioButton
    Friend WithEvents RbUserRoleOnlyUser As System.Windows.Forms.RadioButton
    Friend WithEvents RbRoleOnlyUser As System.Windows.Forms.RadioButton
    Friend WithEvents RbRoleAllUsers As System.Windows.Forms.RadioButton
    Friend WithEvents TxtUserRoleDescription As System.Windows.Forms.Label
    Friend WithEvents TxtRoleDescription As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUserSecurityRoles))
        Me.GBox = New System.Windows.Forms.GroupBox()
        Me.TxtRoleDescription = New System.Windows.Forms.Label()
        Me.TxtUserRoleDescription = New System.Windows.Forms.Label()
        Me.GBoxPrawaRole = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RbRoleOnlyUser = New System.Windows.Forms.RadioButton()
        Me.RbRoleAllUsers = New System.Windows.Forms.RadioButton()
        Me.ChkRoleDelete = New System.Windows.Forms.CheckBox()
        Me.ChkRoleUpdate = New System.Windows.Forms.CheckBox()
        Me.ChkRoleAdd = New System.Windows.Forms.CheckBox()
        Me.ChkRoleView = New System.Windows.Forms.CheckBox()
        Me.GBoxPrawaUserRole = New System.Windows.Forms.GroupBox()
        Me.LblUserUprawnienia = New System.Windows.Forms.Label()
        Me.RbUserRoleOnlyUser = New System.Windows.Forms.RadioButton()
        Me.RbUserRoleAllUsers = New System.Windows.Forms.RadioButton()
        Me.ChkUserRoleDelete = New System.Windows.Forms.CheckBox()
        Me.ChkUserRoleUpdate = New System.Windows.Forms.CheckBox()
        Me.ChkUserRoleAdd = New System.Windows.Forms.CheckBox()
        Me.ChkUserRoleView = New System.Windows.Forms.CheckBox()
        Me.LblRoles = New System.Windows.Forms.Label()
        Me.LblUserRoles = New System.Windows.Forms.Label()
        Me.ListVRoles = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BtRemoveRole = New System.Windows.Forms.Button()
        Me.BtAddRole = New System.Windows.Forms.Button()
        Me.ListVUserRoles = New System.Windows.Forms.ListView()
        Me.CHNazwa = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PanelFill.SuspendLayout()
        Me.GBox.SuspendLayout()
        Me.GBoxPrawaRole.SuspendLayout()
        Me.GBoxPrawaUserRole.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.GBox)
        Me.PanelFill.Size = New System.Drawing.Size(758, 460)
        '
        'GBox
        '
        Me.GBox.Controls.Add(Me.TxtRoleDescription)
        Me.GBox.Controls.Add(Me.TxtUserRoleDescription)
        Me.GBox.Controls.Add(Me.GBoxPrawaRole)
        Me.GBox.Controls.Add(Me.GBoxPrawaUserRole)
        Me.GBox.Controls.Add(Me.LblRoles)
        Me.GBox.Controls.Add(Me.LblUserRoles)
        Me.GBox.Controls.Add(Me.ListVRoles)
        Me.GBox.Controls.Add(Me.BtRemoveRole)
        Me.GBox.Controls.Add(Me.BtAddRole)
        Me.GBox.Controls.Add(Me.ListVUserRoles)
        Me.GBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GBox.Location = New System.Drawing.Point(0, 0)
        Me.GBox.Name = "GBox"
        Me.GBox.Size = New System.Drawing.Size(758, 460)
        Me.GBox.TabIndex = 100
        Me.GBox.TabStop = False
        '
        'TxtRoleDescription
        '
        Me.TxtRoleDescription.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtRoleDescription.Location = New System.Drawing.Point(432, 185)
        Me.TxtRoleDescription.Name = "TxtRoleDescription"
        Me.TxtRoleDescription.Size = New System.Drawing.Size(312, 32)
        Me.TxtRoleDescription.TabIndex = 7
        Me.TxtRoleDescription.Text = "-"
        Me.TxtRoleDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtUserRoleDescription
        '
        Me.TxtUserRoleDescription.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtUserRoleDescription.Location = New System.Drawing.Point(14, 185)
        Me.TxtUserRoleDescription.Name = "TxtUserRoleDescription"
        Me.TxtUserRoleDescription.Size = New System.Drawing.Size(312, 32)
        Me.TxtUserRoleDescription.TabIndex = 6
        Me.TxtUserRoleDescription.Text = "-"
        Me.TxtUserRoleDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GBoxPrawaRole
        '
        Me.GBoxPrawaRole.Controls.Add(Me.Label1)
        Me.GBoxPrawaRole.Controls.Add(Me.RbRoleOnlyUser)
        Me.GBoxPrawaRole.Controls.Add(Me.RbRoleAllUsers)
        Me.GBoxPrawaRole.Controls.Add(Me.ChkRoleDelete)
        Me.GBoxPrawaRole.Controls.Add(Me.ChkRoleUpdate)
        Me.GBoxPrawaRole.Controls.Add(Me.ChkRoleAdd)
        Me.GBoxPrawaRole.Controls.Add(Me.ChkRoleView)
        Me.GBoxPrawaRole.Location = New System.Drawing.Point(432, 226)
        Me.GBoxPrawaRole.Name = "GBoxPrawaRole"
        Me.GBoxPrawaRole.Size = New System.Drawing.Size(312, 212)
        Me.GBoxPrawaRole.TabIndex = 3
        Me.GBoxPrawaRole.TabStop = False
        Me.GBoxPrawaRole.Text = "Przypisz z uprawnieniami"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 126)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(277, 22)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Dotyczy zapisów dokonanych przez:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'RbRoleOnlyUser
        '
        Me.RbRoleOnlyUser.Location = New System.Drawing.Point(34, 175)
        Me.RbRoleOnlyUser.Name = "RbRoleOnlyUser"
        Me.RbRoleOnlyUser.Size = New System.Drawing.Size(196, 28)
        Me.RbRoleOnlyUser.TabIndex = 8
        Me.RbRoleOnlyUser.Text = "tylko użytkownika "
        '
        'RbRoleAllUsers
        '
        Me.RbRoleAllUsers.Location = New System.Drawing.Point(34, 148)
        Me.RbRoleAllUsers.Name = "RbRoleAllUsers"
        Me.RbRoleAllUsers.Size = New System.Drawing.Size(182, 32)
        Me.RbRoleAllUsers.TabIndex = 7
        Me.RbRoleAllUsers.Text = "wszystkich użytkowników"
        '
        'ChkRoleDelete
        '
        Me.ChkRoleDelete.Location = New System.Drawing.Point(14, 102)
        Me.ChkRoleDelete.Name = "ChkRoleDelete"
        Me.ChkRoleDelete.Size = New System.Drawing.Size(192, 27)
        Me.ChkRoleDelete.TabIndex = 3
        Me.ChkRoleDelete.Text = "Usuwanie"
        '
        'ChkRoleUpdate
        '
        Me.ChkRoleUpdate.Location = New System.Drawing.Point(14, 74)
        Me.ChkRoleUpdate.Name = "ChkRoleUpdate"
        Me.ChkRoleUpdate.Size = New System.Drawing.Size(192, 28)
        Me.ChkRoleUpdate.TabIndex = 2
        Me.ChkRoleUpdate.Text = "Edycja"
        '
        'ChkRoleAdd
        '
        Me.ChkRoleAdd.Location = New System.Drawing.Point(14, 46)
        Me.ChkRoleAdd.Name = "ChkRoleAdd"
        Me.ChkRoleAdd.Size = New System.Drawing.Size(192, 28)
        Me.ChkRoleAdd.TabIndex = 1
        Me.ChkRoleAdd.Text = "Dodawanie"
        '
        'ChkRoleView
        '
        Me.ChkRoleView.Location = New System.Drawing.Point(14, 18)
        Me.ChkRoleView.Name = "ChkRoleView"
        Me.ChkRoleView.Size = New System.Drawing.Size(192, 28)
        Me.ChkRoleView.TabIndex = 0
        Me.ChkRoleView.Text = "Przeglądanie"
        '
        'GBoxPrawaUserRole
        '
        Me.GBoxPrawaUserRole.Controls.Add(Me.LblUserUprawnienia)
        Me.GBoxPrawaUserRole.Controls.Add(Me.RbUserRoleOnlyUser)
        Me.GBoxPrawaUserRole.Controls.Add(Me.RbUserRoleAllUsers)
        Me.GBoxPrawaUserRole.Controls.Add(Me.ChkUserRoleDelete)
        Me.GBoxPrawaUserRole.Controls.Add(Me.ChkUserRoleUpdate)
        Me.GBoxPrawaUserRole.Controls.Add(Me.ChkUserRoleAdd)
        Me.GBoxPrawaUserRole.Controls.Add(Me.ChkUserRoleView)
        Me.GBoxPrawaUserRole.Location = New System.Drawing.Point(14, 226)
        Me.GBoxPrawaUserRole.Name = "GBoxPrawaUserRole"
        Me.GBoxPrawaUserRole.Size = New System.Drawing.Size(312, 212)
        Me.GBoxPrawaUserRole.TabIndex = 1
        Me.GBoxPrawaUserRole.TabStop = False
        Me.GBoxPrawaUserRole.Text = "Uprawnienia przypisanej roli"
        '
        'LblUserUprawnienia
        '
        Me.LblUserUprawnienia.Location = New System.Drawing.Point(14, 126)
        Me.LblUserUprawnienia.Name = "LblUserUprawnienia"
        Me.LblUserUprawnienia.Size = New System.Drawing.Size(270, 22)
        Me.LblUserUprawnienia.TabIndex = 6
        Me.LblUserUprawnienia.Text = "Dotyczy zapisów dokonanych przez:"
        Me.LblUserUprawnienia.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'RbUserRoleOnlyUser
        '
        Me.RbUserRoleOnlyUser.Location = New System.Drawing.Point(34, 175)
        Me.RbUserRoleOnlyUser.Name = "RbUserRoleOnlyUser"
        Me.RbUserRoleOnlyUser.Size = New System.Drawing.Size(201, 28)
        Me.RbUserRoleOnlyUser.TabIndex = 5
        Me.RbUserRoleOnlyUser.Text = "tylko użytkownika "
        '
        'RbUserRoleAllUsers
        '
        Me.RbUserRoleAllUsers.Location = New System.Drawing.Point(34, 148)
        Me.RbUserRoleAllUsers.Name = "RbUserRoleAllUsers"
        Me.RbUserRoleAllUsers.Size = New System.Drawing.Size(192, 32)
        Me.RbUserRoleAllUsers.TabIndex = 4
        Me.RbUserRoleAllUsers.Text = "wszystkich użytkowników"
        '
        'ChkUserRoleDelete
        '
        Me.ChkUserRoleDelete.Location = New System.Drawing.Point(14, 102)
        Me.ChkUserRoleDelete.Name = "ChkUserRoleDelete"
        Me.ChkUserRoleDelete.Size = New System.Drawing.Size(192, 27)
        Me.ChkUserRoleDelete.TabIndex = 3
        Me.ChkUserRoleDelete.Text = "Usuwanie"
        '
        'ChkUserRoleUpdate
        '
        Me.ChkUserRoleUpdate.Location = New System.Drawing.Point(14, 74)
        Me.ChkUserRoleUpdate.Name = "ChkUserRoleUpdate"
        Me.ChkUserRoleUpdate.Size = New System.Drawing.Size(192, 28)
        Me.ChkUserRoleUpdate.TabIndex = 2
        Me.ChkUserRoleUpdate.Text = "Edycja"
        '
        'ChkUserRoleAdd
        '
        Me.ChkUserRoleAdd.Location = New System.Drawing.Point(14, 46)
        Me.ChkUserRoleAdd.Name = "ChkUserRoleAdd"
        Me.ChkUserRoleAdd.Size = New System.Drawing.Size(192, 28)
        Me.ChkUserRoleAdd.TabIndex = 1
        Me.ChkUserRoleAdd.Text = "Dodawanie"
        '
        'ChkUserRoleView
        '
        Me.ChkUserRoleView.Location = New System.Drawing.Point(14, 18)
        Me.ChkUserRoleView.Name = "ChkUserRoleView"
        Me.ChkUserRoleView.Size = New System.Drawing.Size(192, 28)
        Me.ChkUserRoleView.TabIndex = 0
        Me.ChkUserRoleView.Text = "Przeglądanie"
        '
        'LblRoles
        '
        Me.LblRoles.Location = New System.Drawing.Point(432, 18)
        Me.LblRoles.Name = "LblRoles"
        Me.LblRoles.Size = New System.Drawing.Size(202, 19)
        Me.LblRoles.TabIndex = 5
        Me.LblRoles.Text = "Role do przypisania"
        '
        'LblUserRoles
        '
        Me.LblUserRoles.Location = New System.Drawing.Point(14, 18)
        Me.LblUserRoles.Name = "LblUserRoles"
        Me.LblUserRoles.Size = New System.Drawing.Size(202, 19)
        Me.LblUserRoles.TabIndex = 4
        Me.LblUserRoles.Text = "Role użytkownika "
        '
        'ListVRoles
        '
        Me.ListVRoles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListVRoles.HideSelection = False
        Me.ListVRoles.Location = New System.Drawing.Point(432, 42)
        Me.ListVRoles.Name = "ListVRoles"
        Me.ListVRoles.Size = New System.Drawing.Size(312, 133)
        Me.ListVRoles.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListVRoles.TabIndex = 2
        Me.ListVRoles.UseCompatibleStateImageBehavior = False
        Me.ListVRoles.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Nazwa roli"
        Me.ColumnHeader1.Width = 238
        '
        'BtRemoveRole
        '
        Me.BtRemoveRole.Location = New System.Drawing.Point(336, 42)
        Me.BtRemoveRole.Name = "BtRemoveRole"
        Me.BtRemoveRole.Size = New System.Drawing.Size(88, 27)
        Me.BtRemoveRole.TabIndex = 5
        Me.BtRemoveRole.Text = "Usuń ->"
        '
        'BtAddRole
        '
        Me.BtAddRole.Location = New System.Drawing.Point(336, 235)
        Me.BtAddRole.Name = "BtAddRole"
        Me.BtAddRole.Size = New System.Drawing.Size(88, 28)
        Me.BtAddRole.TabIndex = 4
        Me.BtAddRole.Text = "<- Przypisz"
        '
        'ListVUserRoles
        '
        Me.ListVUserRoles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHNazwa})
        Me.ListVUserRoles.HideSelection = False
        Me.ListVUserRoles.Location = New System.Drawing.Point(14, 42)
        Me.ListVUserRoles.Name = "ListVUserRoles"
        Me.ListVUserRoles.Size = New System.Drawing.Size(312, 133)
        Me.ListVUserRoles.TabIndex = 0
        Me.ListVUserRoles.Tag = "DEFAULT"
        Me.ListVUserRoles.UseCompatibleStateImageBehavior = False
        Me.ListVUserRoles.View = System.Windows.Forms.View.Details
        '
        'CHNazwa
        '
        Me.CHNazwa.Text = "Nazwa roli"
        Me.CHNazwa.Width = 238
        '
        'frmUserSecurityRoles
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(758, 497)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmUserSecurityRoles"
        Me.Text = "Role użytkownika"
        Me.PanelFill.ResumeLayout(False)
        Me.GBox.ResumeLayout(False)
        Me.GBoxPrawaRole.ResumeLayout(False)
        Me.GBoxPrawaUserRole.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
