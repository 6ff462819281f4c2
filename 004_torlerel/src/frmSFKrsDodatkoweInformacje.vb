' Lists the additional-information entries of the report held in Item and lets the user add, edit
' or delete them, or open an entry's attached file. PVFillForm and each confirmed edit go through
' FillListVPozycje, which rebuilds the rows from DodatkoweInformacje and stores each entry in its
' row Tag, where the handlers later read it back. Menu, key and button actions funnel into
' PVButtonClick by string tag, and selection changes call PVKlawisze so that commands match the
' selection.
Imports torlerel.SFKrs_1_0
Imports System.ComponentModel


Public NotInheritable Class frmSFKrsDodatkoweInformacje
    Inherits frmBaseItem


    Public Sub New()

        MyBase.New()

        InitializeComponent()

    End Sub

    Protected Overrides Sub PVFillForm()

        Dim lSprawozdanie As CSFKrsSprawozdanie = Me.Item

        ' Passing 0 selects the first row when the list is not empty.
        FillListVPozycje(0)

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lSprawozdanie As CSFKrsSprawozdanie = Me.Item

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lSprawozdanie As CSFKrsSprawozdanie = Me.Item
        Dim lObj As CSFKrsDodatkowaInformacja = Nothing

        ' Open, Delete and attachment need exactly one selected row, since their handlers read
        ' SelectedItems(0); the Opening handler further narrows the attachment item.
        CtxTsMnuNew.Enabled = True
        CtxTsMnuOpen.Enabled = ListV.SelectedItems.Count = 1
        CtxTsMnuDelete.Enabled = ListV.SelectedItems.Count = 1
        CtxTsMnuZalacznik.Enabled = ListV.SelectedItems.Count = 1

        Me.Text = lSprawozdanie.TypInfoDodAsString

        Dim lValid = PVValidateForm()
        BtOk.Enabled = lValid.BResult
        BtSave.Enabled = lValid.BResult

    End Sub

    '================ Wyliczanie pól

    Protected Overrides Function PVValidateForm() As CRet

        ' Validation is constant, so OK and Save stay enabled.
        Dim lValid As Boolean = True

        Return New CRet(lValid)
    End Function

    '================ Metody buttonów

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Dim lSprawozdanie As CSFKrsSprawozdanie = Me.Item
        Dim lObj As CSFKrsDodatkowaInformacja = Nothing
        Dim lChildForm As frmSFKrsDodatkowaInformacja

        Select Case lStrTag
            Case "NEW"
                lChildForm = New frmSFKrsDodatkowaInformacja
                ' The new entry is built from the current report.
                lChildForm.Item = New CSFKrsDodatkowaInformacja(lSprawozdanie)
                If lChildForm.ShowDialog(Me) = DialogResult.OK Then
                    lObj = lChildForm.Item
                    ' A returned entry with a non-negative Index overwrites that slot, otherwise
                    ' it is appended; that Index then drives reselection, and a negative one
                    ' selects nothing.
                    If lObj.Index >= 0 Then
                        lSprawozdanie.DodatkoweInformacje(lObj.Index) = lObj
                    Else
                        lSprawozdanie.DodatkoweInformacje.Add(lObj)
                    End If
                    FillListVPozycje(lObj.Index)
                End If
                lChildForm.Dispose()
            Case "OPEN"
                lChildForm = New frmSFKrsDodatkowaInformacja

                lChildForm.Item = ListV.SelectedItems(0).Tag
                If lChildForm.ShowDialog(Me) = DialogResult.OK Then
                    ' The edited entry goes back into the row Tag, then the rows are rebuilt from
                    ' the collection and the same row position is reselected.
                    ListV.SelectedItems(0).Tag = lChildForm.Item
                    FillListVPozycje(ListV.SelectedItems(0).Index)
                End If
                lChildForm.Dispose()
            Case "DELETE"

                If MsgBox("Usunąć zaznaczony element?", vbYesNo + vbQuestion, "Usuwanie") = vbYes Then
                    lObj = ListV.SelectedItems(0).Tag

                    lSprawozdanie.DodatkoweInformacje.Remove(lObj)
                    ' Reselecting at the removed entry's Index highlights the row that moved into
                    ' its place, or nothing if it was last.
                    FillListVPozycje(lObj.Index)
                End If

            Case "ZALACZNIK"
                Dim lTempFile As CTempFile = Nothing

                lObj = ListV.SelectedItems(0).Tag

                ' An empty file name means no attachment, so nothing is written or opened.
                If lObj.Plik_Nazwa <> "" Then
                    ' The stored bytes are written to a temporary file under the entry's file name
                    ' so the system can open it.
                    lTempFile = New CTempFile(lObj.BinaryData, lObj.Plik_Nazwa)

                    Try
                        Process.Start(lTempFile.TempPathAndFileName)
                    Catch ex As Exception
                        ' Any failure to open is only reported, so the form stays usable.
                        MsgBox(ex.Message, vbCritical, "Podgląd pliku")
                    End Try
                End If
            Case Else

                MyBase.PVButtonClick(lStrTag)

        End Select
    End Sub

    Private Sub FillListVPozycje(Optional ByVal lIndex As Int32 = -1)

        Dim lSprawozdanie As CSFKrsSprawozdanie = Me.Item
        Dim lObj As CSFKrsDodatkowaInformacja = Nothing
        Dim lListV As ListViewItem = Nothing
        Dim lLp As Integer = 0

        ListV.FullRowSelect = True

        ListV.Items.Clear()
        For Each lObj In lSprawozdanie.DodatkoweInformacje
            lLp += 1

            lListV = New ListViewItem
            ' Rows are numbered from 1 in collection order, e.g. "1.", "2.".
            lListV.Text = lLp & "."
            ' Descriptions longer than 100 characters are cut to 100; shorter ones are kept whole.
            lListV.SubItems.Add(Strings.Left(lObj.Opis, 100))
            lListV.SubItems.Add(lObj.Plik_Nazwa)

            lListV.Tag = lObj

            lListV.ImageIndex = 0

            ListV.Items.Add(lListV)
        Next

        ' The index must fall inside the rebuilt list: with 3 rows, 2 is selected but 3 is
        ' ignored.
        If lIndex >= 0 And ListV.Items.Count - 1 >= lIndex Then
            ListV.Items(lIndex).EnsureVisible()
            ListV.Items(lIndex).Selected = True
            ListV.Items(lIndex).Focused = True
        End If
    End Sub

    Private Sub CtxTsMnu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Each menu item's Tag must hold one of the command strings PVButtonClick handles.
        PVButtonClick(CType(sender, ToolStripMenuItem).Tag)
    End Sub

    Private Sub ListV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListV.KeyDown

        ' KeyData includes modifiers, so only the bare keys match, e.g. Shift+Delete is ignored.
        If e.KeyData = Keys.F2 Then
            e.Handled = True

            If ListV.SelectedItems.Count = 1 Then
                PVButtonClick("OPEN")
            End If
        End If

        If e.KeyData = Keys.Insert Then
            e.Handled = True

            ' Insert works with or without a selection, like the always-enabled New item.
            PVButtonClick("NEW")
        End If

        If e.KeyData = Keys.Delete Then
            e.Handled = True

            If ListV.SelectedItems.Count = 1 Then
                PVButtonClick("DELETE")
            End If
        End If
    End Sub

    Private Sub ListV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListV.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CtxTsMnuListV_Opening(sender As Object, e As CancelEventArgs) Handles CtxTsMnuListV.Opening

        Dim lSprawozdanie As CSFKrsSprawozdanie = Me.Item
        Dim lObj As CSFKrsDodatkowaInformacja = Nothing

        If ListV.SelectedItems.Count = 1 Then
            lObj = ListV.SelectedItems(0).Tag
            ' The attachment item is enabled only when the selected entry has a file name.
            CtxTsMnuZalacznik.Enabled = lObj.Plik_Nazwa <> ""
        Else
            CtxTsMnuZalacznik.Enabled = False
        End If

    End Sub
End Class
