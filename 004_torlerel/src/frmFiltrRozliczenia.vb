''' <summary>
''' Edits a CFiltrRozliczenia filter for settlement documents through two optional criteria, an
''' accounting period and a settlement type, each switched by a checkbox paired with a combo box.
''' PVFillForm copies the filter into the controls and PVFillObject writes them back. PVKlawisze
''' keeps each combo enabled only while its checkbox is ticked, and it reruns on every checkbox
''' change.
''' </summary>
Public NotInheritable Class frmFiltrRozliczenia
    Protected Overrides Sub PVFillForm()
        With DirectCast(Item, CFiltrRozliczenia)


            ChkOkres.Checked = .OkresKsiegowy.Is
            ' The query leaves out rows whose Miesiac is 0 and sorts them by year, then by month.
            ObjApp.FillAnyCbo(CboOkres, "SELECT Id, Nazwa FROM tbOkresy WHERE Miesiac <> 0 ORDER BY Rok, Miesiac", New CListItem(.OkresKsiegowy.Okres.Id), Nothing)

            ChkTypRozliczenia.Checked = .TypRozliczenia.Is
            ObjApp.FillAnyCbo(CboTypRozliczenia, "SELECT Id, Nazwa FROM tbTypyRozliczen ORDER BY Nazwa", New CListItem(.TypRozliczenia.TypRozliczenia.Id), Nothing)

        End With

        Me.Text = "Kryteria - dokumenty rozliczeń"

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim OkresKsiegowy As CListItem
        Dim TypRozliczenia As CListItem

        With DirectCast(Item, CFiltrRozliczenia)
            .OkresKsiegowy.Is = ChkOkres.Checked
            ' The period is replaced only when the box is ticked, so unticking keeps the earlier
            ' Okres with Is set to False.
            If ChkOkres.Checked Then
                OkresKsiegowy = DirectCast(CboOkres.SelectedItem, CListItem)
                .OkresKsiegowy.Okres = New COkres(OkresKsiegowy.Id)
            End If

            .TypRozliczenia.Is = ChkTypRozliczenia.Checked
            If ChkTypRozliczenia.Checked Then
                TypRozliczenia = DirectCast(CboTypRozliczenia.SelectedItem, CListItem)
                .TypRozliczenia.TypRozliczenia = New CTypRozliczenia(TypRozliczenia.Id)
            End If
        End With
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        ' No rule rejects any input, so validation always succeeds.
        Dim isValid As Boolean = True

        Return New CRet(isValid)
    End Function

    Protected Overrides Sub PVKlawisze()
        CboTypRozliczenia.Enabled = ChkTypRozliczenia.Checked
        CboOkres.Enabled = ChkOkres.Checked
    End Sub

    Private Sub ChkTypRozliczenia_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkTypRozliczenia.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ChkOkres_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkOkres.CheckedChanged
        PVKlawisze()
    End Sub
End Class
