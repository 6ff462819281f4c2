' Provides in-place editing of meter readings shown in ListVWskazania. A text box commits or
' cancels a new current reading, and the change is pushed into the reading's settlement document
' and onward as the previous reading of later rows for the same meter. Edits clear mvarSaved, and
' an add or update reported by the base form sets it again.
Option Explicit On
Option Strict On

Imports System.Windows.Forms

Partial Public NotInheritable Class frmRozliczenie
    Inherits torlerel.frmBaseDbItem

    ''' <summary>
    ''' Enter commits only a numeric, non-negative value, compared and stored at 4 decimals. Any
    ''' other entry leaves the box open, and Escape hides it unchanged. The box's Tag must hold the
    ''' CWskazanieMiernika being edited.
    ''' </summary>
    Private Sub TxtStanAkt_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtStanAkt.KeyDown
        Dim lObjWskazanieMiernika As CWskazanieMiernika
        Dim lObjListViewItem As ListViewItem

        Select Case e.KeyCode
            Case Keys.Enter

                If IsNumeric(TxtStanAkt.Text) Then

                    If PVToDecimal(TxtStanAkt.Text, 4) >= 0 Then

                        lObjWskazanieMiernika = CType(TxtStanAkt.Tag, CWskazanieMiernika)
                        lObjListViewItem = Nothing

                        ' Only a real change recalculates the document, updates later readings and
                        ' marks the form unsaved. An unchanged value just closes the editor.
                        If lObjWskazanieMiernika.StanAktualny <> PVToDecimal(TxtStanAkt.Text, 4) Then

                            lObjWskazanieMiernika.StanAktualny = PVToDecimal(TxtStanAkt.Text, 4)
                            lObjWskazanieMiernika.DokumentRozliczenia.RefreshPozycje()

                            lObjListViewItem = FindListItemWskazanie(lObjWskazanieMiernika)

                            If Not IsNothing(lObjListViewItem) Then
                                FillListVWskazaniaStan(lObjListViewItem, lObjWskazanieMiernika)
                            End If

                            SetStanPInNextWskazanie(lObjListViewItem)

                            mvarSaved = False

                        End If

                        TxtStanAkt.Visible = False
                        ListVWskazania.Focus()

                        If Not IsNothing(lObjListViewItem) Then
                            ' Moves the selection to the row after the edited one unless that row
                            ' is last. With 5 rows, index 3 selects index 4, while index 4 gives 4
                            ' < 5 and selects nothing.
                            If Not (ListVWskazania.Items.Count - 1) < (lObjListViewItem.Index + 1) Then
                                ListVWskazania.Items(lObjListViewItem.Index + 1).Selected = True
                                ListVWskazania.Items(lObjListViewItem.Index + 1).Focused = True
                                ListVWskazania.Items(lObjListViewItem.Index + 1).EnsureVisible()
                            End If
                        End If

                    End If

                End If

                ' Marks the key as handled so Enter gets no further default processing.
                e.Handled = True

            Case Keys.Escape

                TxtStanAkt.Visible = False
                ListVWskazania.Focus()
                e.Handled = True

        End Select

    End Sub

    ''' <summary>
    ''' Walks the rows after the given one. Each later reading of the same meter Id gets as its
    ''' previous reading the current reading of the nearest earlier reading of that meter, so one
    ''' edit cascades down the chain. Each changed row is redrawn, its document refreshed and a
    ''' message shown.
    ''' </summary>
    Private Sub SetStanPInNextWskazanie(ByVal lObjPopListVItem As ListViewItem)
        Dim lInt As Integer
        Dim lObjWskazanieMiernika As CWskazanieMiernika
        Dim lObjListItemWskazanie As ListViewItem
        Dim lObjPopulum As CWskazanieMiernika

        lObjListItemWskazanie = Nothing

        lObjPopulum = CType(lObjPopListVItem.Tag, CWskazanieMiernika)

        For lInt = lObjPopListVItem.Index + 1 To ListVWskazania.Items.Count - 1

            lObjWskazanieMiernika = CType(ListVWskazania.Items.Item(lInt).Tag, CWskazanieMiernika)
            If lObjWskazanieMiernika.Miernik.Id = lObjPopulum.Miernik.Id Then
                If lObjWskazanieMiernika.StanPoprzedni <> lObjPopulum.StanAktualny Then

                    lObjWskazanieMiernika.StanPoprzedni = lObjPopulum.StanAktualny

                    ' Keeps the current reading no lower than the new previous one. For example,
                    ' previous set to 120 with current 110 makes current 120.
                    If lObjWskazanieMiernika.StanAktualny < lObjPopulum.StanAktualny Then
                        lObjWskazanieMiernika.StanAktualny = lObjPopulum.StanAktualny
                    End If

                    lObjListItemWskazanie = ListVWskazania.Items(lInt)

                    FillListVWskazaniaStan(lObjListItemWskazanie, lObjWskazanieMiernika)
                    lObjWskazanieMiernika.DokumentRozliczenia.RefreshPozycje()

                    MsgBox("Zaktualizowano stan poprzedni miernika " & lObjWskazanieMiernika.Miernik.NrMiernika _
                    & " w lokalu " & lObjWskazanieMiernika.DokumentRozliczenia.Lokal.NrLokalu & " w rozliczeniu dla " _
                    & "kolejnego właściciela lokalu (" & lObjWskazanieMiernika.DokumentRozliczenia.PlatnikLokalu.Platnik.Nazwa & ").", MsgBoxStyle.Information, "Wskazania mierników")

                End If
                ' The chain advances to this reading even when it needed no update.
                lObjPopulum = lObjWskazanieMiernika
            End If
        Next

    End Sub

    ''' <summary>
    ''' Losing focus hides the box without committing the typed text.
    ''' </summary>
    Private Sub TxtStanAkt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtStanAkt.LostFocus

        TxtStanAkt.Visible = False

    End Sub

    ''' <summary>
    ''' Searches linearly by reading Id and returns Nothing when no row matches.
    ''' </summary>
    Private Function FindListItemWskazanie(ByVal lObjWskazanieMiernika As CWskazanieMiernika) As ListViewItem
        Dim lObjListViewItem As ListViewItem

        For Each lObjListViewItem In ListVWskazania.Items
            If CType(lObjListViewItem.Tag, CWskazanieMiernika).Id = lObjWskazanieMiernika.Id Then
                FindListItemWskazanie = lObjListViewItem
                Exit Function
            End If
        Next

        FindListItemWskazanie = Nothing

    End Function

    Private Sub ListVWskazania_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListVWskazania.MouseDoubleClick

        ' Opens the editor only for a left double-click with exactly one selected row.
        If e.Button = System.Windows.Forms.MouseButtons.Left And ListVWskazania.SelectedItems.Count = 1 Then
            StartEditWskazanie()
        End If

    End Sub

    Private Sub frmRozliczenie_PVDbItemAction(ByVal lObjDbItem As CBaseDbObject, ByVal e As CBaseDbObject.DbAction) Handles Me.PVDbItemAction

        ' Other database actions leave the saved flag unchanged.
        If e = CBaseDbObject.DbAction.DbActionAdd Or e = CBaseDbObject.DbAction.DbActionUpdate Then
            mvarSaved = True
        End If

    End Sub
End Class
