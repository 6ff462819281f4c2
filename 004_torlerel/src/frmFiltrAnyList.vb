''' <summary>
''' Shows one combo box filled from the item's SQL query and titled with its description, then
''' copies the chosen entry into the item's SelectedListItem. Validation fails until an entry is
''' selected, and each selection change reruns PVKlawisze.
''' </summary>
Public Class frmFiltrAnyList
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim LLst As CFiltrAnyList
        LLst = Item
        LblOpisCbo.Text = LLst.Opis
        MdlMain.ObjApp.FillAnyCbo(Cbo, LLst.SqlString, Nothing, Nothing)
        Me.Text = LLst.Opis
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim LLst As CFiltrAnyList
        LLst = Item
        If Not IsNothing(Cbo.SelectedItem) Then
            LLst.SelectedListItem = Cbo.SelectedItem
        End If
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim Rv As Boolean
        Rv = True
        If IsNothing(Cbo.SelectedItem) Then
            Rv = False
        End If
        Return New CRet(Rv)
    End Function


    Private Sub Cbo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cbo.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
