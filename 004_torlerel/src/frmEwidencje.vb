''' <summary>
''' Maintains the license owner's collection of CEwidencja records through a list view and a child
''' frmEwidencja editor. The base class drives it through PVFillForm, PVKlawisze and PVButtonClick.
''' Button tags route to creating, editing or deleting a record. The child editor reports back
''' through PVFormEvent, where the record is saved in a transaction and added to the collection if
''' it is new. Edit and delete map the selected row's index straight onto the owner's collection, so
''' list rows must keep collection order.
''' </summary>
Public NotInheritable Class frmEwidencje
    Inherits frmBaseItem

    ''' <summary>
    ''' Opening a new editor replaces this reference, so only the latest editor's PVFormEvent is
    ''' handled here.
    ''' </summary>
    Private WithEvents fEwidencja As frmEwidencja

    Private Sub frmEwidencje_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub frmEwidencje_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        ' Dropping the reference detaches the WithEvents handler, so an editor still open after
        ' this form closes raises nothing here.
        Me.fEwidencja = Nothing

    End Sub

    Protected Overrides Sub PVFillForm()

        ' The list is rebuilt before the buttons are updated, because PVKlawisze reads the
        ' selection count of the refilled list.
        Me.FillListV()

        Me.PVKlawisze()

    End Sub

    ''' <summary>
    ''' Rebuilds every row in collection order. When a record is passed, the row with the same
    ''' Symbol is selected and focused, so a just-saved record stays highlighted. Matching is by
    ''' Symbol, not by reference.
    ''' </summary>
    Private Sub FillListV(Optional ByVal lObjSelectedEwidencja As CEwidencja = Nothing)

        Dim lLisVItem As ListViewItem
        Dim lObjThisEwidencja As CEwidencja
        Dim lObjMainConfig As CMainConfig = Me.Item

        ' zczyszczenie listy 

        Me.ListVEwidencje.Items.Clear()

        ' dla wszystkich ewidencji tworzymy wiersz 

        For Each lObjThisEwidencja In lObjMainConfig.LicenseOwner.Ewidencje

            ' Symbol fills the first column with image index 0; the name, maximum count and street
            ' follow as subitems in column order.
            lLisVItem = New ListViewItem(lObjThisEwidencja.Symbol, 0)
            lLisVItem.SubItems.Add(lObjThisEwidencja.Nazwa)
            lLisVItem.SubItems.Add(lObjThisEwidencja.MaxCount)
            lLisVItem.SubItems.Add(lObjThisEwidencja.Ulica)

            ' dodajemy wiersz do listy 

            Me.ListVEwidencje.Items.Add(lLisVItem)

            ' sprwdzamy czy wiersz ma być zaznaczony 

            If Not IsNothing(lObjSelectedEwidencja) Then

                If lObjThisEwidencja.Symbol = lObjSelectedEwidencja.Symbol Then

                    lLisVItem.Selected = True
                    lLisVItem.Focused = True

                End If

            End If

        Next


    End Sub

    Protected Overrides Sub PVFillObject()


    End Sub

    ''' <summary>
    ''' New is always enabled. Edit and Delete need at least one selected row, because both read
    ''' SelectedItems.Item(0).
    ''' </summary>
    Protected Overrides Sub PVKlawisze()

        ' włączanie lub wyłączanie klawiszy w zależności od zaznaczenia listy

        Dim lObjMainLogo As CMainConfig = Me.Item

        Me.BtEwidencjaNew.Enabled = True
        Me.BtEwidencjaEdit.Enabled = (Me.ListVEwidencje.SelectedItems.Count > 0)
        Me.BtEwidencjaDelete.Enabled = (Me.ListVEwidencje.SelectedItems.Count > 0)


    End Sub

    Protected Overrides Sub PVButtonClick(lStrTag As String)

        Dim lObjMainLogo As CMainConfig = Me.Item
        Dim lObjOneEwidencja As CEwidencja
        Dim lRet As CRet


        Select Case lStrTag

            Case "OK"

                ' The form closes only when the base validation succeeds; otherwise it stays open
                ' and beeps.
                If Me.PVValidateForm.BResult Then

                    ' zamykanie okna 

                    Me.Close()

                Else

                    Beep()

                End If

            Case "CLOSE"

                ' zamykanie okna 

                Me.Close()

            Case "EWIDENCJANEW"

                Windows.Forms.Cursor.Current = Cursors.WaitCursor

                ' tworzenie nowej ewidencji 

                lObjOneEwidencja = New CEwidencja
                lObjOneEwidencja.Parent = lObjMainLogo.LicenseOwner
                ' The default symbol is numbered from the current count. For example, with two
                ' records it becomes EWIDENCJA003.
                lObjOneEwidencja.Symbol = "EWIDENCJA" & Format(lObjMainLogo.LicenseOwner.Ewidencje.Count + 1, "000")

                ' formatka edycyjna - Ewidencja 

                Me.fEwidencja = New frmEwidencja()
                ' The new record is not in the collection yet; it is added only after the editor
                ' reports a successful save.
                Me.fEwidencja.Item = lObjOneEwidencja
                Me.fEwidencja.Show()
                Me.fEwidencja.PVSetFocus("DEFAULT")

                Windows.Forms.Cursor.Current = Cursors.Default

            ' The selected row's Index is used as the position in the owner's collection, which
            ' holds because FillListV adds rows in collection order.
            Case "EWIDENCJAEDIT"

                ' na podstawie zaznaczenia pobieramy wskazaną ewidencję 

                lObjOneEwidencja = lObjMainLogo.LicenseOwner.Ewidencje.Item(Me.ListVEwidencje.SelectedItems.Item(0).Index)

                '  formatka edycyjna - Ewidencja 

                Me.fEwidencja = New frmEwidencja
                Me.fEwidencja.Item = lObjOneEwidencja
                Me.fEwidencja.Show()
                Me.fEwidencja.PVSetFocus("DEFAULT")

            Case "EWIDENCJADELETE"

                ' na podstawie zaznaczenia pobieramy wskazaną ewidencję 

                lObjOneEwidencja = lObjMainLogo.LicenseOwner.Ewidencje.Item(Me.ListVEwidencje.SelectedItems.Item(0).Index)

                ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
                If MsgBox("Usunięcie ewidencji spowoduje nieodwracalne usunięcie danych!" & vbCrLf & vbCrLf &
                           "Usunąć ewidencję: " & lObjOneEwidencja.Nazwa & " ?", MsgBoxStyle.Question Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, "Usuwanie ewidencji (" & lObjOneEwidencja.Nazwa & ")") = MsgBoxResult.Yes Then

                    ' wykonanie odświerzenia 

                    Me.Refresh()

                    ' właściwe usunięcie bazdany

                    Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    ' The record's databases are removed first, outside any transaction; the
                    ' record itself is deleted only if this succeeds.
                    lRet = lObjOneEwidencja.DeleteDatabases()

                    Windows.Forms.Cursor.Current = Cursors.Default

                    If lRet.BResult Then

                        ' Only a committed delete removes the record from the in-memory collection
                        ' and refills the list, so a failed delete leaves both unchanged.
                        lObjOneEwidencja.BeginTrans()

                        ' usunięcie ewidencji

                        lRet = lObjOneEwidencja.Delete()

                        If lRet.BResult Then

                            ' operacja udana

                            lObjOneEwidencja.CommitTrans()

                            ' usunięcie ewidencji z listy ewidencji 

                            lObjMainLogo.LicenseOwner.Ewidencje.Remove(lObjOneEwidencja)

                            ' wypełnianie danych 

                            Me.PVFillForm()

                        Else

                            ' nieudane usunięcie 

                            lObjOneEwidencja.RollbackTrans()

                            lRet.MessageBox("", MsgBoxStyle.Information)

                        End If

                    Else

                        MsgBox("Usunięcie jednego z okresów księgowych nie było możliwe. Upewnij się, że nikt inny nie pracyje w programie.", MsgBoxStyle.Information, "Usuwanie ewidencji")

                        ' usunięcie bazdany się nie powiodło. Reaktywacja rekordu 

                        lObjOneEwidencja.BeginTrans()

                        ' When database removal fails, the record is saved again in a transaction
                        ' and the list is refilled, so it stays listed.
                        lRet = lObjOneEwidencja.Save()

                        If lRet.BResult Then

                            ' operacja udana

                            lObjOneEwidencja.CommitTrans()

                            ' wypełnianie danych

                            Me.PVFillForm()

                        Else

                            ' nieudana reaktywacja 

                            lObjOneEwidencja.RollbackTrans()

                            lRet.MessageBox("", MsgBoxStyle.Information)

                        End If

                    End If

                End If

        End Select

    End Sub

    Private Sub ListVEwidencje_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListVEwidencje.SelectedIndexChanged

        Me.PVKlawisze()

    End Sub

    ''' <summary>
    ''' Only the OK event is acted on; any other event just releases the editor reference and
    ''' refreshes the buttons.
    ''' </summary>
    Private Sub fEwidencja_PVFormEvent(sender As Windows.Forms.Form, e As CFormEvent) Handles fEwidencja.PVFormEvent

        Dim lObjEwidencja As CEwidencja = e.Item
        Dim lObjMainConfig As CMainConfig = Me.Item


        Dim lRet As CRet

        Dim lStrEwidencja As String = ""
        Dim lStrSymbol As String = ""
        Dim lIntAktualnyRok As Integer = Now.Year


        Dim lObjNowyOkresEwidencji As COkresEwidencji = Nothing

        Select Case e.Event

            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                ' właściwe dopisanie ewidencji 

                lObjEwidencja.Parent = lObjMainConfig.LicenseOwner

                ' zapisanie ewidencji 

                lObjEwidencja.BeginTrans()

                lRet = lObjEwidencja.Save()

                If lRet.BResult Then

                    ' operacja udana 

                    lObjEwidencja.CommitTrans()

                    Me.fEwidencja.Close()


                    ' An Index below zero is treated as a record not yet in the owner's
                    ' collection, so only new records are added; edited ones are already there.
                    If lObjEwidencja.Index < 0 Then

                        ' dodanie ewidencji jeżli jest to nowy rekord

                        lObjMainConfig.LicenseOwner.Ewidencje.Add(lObjEwidencja)

                        ' sprawdzamy czy jest to pierwsza ewidencja

                        If lObjMainConfig.LicenseOwner.Ewidencje.Count = 1 And lObjEwidencja.Okresy.Count = 0 Then

                        End If

                    End If

                    ' wypełnienie listy 

                    Me.FillListV(lObjEwidencja)

                    ' ustawienia na właściwie element wyświetlanej listy 

                    Me.ListVEwidencje.Focus()
                    ' The record's Index is used as the row position to scroll to, relying on rows
                    ' following collection order.
                    Me.ListVEwidencje.EnsureVisible(lObjEwidencja.Index)

                Else

                    ' nieudana operacja zapisu 

                    lObjEwidencja.RollbackTrans()

                    lRet.MessageBox("", MsgBoxStyle.Information)

                    ' Cancelling and leaving early keeps the editor open with its entries and
                    ' keeps fEwidencja pointing at it, so the user can correct the data and retry.
                    e.Cancel = True
                    Exit Sub

                End If

        End Select

        ' This is reached after a successful save or any non-OK event, and releasing the reference
        ' stops further events from that editor.
        Me.fEwidencja = Nothing

        Me.PVKlawisze()

    End Sub

End Class
