''' <summary>
''' Lets the user pick one payer record of a unit from a list and stores that pick back into the
''' shared Item object. FillListV builds one row per payer, preselects the row whose Id matches the
''' current pick, then refreshes the buttons. Every selection change rechecks validity, so OK and
''' Save stay disabled until a row is selected.
''' </summary>
Public NotInheritable Class frmPlatnicyLokaluWybor

    Private WithEvents fPlatnikLokalu As frmPlatnikLokalu 'okno zmiany płatnika lokalu

    Protected Overrides Sub PVFillForm()
        Dim TmpObj As CPlatnicyLokaluWybor = Item
        FillListV()
        Me.Text = "Wybór płatnika lokalu: " & TmpObj.Lokal.TypLokalu.Nazwa & " nr " & TmpObj.Lokal.NrLokalu
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim TmpObj As CPlatnicyLokaluWybor = Item
        ' Reads Tag, which FillListV set to the payer object; index 0 needs a selected row, which
        ' PVValidateForm requires before the buttons enable.
        TmpObj.PlatnikLokalu = ListV.SelectedItems.Item(0).Tag
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim TmpBool As Boolean = PVValidateForm().BResult
        BtOk.Enabled = TmpBool
        BtSave.Enabled = TmpBool
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim TmpBool As Boolean = True

        If ListV.SelectedItems.Count = 0 Then TmpBool = False

        Return New CRet(TmpBool)
    End Function

    Private Sub FillListV()
        Dim TmpObj As CPlatnicyLokaluWybor = Item
        ListV.Items.Clear()

        For Each PlatnikLokalu As CPlatnikLokalu In TmpObj.Lokal.Platnicy
            Dim LvItem As ListViewItem = ListV.Items.Add(Format(PlatnikLokalu.DataOd, "yyyy-MM-dd"))
            LvItem.SubItems.Add(Format(PlatnikLokalu.DataDo, "yyyy-MM-dd"))
            LvItem.SubItems.Add(PlatnikLokalu.Platnik.Nazwa)
            LvItem.SubItems.Add(PlatnikLokalu.Wlasciciel.Nazwa)
            If Not IsNothing(PlatnikLokalu.Odbiorca) Then
                LvItem.SubItems.Add(PlatnikLokalu.Odbiorca.Nazwa)
            Else
                ' An empty cell keeps the same column count for rows without Odbiorca.
                LvItem.SubItems.Add("")
            End If
            LvItem.Tag = PlatnikLokalu
            LvItem.ImageIndex = 0

            If Not IsNothing(TmpObj.PlatnikLokalu) Then
                ' Matching is by Id, not by object reference.
                If PlatnikLokalu.Id = TmpObj.PlatnikLokalu.Id Then
                    LvItem.Selected = True
                    LvItem.Focused = True
                End If
            End If
        Next PlatnikLokalu

        ' Makes the buttons reflect any preselection made in the loop.
        PVKlawisze()
    End Sub

    Private Sub ListV_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListV.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
