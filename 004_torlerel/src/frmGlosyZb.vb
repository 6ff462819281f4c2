' Shows the vote records of a `CGlosyZb` collection in a grouped list and lets the user change the
' vote on the selected rows. `PVFillForm` builds the list through `FillListVGlosy`, which ends by
' calling `PVKlawisze`, which in turn asks `PVValidateForm` whether OK and Save may be enabled.
' `PVButtonClick` handles filtering and the three vote commands. Each changed vote is saved and
' committed or rolled back on its own.
Imports System.ComponentModel

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Declarations

Partial Public NotInheritable Class frmGlosyZb
    Inherits frmBaseItem
    Public Sub New()

        ' Ta metoda wymagana jest przez Projektanta formularzy systemu Windows.
        InitializeComponent()

        ' Dodaj kod z inicjowaniem po wywołaniu metody InitializeComponent().

    End Sub
    Protected Overrides Sub PVFillForm()
        Dim LObjGlosyZb As CGlosyZb = Item

        ' An empty filter matches every record, so the whole collection is listed.
        FillListVGlosy("")
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim LObjGlosyZb As CGlosyZb = Item

    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim LObjGlosyZb As CGlosyZb = Item

        ' `PVValidateForm` here always returns a successful result, so both buttons end up
        ' enabled.
        With PVValidateForm()
            BtOk.Enabled = .BResult
            BtSave.Enabled = .BResult
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the list from scratch. `lSelectedIndex` counts rows as shown after filtering, not
    ''' positions in the collection.
    ''' </summary>
    Private Sub FillListVGlosy(lStrFiltr As String, Optional lSelectedIndex As Integer = -1)
        Dim LObjGlosyZb As CGlosyZb = Item
        Dim LLvItem As ListViewItem = Nothing
        Dim LGlos As CGlosyZb.CGlosZb = Nothing
        Dim LLvGrp As ListViewGroup = Nothing

        ListVGlosy.Items.Clear()
        LLvGrp = Nothing
        For Each LGlos In LObjGlosyZb
            ' The match is a case-insensitive substring test on "Nazwa, Adres", because both sides
            ' are uppercased. For example, a filter of "kow" matches an entry named "Kowalski".
            If lStrFiltr = "" OrElse InStr(UCase(LGlos.Glos.PozycjaSlownika.Nazwa + ", " + LGlos.Glos.PozycjaSlownika.Adres), UCase(lStrFiltr)) > 0 Then
                ' The group key joins both ids padded to four digits, so `Slownik.Id` 12 and `Id`
                ' 7 give "00120007". The key lookup returns `Nothing` until the group is added, so
                ' each entry gets one group.
                LLvGrp = ListVGlosy.Groups((Format(LGlos.Glos.PozycjaSlownika.Slownik.Id, "0000") + Format(LGlos.Glos.PozycjaSlownika.Id, "0000")))
                If IsNothing(LLvGrp) Then
                    LLvGrp = ListVGlosy.Groups.Add((Format(LGlos.Glos.PozycjaSlownika.Slownik.Id, "0000") + Format(LGlos.Glos.PozycjaSlownika.Id, "0000")), (LGlos.Glos.PozycjaSlownika.Nazwa + ", " + LGlos.Glos.PozycjaSlownika.Adres))
                End If
                LLvItem = New ListViewItem(LGlos.Glosowanie.Nazwa)
                LLvItem.Group = LLvGrp
                LLvItem.ImageIndex = 0
                ' Sub-item 1 marks Za and sub-item 2 marks Przeciw, while Brak leaves both empty.
                ' `PVButtonClick` writes to the same indexes.
                Select Case LGlos.Glos.Glos
                    Case CGlos.eGlos.Za
                        LLvItem.SubItems.Add("X")
                        LLvItem.SubItems.Add("")
                    Case CGlos.eGlos.Przeciw
                        LLvItem.SubItems.Add("")
                        LLvItem.SubItems.Add("X")
                    Case CGlos.eGlos.Brak
                        LLvItem.SubItems.Add("")
                        LLvItem.SubItems.Add("")
                End Select
                ' The share is shown with four decimals, for example 0.25 becomes "0.2500".
                LLvItem.SubItems.Add(Format(LGlos.Glos.Udzial, "0.0000"))
                ' The record object is kept on the row, so the vote commands change it in place.
                LLvItem.Tag = LGlos
                ListVGlosy.Items.Add(LLvItem)
            End If
        Next

        ' `And` evaluates both sides. An index of -1 or one beyond the shown rows selects nothing.
        If lSelectedIndex >= 0 And ((ListVGlosy.Items.Count - 1) >= lSelectedIndex) Then
            ListVGlosy.Items(lSelectedIndex).Selected = True
            ListVGlosy.Items(lSelectedIndex).Focused = True
        End If
        PVKlawisze()
    End Sub
    Protected Overrides Sub PVButtonClick(lStrTag As String)
        Dim LObjGlosyZb As CGlosyZb = Item
        Dim LRet As New CRet
        Dim LGlos As CGlosyZb.CGlosZb = Nothing
        Dim LGlosStare As CGlos.eGlos

        Select Case lStrTag
            Case "FILTR"
                FillListVGlosy(TxtFind.Text)
            ' Each selected row is changed, saved and committed separately. If a row fails, rows
            ' already handled stay saved and the remaining rows are skipped.
            Case "GLOSYGLOSZA", "GLOSYGLOSPRZECIW", "GLOSYGLOSBRAK"
                For Each LLvItemSelected As ListViewItem In ListVGlosy.SelectedItems
                    LGlos = LLvItemSelected.Tag
                    ' The previous vote is kept so the in-memory object can be restored if saving
                    ' fails.
                    LGlosStare = LGlos.Glos.Glos
                    Select Case lStrTag
                        Case "GLOSYGLOSZA"
                            LGlos.Glos.Glos = CGlos.eGlos.Za
                        Case "GLOSYGLOSPRZECIW"
                            LGlos.Glos.Glos = CGlos.eGlos.Przeciw
                        Case "GLOSYGLOSBRAK"
                            LGlos.Glos.Glos = CGlos.eGlos.Brak
                    End Select
                    LGlos.Glos.DataGodzina = ObjApp.DataSystemowa
                    LGlos.Glos.BeginTrans()
                    LRet = LGlos.Glos.Save()
                    ' The row's cells are redrawn from the value that was just saved before the
                    ' transaction is committed.
                    If LRet.BResult Then
                        Select Case LGlos.Glos.Glos
                            Case CGlos.eGlos.Za
                                LLvItemSelected.SubItems(1).Text = "X"
                                LLvItemSelected.SubItems(2).Text = ""
                            Case CGlos.eGlos.Przeciw
                                LLvItemSelected.SubItems(1).Text = ""
                                LLvItemSelected.SubItems(2).Text = "X"
                            Case CGlos.eGlos.Brak
                                LLvItemSelected.SubItems(1).Text = ""
                                LLvItemSelected.SubItems(2).Text = ""
                        End Select
                        LGlos.Glos.CommitTrans()
                    Else
                        ' On failure the old vote is put back and the transaction rolled back. The
                        ' message is prefixed with "voting -> entry" so the user can see which row
                        ' failed.
                        LGlos.Glos.Glos = LGlosStare
                        LGlos.Glos.RollbackTrans()
                        LRet(0) = LGlos.Glosowanie.Nazwa + "->" + LGlos.Glos.PozycjaSlownika.Nazwa + ": " + LRet(0)
                        LRet.MessageBox("Zapisywanie głosu", MsgBoxStyle.Information)
                        Exit For
                    End If
                Next
            Case Else
                ' Any other tag is handled by the base form.
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

    Private Sub CtxMnuListVGlosy_Opening(sender As Object, e As CancelEventArgs) Handles CtxMnuListVGlosy.Opening
        Dim LObjGlosyZb As CGlosyZb = Item

        ' All three vote commands need at least one selected row.
        CtxMnuListVGlosyGlosZa.Enabled = ListVGlosy.SelectedItems.Count > 0
        CtxMnuListVGlosyGlosPrzeciw.Enabled = ListVGlosy.SelectedItems.Count > 0
        CtxMnuListVGlosyGlosBrak.Enabled = ListVGlosy.SelectedItems.Count > 0
    End Sub
    ''' <summary>
    ''' No checks are made, so the form always counts as valid.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim LBRet As Boolean = True
        Dim LObjGlosyZb As CGlosyZb = Item

        Return New CRet(LBRet)
    End Function

End Class
