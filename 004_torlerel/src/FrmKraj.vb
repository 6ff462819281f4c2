' Edit form for a country record. It copies Nazwa, Opis and Kod between the CKraj item and the
' text boxes. OK and Save are enabled only while the name is not blank. The KOD button lets the
' user pick the code from a name–value list supplied by ObjApp, and any other tag goes to the base
' form.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Partial Public NotInheritable Class FrmKraj
    Protected Overrides Sub PVFillForm()
        Dim lItem As CKraj = Item

        Text = lItem.FriendName

        TxtNazwa.Text = lItem.Nazwa
        TxtOpis.Text = lItem.Opis

        TxtKod.Text = lItem.Kod

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lItem As CKraj = Item

        lItem.Nazwa = TxtNazwa.Text
        lItem.Opis = TxtOpis.Text
        lItem.Kod = TxtKod.Text

    End Sub

    Protected Overrides Sub PVKlawisze()
        ' Trim makes a name of only spaces count as empty, so both buttons stay disabled.
        Dim lBResult As Boolean = PVValidateForm.BResult

        BtOk.Enabled = lBResult
        BtSave.Enabled = lBResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBResult As Boolean = True

        If Trim(TxtNazwa.Text) = "" Then
            lBResult = False
        End If

        Return New CRet(lBResult)
    End Function

    Protected Overrides Function PVButtonClick(lStrTag As String) As CRet
        Select Case lStrTag
            Case "KOD"
                ' If the application gives no code collection, the button does nothing.
                Dim lnvc As System.Collections.Specialized.NameValueCollection = ObjApp.JpkCrdTypyDanych.KodyKrajow_v10_0E

                If Not IsNothing(lnvc) Then
                    Dim lFrmkl As New FrmNameValueList
                    lFrmkl.PVSetItem(TxtKod.Text)
                    lFrmkl.PVSetCollection(lnvc)
                    ' The current code is passed in as the starting value, and it is replaced only
                    ' when the list dialog returns OK.
                    If lFrmkl.ShowDialog(Me) = DialogResult.OK Then
                        TxtKod.Text = lFrmkl.Item
                    End If
                    lFrmkl.Close()
                    lFrmkl.Dispose()
                End If
                Exit Select
            Case Else
                Return MyBase.PVButtonClick(lStrTag)
        End Select

        Return New CRet
    End Function



End Class
