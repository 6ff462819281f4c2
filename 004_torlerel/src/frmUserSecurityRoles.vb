''' <summary>
''' Edits the role assignments held in the form's Item, a CUserSecurityRoles list whose Parent is
''' the CUser being edited. PVFillForm labels the form with the user's Nazwa and fills two list
''' views: ListVUserRoles shows the assigned entries, and ListVRoles shows application roles the
''' user does not yet hold. The add and remove buttons change the list directly and then rebuild
''' both views, so row indexes keep matching list positions. Checkbox and radio changes on the
''' assigned-role panel are written back into the selected entries. The mvarFill flag suppresses
''' that write-back while FillUprawnienia sets the controls itself.
''' </summary>
Public NotInheritable Class frmUserSecurityRoles
  Inherits frmBaseItem
  ''' <summary>
  ''' True only while FillUprawnienia sets the panel controls, so ChkRbUserRole_CheckedChanged
  ''' ignores those changes instead of writing them back and refilling again.
  ''' </summary>
  Private mvarFill As Boolean = False

  Public Sub New()
    InitializeComponent()
  End Sub

  Protected Overrides Sub PVFillForm()
    Dim mObjectList As CUserSecurityRoles
    Dim mObjUser As CUser
    mObjectList = CType(Me.Item, CUserSecurityRoles)

    ' The form assumes the list's Parent is a CUser; the labels and the ListVRoles filter both
    ' read it.
    mObjUser = CType(mObjectList.Parent, CUser)

    Me.LblUserRoles.Text = "Role użytkownika: " & mObjUser.Nazwa
    Me.RbUserRoleOnlyUser.Text = "tylko użytkownika: " & mObjUser.Nazwa
    Me.RbRoleOnlyUser.Text = "tylko użytkownika: " & mObjUser.Nazwa
    Call FillListVUserRoles()
    Call FillListVRoles()
  End Sub
  Private Sub FillListVUserRoles()
    Dim mObjectList As CUserSecurityRoles
    Dim mObjectItem As CUserSecurityRole
    Dim mLVItem As ListViewItem

    mObjectList = CType(Me.Item, CUserSecurityRoles)

    Me.ListVUserRoles.SuspendLayout()

    Me.ListVUserRoles.Items.Clear()
    ' Rows are added in list order, so a row's Index equals the entry's position in mObjectList;
    ' the selection, remove and write-back code all look entries up by that Index.
    For Each mObjectItem In mObjectList
      mLVItem = New ListViewItem(mObjectItem.SecurityRole.Nazwa)
      mLVItem.SubItems.Add(mObjectItem.SecurityRole.Opis)
      ' The tag holds the assignment entry's Id, while ListVRoles tags hold a role Id.
      mLVItem.Tag = New CTag(mObjectItem.Id)
      Me.ListVUserRoles.Items.Add(mLVItem)
    Next

    Me.ListVUserRoles.ResumeLayout()

  End Sub
  Private Sub FillListVRoles()
    Dim mObjectList As CSecurityRoles
    Dim mObjectItem As CSecurityRole
    Dim mLVItem As ListViewItem
    Dim mObjectList2 As CUserSecurityRoles
    Dim mObjUser As CUser

    mObjectList = MdlMain.ObjApp.SecurityRoles
    mObjectList2 = CType(Me.Item, CUserSecurityRoles)
    mObjUser = CType(mObjectList2.Parent, CUser)

    Me.ListVRoles.SuspendLayout()

    Me.ListVRoles.Items.Clear()
    ' Roles the user already has, as HaveSecurityRole reports for any type and any apply, are
    ' skipped, so a role is not offered for adding twice.
    For Each mObjectItem In mObjectList
      'Is Already Assigned
      If mObjUser.HaveSecurityRole(mObjectItem.RoleValue, _
        CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any) = False Then
        mLVItem = New ListViewItem(mObjectItem.Nazwa)
        mLVItem.SubItems.Add(mObjectItem.Opis)
        ' BtAddRole_Click and the selection handler build a CSecurityRole from this Id.
        mLVItem.Tag = New CTag(mObjectItem.Id)
        Me.ListVRoles.Items.Add(mLVItem)
      End If
    Next

    Me.ListVRoles.ResumeLayout()

  End Sub
  Protected Overrides Sub PVFillObject()
  End Sub
  ''' <summary>
  ''' Button state follows the selection counts: adding needs one or more selected roles, while
  ''' removing needs exactly one assigned entry. BtSave and the only-this-user option for new roles
  ''' are always disabled, and BtOk follows PVValidateForm.
  ''' </summary>
  Protected Overrides Sub PVKlawisze()
    Dim mRet As New CRet
    mRet = PVValidateForm()
    Me.BtSave.Enabled = False
    Me.BtAddRole.Enabled = Me.ListVRoles.SelectedItems.Count > 0
    Me.BtRemoveRole.Enabled = Me.ListVUserRoles.SelectedItems.Count = 1
    Me.GBoxPrawaUserRole.Enabled = Me.ListVUserRoles.SelectedItems.Count > 0
    Me.GBoxPrawaRole.Enabled = Me.ListVRoles.SelectedItems.Count > 0
    Me.RbRoleOnlyUser.Enabled = False

    Me.BtOk.Enabled = mRet.BResult
  End Sub
  ''' <summary>
  ''' No checks are made, so the result is always True.
  ''' </summary>
  Protected Overrides Function PVValidateForm() As CRet
    Dim mOK As Boolean = True

    Return New CRet(mOK)

  End Function

  Private Sub ListVUserRoles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVUserRoles.SelectedIndexChanged
    Call PVKlawisze()
    Call FillUprawnienia()
  End Sub
  Private Sub FillUprawnienia()
    Dim mObjectItem As CUserSecurityRole
    Dim mObjectList As CUserSecurityRoles

    mObjectList = CType(Me.Item, CUserSecurityRoles)

    mvarFill = True

    If ListVUserRoles.SelectedItems.Count > 0 Then
      ' The entry is found by the first selected row's Index. With one row its flags are shown.
      ' With several rows the checkboxes are cleared and the first entry's Opis is shown. The
      ' radio buttons are left as they were unless exactly one row is selected.
      mObjectItem = CType(mObjectList(ListVUserRoles.SelectedItems(0).Index), CUserSecurityRole)
      Select Case ListVUserRoles.SelectedItems.Count
        Case 1
          Me.ChkUserRoleView.Checked = mObjectItem.AllowView = CApp.YesNo.Yes
          Me.ChkUserRoleAdd.Checked = mObjectItem.AllowAdd = CApp.YesNo.Yes
          Me.ChkUserRoleUpdate.Checked = mObjectItem.AllowUpdate = CApp.YesNo.Yes
          Me.ChkUserRoleDelete.Checked = mObjectItem.AllowDelete = CApp.YesNo.Yes

          Me.RbUserRoleAllUsers.Checked = mObjectItem.AllUsers = CApp.YesNo.Yes
          Me.RbUserRoleOnlyUser.Checked = Not Me.RbUserRoleAllUsers.Checked

          Me.TxtUserRoleDescription.Text = ""
        Case Else
          Me.ChkUserRoleView.Checked = False
          Me.ChkUserRoleAdd.CheckState = CheckState.Unchecked
          Me.ChkUserRoleUpdate.CheckState = CheckState.Unchecked
          Me.ChkUserRoleDelete.CheckState = CheckState.Unchecked

          Me.TxtUserRoleDescription.Text = mObjectItem.SecurityRole.Opis
      End Select
    Else
      Me.ChkUserRoleView.Checked = False
      Me.ChkUserRoleAdd.Checked = False
      Me.ChkUserRoleUpdate.Checked = False
      Me.ChkUserRoleDelete.Checked = False

      Me.TxtUserRoleDescription.Text = ""
    End If
    mvarFill = False
  End Sub

  Private Sub ListVRoles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListVRoles.SelectedIndexChanged
    Dim mObjectItem As CSecurityRole
    Dim mTag As CTag
    Call PVKlawisze()
    If ListVRoles.SelectedItems.Count = 1 Then
      mTag = CType(Me.ListVRoles.SelectedItems(0).Tag, CTag)
      ' The description comes from a CSecurityRole built from the tagged Id. The radio is reset so
      ' a new assignment defaults to all users.
      mObjectItem = New CSecurityRole(mTag.Id)
      Me.TxtRoleDescription.Text = mObjectItem.Opis
      Me.RbRoleAllUsers.Checked = True
    Else
      Me.TxtRoleDescription.Text = ""
    End If
  End Sub

  Private Sub BtRemoveRole_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtRemoveRole.Click
    Dim mObjectList As CUserSecurityRoles
    Dim mLVItem As ListViewItem

    mObjectList = CType(Me.Item, CUserSecurityRoles)

    If ListVUserRoles.SelectedItems.Count = 1 Then
      mLVItem = Me.ListVUserRoles.SelectedItems(0)
      ' The entry is removed by row position, which matches the list position because the view was
      ' built in list order.
      mObjectList.Remove(mObjectList.Item(mLVItem.Index))
    End If

    Call FillListVUserRoles()
    Call FillListVRoles()

    ' Selecting the first row raises SelectedIndexChanged, which refreshes the buttons and the
    ' panel. PVKlawisze is called directly only when no rows are left to select.
    If ListVUserRoles.Items.Count > 0 Then
      Me.ListVUserRoles.Items.Item(0).Focused = True
      Me.ListVUserRoles.Items.Item(0).Selected = True
    Else
      Call PVKlawisze()
    End If
  End Sub

  Private Sub BtAddRole_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtAddRole.Click
    Dim mObjectList As CUserSecurityRoles
    Dim mObjectItem As CUserSecurityRole
    Dim mSecurityRole As CSecurityRole
    Dim mLVItem As ListViewItem
    Dim mTag As CTag

    mObjectList = CType(Me.Item, CUserSecurityRoles)

    If Me.ListVRoles.SelectedItems.Count > 0 Then
      ' Every selected role gets a new entry carrying the same flags, taken from the ChkRole boxes
      ' and RbRoleAllUsers at the moment of the click.
      For Each mLVItem In Me.ListVRoles.SelectedItems
        mTag = CType(mLVItem.Tag, CTag)
        mSecurityRole = Nothing
        mSecurityRole = New CSecurityRole(mTag.Id)

        mObjectItem = New CUserSecurityRole

        mObjectItem.SecurityRole = mSecurityRole

        mObjectItem.AllowView = IIf(Me.ChkRoleView.Checked = True, CApp.YesNo.Yes, CApp.YesNo.No)
        mObjectItem.AllowAdd = IIf(Me.ChkRoleAdd.Checked = True, CApp.YesNo.Yes, CApp.YesNo.No)
        mObjectItem.AllowUpdate = IIf(Me.ChkRoleUpdate.Checked = True, CApp.YesNo.Yes, CApp.YesNo.No)
        mObjectItem.AllowDelete = IIf(Me.ChkRoleDelete.Checked = True, CApp.YesNo.Yes, CApp.YesNo.No)
        mObjectItem.AllUsers = IIf(Me.RbRoleAllUsers.Checked = True, CApp.YesNo.Yes, CApp.YesNo.No)

        mObjectList.Add(mObjectItem)
      Next
    End If
    Call FillListVUserRoles()
    Call FillListVRoles()

    Call PVKlawisze()
  End Sub

  ''' <summary>
  ''' All five panel values are written into every selected entry. For example, with two rows
  ''' selected, ticking ChkUserRoleView sets AllowView to Yes on both entries, but it also sets
  ''' AllowAdd, AllowUpdate and AllowDelete to No, since those boxes are unchecked. FillUprawnienia
  ''' then takes the multi-row branch and clears the boxes again; mvarFill blocks re-entry while it
  ''' does so.
  ''' </summary>
  Private Sub ChkRbUserRole_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim mObjectList As CUserSecurityRoles
    Dim mObjectItem As CUserSecurityRole
    Dim mLVItem As ListViewItem

    mObjectList = CType(Me.Item, CUserSecurityRoles)

    If mvarFill = False Then
      For Each mLVItem In Me.ListVUserRoles.SelectedItems
        mObjectItem = Nothing
        mObjectItem = CType(mObjectList.Item(mLVItem.Index), CUserSecurityRole)

        mObjectItem.AllowView = IIf(Me.ChkUserRoleView.Checked = True, CApp.YesNo.Yes, CApp.YesNo.No)
        mObjectItem.AllowAdd = IIf(Me.ChkUserRoleAdd.Checked = True, CApp.YesNo.Yes, CApp.YesNo.No)
        mObjectItem.AllowUpdate = IIf(Me.ChkUserRoleUpdate.Checked = True, CApp.YesNo.Yes, CApp.YesNo.No)
        mObjectItem.AllowDelete = IIf(Me.ChkUserRoleDelete.Checked = True, CApp.YesNo.Yes, CApp.YesNo.No)
        mObjectItem.AllUsers = IIf(Me.RbUserRoleAllUsers.Checked = True, CApp.YesNo.Yes, CApp.YesNo.No)
      Next
      Call FillUprawnienia()
    End If
  End Sub

  Private Sub frmUserSecurityRoles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' All six panel controls route to one handler; they are attached on Load and detached on
    ' Closed.
    AddHandler Me.ChkUserRoleView.CheckedChanged, AddressOf Me.ChkRbUserRole_CheckedChanged
    AddHandler Me.ChkUserRoleAdd.CheckedChanged, AddressOf Me.ChkRbUserRole_CheckedChanged
    AddHandler Me.ChkUserRoleUpdate.CheckedChanged, AddressOf Me.ChkRbUserRole_CheckedChanged
    AddHandler Me.ChkUserRoleDelete.CheckedChanged, AddressOf Me.ChkRbUserRole_CheckedChanged
    AddHandler Me.RbUserRoleAllUsers.CheckedChanged, AddressOf Me.ChkRbUserRole_CheckedChanged
    AddHandler Me.RbUserRoleOnlyUser.CheckedChanged, AddressOf Me.ChkRbUserRole_CheckedChanged

  End Sub

  Private Sub frmUserSecurityRoles_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    RemoveHandler Me.ChkUserRoleView.CheckedChanged, AddressOf Me.ChkRbUserRole_CheckedChanged
    RemoveHandler Me.ChkUserRoleAdd.CheckedChanged, AddressOf Me.ChkRbUserRole_CheckedChanged
    RemoveHandler Me.ChkUserRoleUpdate.CheckedChanged, AddressOf Me.ChkRbUserRole_CheckedChanged
    RemoveHandler Me.ChkUserRoleDelete.CheckedChanged, AddressOf Me.ChkRbUserRole_CheckedChanged
    RemoveHandler Me.RbUserRoleAllUsers.CheckedChanged, AddressOf Me.ChkRbUserRole_CheckedChanged
    RemoveHandler Me.RbUserRoleOnlyUser.CheckedChanged, AddressOf Me.ChkRbUserRole_CheckedChanged
  End Sub

End Class
