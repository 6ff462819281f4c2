''' <summary>
''' Lets the user pick a building and a kind of person, then calls AddOsoba on every flat of that
''' building with that kind and the application's system date, counting the calls that succeed.
''' PVFillForm loads both combo boxes, PVKlawisze enables the button only when both have a
''' selection, and PVButtonClick runs the loop and reports the count. Other button tags are passed
''' to the base form.
''' </summary>
Public NotInheritable Class frmAddOsoby
    Inherits torlerel.frmBaseItem

    Private C_LABEL As String = "Funkcja przypisuje płatnika lokalu do listy osób w lokalu. " & _
                                "Operacja jest wykonywana dla wszystkich lokali w wybranym budynku. " & _
                                "Pomijane są lokale, dla których płatnik już znajduje się naliście osób."

    Protected Overrides Sub PVFillForm()
        LblOpis.Text = C_LABEL

        MdlMain.ObjApp.BudynkiAll.FillCbo(CboBudynek, Nothing, Nothing)

        MdlMain.ObjApp.FillAnyCbo(CboRodzajOsoby, "SELECT Id, Nazwa FROM tbRodzajeOsobLokali", Nothing, Nothing)
    End Sub

    Protected Overrides Sub PVFillObject()
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lBCanSave As Boolean = True

        ' Both selections are required because the casts in PVButtonClick read the selected items.
        If IsNothing(CboBudynek.SelectedItem) Then lBCanSave = False
        If IsNothing(CboRodzajOsoby.SelectedItem) Then lBCanSave = False

        BtAddOsoby.Enabled = lBCanSave
    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)

        Select Case lStrTag
            Case "ADDOSOBY"
                Dim lObjBudynek As CBudynek = Nothing
                Dim lObjRodzajOsoby As CRodzajOsobyLokalu = Nothing
                Dim lObjLokal As CLokal = Nothing
                Dim lRet As New CRet
                Dim lIntCount As Integer = 0

                ' New objects are built from the Id of each selected list item.
                lObjBudynek = New CBudynek(CType(CboBudynek.SelectedItem, CListItem).Id)
                lObjRodzajOsoby = New CRodzajOsobyLokalu(CType(CboRodzajOsoby.SelectedItem, CListItem).Id)

                For Each lObjLokal In lObjBudynek.Lokale
                    lRet = lObjLokal.AddOsoba(lObjRodzajOsoby, MdlMain.ObjApp.DataSystemowa)

                    If lRet.BResult Then
                        lIntCount += 1
                    Else
                        ' A failure with Number 1 is skipped without a message. Any other failure
                        ' shows its own message box, and the loop then moves on to the next flat.
                        If lRet.Number <> 1 Then lRet.MessageBox("Przypisywanie osób", MsgBoxStyle.Information)
                    End If
                Next

                ' The count includes only successful calls, so skipped or failed flats are not in
                ' it.
                MsgBox("Operacja zakończona. Przypisano " & lIntCount & " osób.", MsgBoxStyle.Information, "Przypisywanie")
            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select

    End Sub

End Class
