''' <summary>
''' Shows the chart of accounts as a checkable tree and keeps the form's item, a CKwotyRaportuKs
''' collection, in step with the check marks. FillTreeV loads only the top-level accounts. Child
''' nodes are loaded on demand when a node with no children is selected: FillSubNodes adds
''' sub-accounts for ordinary accounts and dictionary entries for dictionary accounts. FillNode sets
''' each node's text, check mark, tag and icon from its account and from whether the collection
''' holds an entry for it. A user check or uncheck adds or removes an entry in the collection
''' directly, then redraws the node through FillNode.
''' </summary>
Public NotInheritable Class frmPlanKontChk
    Inherits frmBaseItem


    Protected Overloads Overrides Sub PVFillForm()

        Dim lObjKwotyRaportuKs As CKwotyRaportuKs = CType(Item, CKwotyRaportuKs)

        Text = "Konta"
        ' FillTreeV clears the tree first, so each call rebuilds it from scratch, and any nodes
        ' that were opened before are collapsed again.
        FillTreeV()

    End Sub


    Protected Overloads Overrides Sub PVFillObject()

        Dim lObjKwotyRaportuKs As CKwotyRaportuKs = CType(Item, CKwotyRaportuKs)

    End Sub


    Protected Overloads Overrides Sub PVKlawisze()

        ' PVValidateForm always returns a true result, so OK and Save are always enabled.
        Dim lRet As CRet = PVValidateForm()

        BtOk.Enabled = lRet.BResult

        BtSave.Enabled = lRet.BResult

    End Sub


    Protected Overloads Overrides Function PVValidateForm() As CRet

        Dim lBResult As Boolean = True

        Return New CRet(lBResult)

    End Function


    Private Sub FillTreeV()

        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow
        Dim lObjKonto As CKonto
        Dim lObjTNode As TreeNode


        TreeV.Nodes.Clear()

        ' Only root accounts (no parent) are read here, ordered by the numeric account value;
        ' deeper levels wait for TreeV_AfterSelect.
        lObjDataTable = ObjApp.Db.GetDataTableBySql("SELECT Id FROM tbKonta WHERE IdParent IS NULL ORDER BY NrKontaValue")


        For Each lObjDataRow In lObjDataTable.Rows

            lObjKonto = New CKonto(CInt(lObjDataRow("Id")), 0)

            lObjTNode = TreeV.Nodes.Add("")

            FillNode(lObjTNode, lObjKonto)

        Next

    End Sub


    ''' <summary>
    ''' Used both to set up new nodes and to refresh a node after its check mark changes. It only
    ''' ever sets Checked to True; after an uncheck the node is already unchecked by the user's
    ''' action.
    ''' </summary>
    Private Sub FillNode(ByVal lObjNode As TreeNode, ByVal lObjKonto As CKonto)

        Dim lObjKwotyRaportuKs As CKwotyRaportuKs = CType(Item, CKwotyRaportuKs)

        Dim lObjKwotaRaportuKs As CKwotaRaportuKs

        ' A result of Nothing means the account has no entry in the collection, so the node stays
        ' unchecked and shows no amount type.
        lObjKwotaRaportuKs = lObjKwotyRaportuKs.ItemByKonto(lObjKonto)

        If Not IsNothing(lObjKwotaRaportuKs) Then

            lObjNode.Checked = True

            lObjNode.Text = lObjKonto.NrKonta & "   " & lObjKonto.Nazwa & "   (" & lObjKwotaRaportuKs.TypKwotyAsString & ")"

        Else

            lObjNode.Text = lObjKonto.NrKonta & "   " & lObjKonto.Nazwa

        End If

        ' The tag carries the account so FillSubNodes and TreeV_AfterCheck can read it back from
        ' the node.
        lObjNode.Tag = lObjKonto

        ' Image index 3 is a dictionary entry, 2 a dictionary account, 0 a root account and 1 any
        ' other account.
        If lObjKonto.Slownikowe Then

            If lObjKonto.SlownikowePozycja Then

                lObjNode.ImageIndex = 3
                lObjNode.SelectedImageIndex = 3

            Else

                lObjNode.ImageIndex = 2
                lObjNode.SelectedImageIndex = 2

            End If

        Else

            If lObjKonto.IsRoot Then

                lObjNode.ImageIndex = 0
                lObjNode.SelectedImageIndex = 0

            Else

                lObjNode.ImageIndex = 1
                lObjNode.SelectedImageIndex = 1

            End If

        End If

        ' Expanding the parent makes a checked child visible; root nodes have no parent and are
        ' skipped.
        If (lObjNode.Checked = True) And Not IsNothing(lObjNode.Parent) Then

            lObjNode.Parent.Expand()

        End If

    End Sub


    ''' <summary>
    ''' Account types other than Zwykle and Slownikowe add no children.
    ''' </summary>
    Private Sub FillSubNodes(ByVal lObjNode As TreeNode)

        Dim lObjKonto1 As CKonto = CType(lObjNode.Tag, CKonto)

        Dim lObjKonto As CKonto
        Dim lObjTNode As TreeNode
        Dim lObjDataTable As DataTable
        Dim lObjDataRow As DataRow

        Select Case lObjKonto1.TypKonta

            Case CKonto.eTypKonta.Zwykle

                For Each lObjKonto In lObjKonto1.SubKonta

                    lObjTNode = lObjNode.Nodes.Add("")

                    FillNode(lObjTNode, lObjKonto)

                Next 'lObjKonto

            Case CKonto.eTypKonta.Slownikowe

                lObjDataTable = lObjKonto1.GetPozycjeSlownikaAsKonta

                For Each lObjDataRow In lObjDataTable.Rows

                    lObjKonto = Nothing

                    ' Each dictionary row becomes an account built from the dictionary account's
                    ' Id and the row's Id.
                    lObjKonto = New CKonto(lObjKonto1.Id, CInt(lObjDataRow("Id")))

                    lObjTNode = lObjNode.Nodes.Add("")

                    FillNode(lObjTNode, lObjKonto)

                Next 'lObjDataRow


        End Select


    End Sub


    Private Sub TreeV_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeV.AfterCheck

        Dim lObjKwotyRaportuKs As CKwotyRaportuKs = CType(Item, CKwotyRaportuKs)

        ' Only user actions are handled. Setting Checked in code, as FillNode does, raises
        ' AfterCheck with an Unknown action, so this filter keeps that from re-entering the
        ' handler.
        If (e.Action = TreeViewAction.ByKeyboard) Or (e.Action = TreeViewAction.ByMouse) Then

            Dim lObjKwotaRaportuKs As CKwotaRaportuKs

            Select Case CBool(e.Node.Checked)

                Case False

                    lObjKwotaRaportuKs = lObjKwotyRaportuKs.ItemByKonto(CType(e.Node.Tag, CKonto))

                    If Not IsNothing(lObjKwotaRaportuKs) Then

                        lObjKwotyRaportuKs.Remove(lObjKwotaRaportuKs)

                    End If

                Case True

                    ' The Exists check keeps a second entry for the same account out of the
                    ' collection.
                    If Not lObjKwotyRaportuKs.Exists(CType(e.Node.Tag, CKonto)) Then

                        lObjKwotaRaportuKs = New CKwotaRaportuKs

                        lObjKwotaRaportuKs.Konto = CType(e.Node.Tag, CKonto)

                        ' The default amount type comes from the account's group: 4 or 5 gives
                        ' ObrotyWnKonta, 7 gives ObrotyMaKonta, and any other group keeps the new
                        ' entry's own default.
                        Select Case lObjKwotaRaportuKs.Konto.Zespol

                            Case 4, 5

                                lObjKwotaRaportuKs.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyWnKonta

                            Case 7

                                lObjKwotaRaportuKs.TypKwoty = CKwotaRaportuKs.eTypKwoty.ObrotyMaKonta

                        End Select


                        lObjKwotyRaportuKs.Add(lObjKwotaRaportuKs)

                    End If

            End Select

            ' Redraws the node so its text shows or drops the amount type.
            FillNode(e.Node, CType(e.Node.Tag, CKonto))

        End If


    End Sub

    Private Sub TreeV_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeV.AfterSelect

        ' Children load only while the node has none. A node whose account really has no children
        ' runs the lookup again on every selection.
        If e.Node.Nodes.Count = 0 Then

            FillSubNodes(e.Node)

        End If

    End Sub

End Class
