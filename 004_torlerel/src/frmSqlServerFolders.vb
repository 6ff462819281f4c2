''' <summary>
''' Lets the user pick a server folder, and for FolderAndFile also a file name, and stores the
''' choice in the CServerFolder item. The tree starts with the item's root folder and loads each
''' folder's subfolders when that folder is first selected. Selecting a folder also lists its files
''' when an extension is set. Each selection or change of the file name runs PVKlawisze again, which
''' enables OK and Save only when PVValidateForm passes.
''' </summary>
Public NotInheritable Class frmSqlServerFolders
	Public Sub New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()
		' Add any initialization after the InitializeComponent() call.
	End Sub

    Protected Overrides Sub PVFillForm()

        Dim objFolder As CServerFolder = CType(Item, CServerFolder)

        ' Only the root is added here; the deeper levels come from FillNode as nodes are selected.
        AddNode(Nothing, objFolder)

        CboFileName.Text = objFolder.RetFileName

        ' With FolderAndFile and an extension set, the name must be picked from the files listed
        ' for the selected folder.
        Select Case objFolder.RetType
            Case CServerFolder.eRetType.FolderAndFile
                If objFolder.RetFileExt <> "" Then
                    CboFileName.DropDownStyle = ComboBoxStyle.DropDownList
                Else
                    CboFileName.DropDownStyle = ComboBoxStyle.DropDown
                End If
            Case CServerFolder.eRetType.OnlyFolder
                CboFileName.DropDownStyle = ComboBoxStyle.DropDown
        End Select

    End Sub

    Private Sub AddNode(lObjParentNode As TreeNode, lObjFolder As CServerFolder)

        ' Image index 0 is shown normally and 1 when the node is selected; Tag holds the folder so
        ' FillNode and PVFillObject can read it back.
        Dim objNode As New TreeNode(lObjFolder.Name, 0, 1)
        objNode.Tag = lObjFolder
        If IsNothing(lObjParentNode) Then
            TreeV.Nodes.Add(objNode)
        Else
            lObjParentNode.Nodes.Add(objNode)
        End If

    End Sub

    Private Sub FillNode(lObjNode As TreeNode)

        ' A node that already has children is not refilled, which avoids duplicates; a folder with
        ' no subfolders is queried again each time it is selected.
        If Not IsNothing(lObjNode) AndAlso lObjNode.Nodes.Count = 0 Then
            Dim objFolder As CServerFolder = CType(lObjNode.Tag, CServerFolder)
            For Each objSubFolder As CServerFolder In objFolder.SubFolders
                AddNode(lObjNode, objSubFolder)
            Next
        End If

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim objFolder As CServerFolder = CType(Item, CServerFolder)
        ' Relies on a selected node, which PVValidateForm requires before OK and Save are enabled.
        objFolder.RetPath = (CType(TreeV.SelectedNode.Tag, CServerFolder).FullPath)
        objFolder.RetFileName = CType(CboFileName.Text, String)

    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim objFolder As CServerFolder = CType(Item, CServerFolder)
        ' The file name only matters for FolderAndFile, so the box is disabled otherwise.
        CboFileName.Enabled = (objFolder.RetType = CServerFolder.eRetType.FolderAndFile)

        Dim bOk As Boolean
        bOk = PVValidateForm().BResult
        BtOk.Enabled = bOk
        BtSave.Enabled = bOk
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bResult As Boolean = True

        Dim objFolder As CServerFolder = CType(Item, CServerFolder)

        If IsNothing(TreeV.SelectedNode) Then
            bResult = False
        End If

        Select Case objFolder.RetType
            ' OnlyFolder needs nothing beyond the selected node checked above.
            Case CServerFolder.eRetType.OnlyFolder
            Case CServerFolder.eRetType.FolderAndFile
                If Trim(CboFileName.Text) = "" Then
                    bResult = False
                End If
        End Select

        Return New CRet(bResult)
    End Function

    Private Sub TreeV_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeV.AfterSelect

        Dim objFolder As CServerFolder = CType(Item, CServerFolder)

        PVKlawisze()

        If Not IsNothing(e.Node) Then
            FillNode(e.Node)
            ' The file list is filled only when the name must come from it, the same case that
            ' makes the combo a DropDownList in PVFillForm.
            If objFolder.RetType = CServerFolder.eRetType.FolderAndFile And objFolder.RetFileExt <> "" Then
                FillCboFiles(CType(e.Node.Tag, CServerFolder))
            End If
        End If

    End Sub

    Private Sub FillCboFiles(lObjFolder As CServerFolder)

        Dim objFolder As CServerFolder = CType(Item, CServerFolder)
        Dim cbfiles As New Collection

        CboFileName.Items.Clear()
        ' The list is cleared first and then filled with the selected folder's files for the
        ' item's extension, so names from a previously selected folder don't remain.
        cbfiles = lObjFolder.Files(objFolder.RetFileExt)
        For Each strFileName As String In cbfiles
            CboFileName.Items.Add(strFileName)
        Next

    End Sub

    ''' <summary>
    ''' Both events run validation again, so the buttons follow an entry picked from the list as
    ''' well as typed text.
    ''' </summary>
    Private Sub CboFileName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboFileName.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CboFileName_TextChanged(sender As Object, e As EventArgs) Handles CboFileName.TextChanged
        PVKlawisze()
    End Sub
End Class
