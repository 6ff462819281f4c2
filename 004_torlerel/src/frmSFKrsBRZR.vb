''' <summary>
''' Shows the positions of one section of the report held in Me.Item in a list view, with TypPozycji
''' choosing the section, and lets the user edit their amounts inline. PVFillForm sets the caption
''' and builds the list depth-first: one row per position, followed by rows for its nested Pozycje,
''' and each row's Tag holds its position object. RefreshListVItems later rewrites those same rows
''' in place. Selecting a row, clicking it, or pressing F2 or Enter calls StartEditRow, which places
''' CtlTextBox over the row; that control's events then move the selection. IDPD rows of subtype
''' PozUzPodstPr are instead opened in a separate dialog or cleared through the OPEN and DELETE
''' commands, and a side scroll bar mirrors the selection.
''' </summary>
Public NotInheritable Class frmSFKrsBRZR

    Public Enum eTypPozycji
        Bilans
        RZiS
        ZZW
        RP
        IDPD
    End Enum
    ''' <summary>
    ''' Selects which collection of Me.Item is listed and which caption is shown, so it must be set
    ''' before the form is filled.
    ''' </summary>
    Public TypPozycji As eTypPozycji

    Private WithEvents fPozycja As frmSFKrsPozycjaBRZR

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        Me.AcceptButton = Nothing
        Me.CancelButton = Nothing

        ' The scroll bar range is the row count, so each scroll unit corresponds to one row. For
        ' example, with 100 rows SmallChange becomes 5 and LargeChange becomes 10.
        Me.PnlScrollBar.Height = Me.ListV.Height
        Me.ScrollBar.Maximum = Me.ListV.Items.Count
        Me.ScrollBar.SmallChange = Me.ScrollBar.Maximum / 20
        Me.ScrollBar.LargeChange = Me.ScrollBar.Maximum / 10

        ' Keeps the selected row highlighted while focus is in CtlTextBox during inline editing.
        ListV.HideSelection = False

    End Sub

    Private Sub FindScroll(lObjCol As Control)

    End Sub

    Protected Overrides Sub PVFillForm()

        Dim lObjSprawozdanie As SFKrs_1_0.CSFKrsSprawozdanie

        lObjSprawozdanie = Me.Item

        Me.LblTop.Text = ""
        Me.LblBottom.Text = ""

        ' The top group box is always collapsed. The bottom one stays visible only for IDPD, where
        ' LblBottom shows the name of the row being edited.
        Me.GBoxTop.Height = 0

        If Me.TypPozycji <> eTypPozycji.IDPD Then
            Me.GBoxBottom.Height = 0
        End If

        Select Case Me.TypPozycji
            Case eTypPozycji.Bilans
                Me.Text = lObjSprawozdanie.TypBilansuAsString
            Case eTypPozycji.RZiS
                Me.Text = lObjSprawozdanie.TypRZiSAsString
            Case eTypPozycji.ZZW
                Me.Text = lObjSprawozdanie.TypZZWAsString
            Case eTypPozycji.RP
                Me.Text = lObjSprawozdanie.TypRPAsString
            Case eTypPozycji.IDPD
                Me.Text = lObjSprawozdanie.TypIDPDAsString
            Case Else
                Me.Text = "BRZR - " & lObjSprawozdanie.TypSprawozdaniaAsString
        End Select

        ' Passing -1 means no row is selected after the list is built.
        Call FillListVPozycje(-1)

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjSprawozdanie As SFKrs_1_0.CSFKrsSprawozdanie

        lObjSprawozdanie = Me.Item

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lBResult As Boolean
        Dim lObjSprawozdanie As SFKrs_1_0.CSFKrsSprawozdanie
        Dim lObjPozycja As SFKrs_1_0.CSFKrsBasePozycjaBRZR = Nothing

        lObjSprawozdanie = Me.Item

        ' New is never offered. Open and Delete are enabled only when exactly one IDPD row of
        ' subtype PozUzPodstPr is selected, which matches the checks in PVButtonClick.
        Me.CtxTsMnuNew.Enabled = False

        If Me.ListV.SelectedItems.Count = 1 Then
            lObjPozycja = Me.ListV.SelectedItems(0).Tag

            Select Case lObjPozycja.Typ
                Case SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTyp.IDPD
                    Me.CtxTsMnuOpen.Enabled = lObjPozycja.TypIDPD = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr
                    Me.CtxTsMnuDelete.Enabled = lObjPozycja.TypIDPD = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr

                Case Else
                    Me.CtxTsMnuOpen.Enabled = False
                    Me.CtxTsMnuDelete.Enabled = False

            End Select

        Else
            Me.CtxTsMnuOpen.Enabled = False
            Me.CtxTsMnuDelete.Enabled = False

        End If

        ' PVValidateForm here always reports success, so OK and Save end up enabled whenever this
        ' runs.
        lBResult = Me.PVValidateForm().BResult

        Me.BtOk.Enabled = lBResult
        Me.BtSave.Enabled = lBResult

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim lBRet As Boolean = True

        Return (New CRet(lBRet))
    End Function

    Protected Overrides Sub PVButtonClick(lStrTag As String)
        Dim lObjSprawozdanie As SFKrs_1_0.CSFKrsSprawozdanie
        Dim lObjPozycja As SFKrs_1_0.CSFKrsBasePozycjaBRZR
        Dim lObjPozycjaIDPD As frmSFKrsPozycjaIDPD
        Dim lStrPozycje As String

        lObjSprawozdanie = Me.Item

        Select Case lStrTag
            Case "OPEN"

                ' GetAktPozycja returns Nothing unless exactly one row is selected.
                lObjPozycja = Me.GetAktPozycja

                If lObjPozycja.Typ = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTyp.IDPD And lObjPozycja.TypIDPD = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr Then
                    lObjPozycjaIDPD = New frmSFKrsPozycjaIDPD

                    lObjPozycjaIDPD.Item = lObjPozycja

                    ' Only an OK result triggers a refresh of all rows and updates the bottom
                    ' label with the possibly changed name. The dialog is disposed whatever the
                    ' result.
                    If lObjPozycjaIDPD.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        Call RefreshListVItems()

                        Me.LblBottom.Text = lObjPozycja.Nazwa

                    End If

                    lObjPozycjaIDPD.Dispose()
                End If

            Case "DELETE"

                lObjPozycja = Me.GetAktPozycja

                ' Deleting does not remove the row. It blanks the name, amounts and legal-basis
                ' fields, so after RefreshListVItems the row shows "-" in place of a name.
                If lObjPozycja.TypIDPD = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr Then
                    lStrPozycje = "zaznaczonej pozycji"

                    If MsgBox("Usunąć informacje z " & lStrPozycje & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Usuwanie") = MsgBoxResult.Yes Then
                        lObjPozycja.Nazwa = ""
                        lObjPozycja.KwotaRB = 0
                        lObjPozycja.KwotaRBD1 = Nothing
                        lObjPozycja.KwotaRBD2 = Nothing
                        lObjPozycja.KwotaRP = 0
                        lObjPozycja.KwotaRPD1 = Nothing
                        lObjPozycja.KwotaRPD2 = Nothing
                        lObjPozycja.Art = ""
                        lObjPozycja.Ust = ""
                        lObjPozycja.Pkt = ""
                        lObjPozycja.Lit = ""

                        Me.LblBottom.Text = lObjPozycja.Nazwa

                        Call RefreshListVItems()
                    End If
                End If

            Case Else
                ' Any other tag, such as the standard form buttons, falls through to the base
                ' form.
                MyBase.PVButtonClick(lStrTag)

        End Select

    End Sub

    ''' <summary>
    ''' Returns the position behind the single selected row, or Nothing when no row or several rows
    ''' are selected.
    ''' </summary>
    Private Function GetAktPozycja() As SFKrs_1_0.CSFKrsBasePozycjaBRZR
        Dim lObjPozycja As SFKrs_1_0.CSFKrsBasePozycjaBRZR = Nothing

        If Me.ListV.SelectedItems.Count = 1 Then
            lObjPozycja = Me.ListV.SelectedItems(0).Tag
        End If

        Return lObjPozycja
    End Function

    Private Sub FillListVPozycje(Optional lIndex As Integer = -1)
        Dim lObjSprawozdanie As SFKrs_1_0.CSFKrsSprawozdanie
        Dim lObjPozycja As SFKrs_1_0.CSFKrsBasePozycjaBRZR = Nothing
        Dim lObjPozycje As SFKrs_1_0.CSFKrsBasePozycjeBRZR = Nothing
        Dim lObjListVItem As ListViewItem = Nothing

        lObjSprawozdanie = Me.Item

        ' Sets a shared flag on the position class, so it affects every position object, not only
        ' those in this form.
        SFKrs_1_0.CSFKrsBasePozycjaBRZR.ShowFormulaErrors = True

        Me.ListV.GridLines = True
        Me.ListV.FullRowSelect = True
        Me.ListV.Items.Clear()

        Select Case Me.TypPozycji
            Case eTypPozycji.Bilans
                lObjPozycje = lObjSprawozdanie.PozycjeBilansu
            Case eTypPozycji.RZiS
                lObjPozycje = lObjSprawozdanie.PozycjeRZiS
            Case eTypPozycji.ZZW
                lObjPozycje = lObjSprawozdanie.PozycjeZZW
            Case eTypPozycji.RP
                lObjPozycje = lObjSprawozdanie.PozycjeRP
            Case eTypPozycji.IDPD
                lObjPozycje = lObjSprawozdanie.PozycjeIDPD
        End Select

        Me.ListV.Items.Clear()

        ' Only top-level positions are passed here. FillListVItemPozycja adds each one and then
        ' recursively adds its children right after it, so the list order is parent, then its
        ' whole subtree.
        For Each lObjPozycja In lObjPozycje
            lObjListVItem = New ListViewItem
            lObjListVItem.Tag = lObjPozycja

            Call FillListVItemPozycja(lObjListVItem)
        Next

        ' The index is applied only if it falls inside the rebuilt list. For example, an index of
        ' 5 on a 3-row list leaves nothing selected.
        If lIndex >= 0 And Me.ListV.Items.Count - 1 >= lIndex Then
            Me.ListV.Items(lIndex).EnsureVisible()
            Me.ListV.Items(lIndex).Selected = True
            Me.ListV.Items(lIndex).Focused = True
        End If

    End Sub

    ''' <summary>
    ''' Unlike FillListVPozycje, this reuses the existing rows. Each row already has an Index of 0
    ''' or more, so FillListVItemPozycja only rewrites its text and amounts and does not add
    ''' children again.
    ''' </summary>
    Private Sub RefreshListVItems()
        Dim lObjSprawozdanie As SFKrs_1_0.CSFKrsSprawozdanie
        Dim lObjListVItem As ListViewItem = Nothing

        lObjSprawozdanie = Me.Item

        For Each lObjListVItem In Me.ListV.Items
            Call FillListVItemPozycja(lObjListVItem)
        Next

    End Sub

    ''' <summary>
    ''' Renders one row from the position in its Tag. A row whose Index is -1 is not yet in the
    ''' list, so it gets new subitems, is added, and then has its child positions added recursively.
    ''' A row that is already listed has its subitems 1 and 2 overwritten instead.
    ''' </summary>
    Private Sub FillListVItemPozycja(lObjListVItem As ListViewItem)
        Dim lObjSprawozdanie As SFKrs_1_0.CSFKrsSprawozdanie
        Dim lObjPozycja As SFKrs_1_0.CSFKrsBasePozycjaBRZR
        Dim lObjPozycje As SFKrs_1_0.CSFKrsBasePozycjeBRZR
        Dim lIntPoziom As Integer
        Dim lStrPodstPr As String = ""

        lObjSprawozdanie = Me.Item

        lObjPozycja = lObjListVItem.Tag
        lIntPoziom = lObjPozycja.Poziom


        Select Case lObjPozycja.Typ
            Case SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTyp.IDPD
                Select Case lObjPozycja.TypIDPD
                    Case SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr
                        lStrPodstPr = ""
                        ' The legal-basis suffix is built only for a named position, and the Ust,
                        ' Pkt and Lit parts are included only when non-blank. For example, Art
                        ' "5", Ust "" and Pkt "3" give " - (podstawa prawna: Art. 5 Pkt 3)".
                        If Trim(lObjPozycja.Nazwa) <> "" Then
                            lStrPodstPr = " - (podstawa prawna: "
                            lStrPodstPr = lStrPodstPr & "Art. " & lObjPozycja.Art
                            lStrPodstPr = lStrPodstPr + IIf(Trim(lObjPozycja.Ust) <> "", " Ust. " & lObjPozycja.Ust, "")
                            lStrPodstPr = lStrPodstPr + IIf(Trim(lObjPozycja.Pkt) <> "", " Pkt " & lObjPozycja.Pkt, "")
                            lStrPodstPr = lStrPodstPr + IIf(Trim(lObjPozycja.Lit) <> "", " Lit. " & lObjPozycja.Lit, "")
                            lStrPodstPr = lStrPodstPr & ")"
                        End If

                        ' Indentation is five spaces per level, so a position at level 2 starts
                        ' with 10 spaces. A blank name is shown as "-".
                        lObjListVItem.Text = Space(lIntPoziom * 5) & IIf(Trim(lObjPozycja.Nazwa) = "", "-", lObjPozycja.Nazwa & " " & lStrPodstPr)

                    Case Else
                        lObjListVItem.Text = Space(lIntPoziom * 5) & lObjPozycja.Nazwa

                End Select

            Case Else
                Select Case lObjPozycja.TypPozycji
                    ' Stala positions show their name as is, even when blank. Other positions show
                    ' "-" for a blank name.
                    Case SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypPozycji.Stala
                        lObjListVItem.Text = Space(lIntPoziom * 5) & lObjPozycja.Nazwa

                    Case Else
                        lObjListVItem.Text = Space(lIntPoziom * 5) & IIf(Trim(lObjPozycja.Nazwa) = "", "-", lObjPozycja.Nazwa)

                End Select


        End Select

        ' Top-level rows are shaded to mark section headings.
        If lIntPoziom = 0 Then
            lObjListVItem.BackColor = Color.LightGray
        End If

        Select Case lObjPozycja.TypKwoty
            ' Positions without an amount still get two empty subitems, so every row has columns 1
            ' and 2 for later in-place updates.
            Case SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypKwoty.BrakKwoty
                If lObjListVItem.Index = -1 Then
                    lObjListVItem.SubItems.Add("")
                    lObjListVItem.SubItems.Add("")
                Else
                    lObjListVItem.SubItems(1).Text = ""
                    lObjListVItem.SubItems(2).Text = ""
                End If
            Case Else
                ' Column 1 shows KwotaRP and column 2 shows KwotaRB. Zlote shows two decimals, and
                ' Tysiace shows whole numbers grouped by spaces, so 1234567 becomes "1 234 567".
                Select Case lObjSprawozdanie.Waluta
                    Case SFKrs_1_0.CSFKrsSprawozdanie.eWaluta.Zlote
                        If lObjListVItem.Index = -1 Then
                            lObjListVItem.SubItems.Add(Format(lObjPozycja.KwotaRP, "### ### ##0.00"))
                            lObjListVItem.SubItems.Add(Format(lObjPozycja.KwotaRB, "### ### ##0.00"))
                        Else
                            lObjListVItem.SubItems(1).Text = Format(lObjPozycja.KwotaRP, "### ### ##0.00")
                            lObjListVItem.SubItems(2).Text = Format(lObjPozycja.KwotaRB, "### ### ##0.00")
                        End If
                    Case SFKrs_1_0.CSFKrsSprawozdanie.eWaluta.Tysiace
                        If lObjListVItem.Index = -1 Then
                            lObjListVItem.SubItems.Add(Format(lObjPozycja.KwotaRP, "### ### ##0"))
                            lObjListVItem.SubItems.Add(Format(lObjPozycja.KwotaRB, "### ### ##0"))
                        Else
                            lObjListVItem.SubItems(1).Text = Format(lObjPozycja.KwotaRP, "### ### ##0")
                            lObjListVItem.SubItems(2).Text = Format(lObjPozycja.KwotaRB, "### ### ##0")
                        End If
                End Select

        End Select

        Select Case lObjPozycja.TypKwoty
            Case SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypKwoty.Suma
                ' Sum rows are marked with the first image in the list view's image list.
                lObjListVItem.ImageIndex = 0

            Case Else
        End Select

        If lObjListVItem.Index = -1 Then
            Me.ListV.Items.Add(lObjListVItem)
            ' The loop reuses lObjPozycja and lObjListVItem for each child. The parent row has
            ' already been added, so reassigning them does not affect it.
            For Each lObjPozycja In lObjPozycja.Pozycje
                lObjListVItem = New ListViewItem()
                lObjListVItem.Tag = lObjPozycja

                Call FillListVItemPozycja(lObjListVItem)
            Next
        End If

    End Sub


    ''' <summary>
    ''' Routes a context menu click to PVButtonClick using the item's Tag as the command, for
    ''' example "OPEN" or "DELETE".
    ''' </summary>
    Private Sub CtxTsMnu_Click(sender As Object, e As System.EventArgs)
        Call Me.PVButtonClick(CType(sender, ToolStripMenuItem).Tag)
    End Sub

    Private Sub ListV_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ListV.KeyDown
        ' KeyData includes modifier keys, so Shift+Enter or Ctrl+F2 do not match. The key is
        ' marked handled so the list view does not process it further.
        If e.KeyData = Keys.F2 Or e.KeyData = Keys.Enter Then
            e.Handled = True

            If Me.ListV.SelectedItems.Count = 1 Then
                Call Me.StartEditRow(Me.ListV.SelectedItems(0))
            End If

        End If
    End Sub

    ''' <summary>
    ''' Decides whether the row can be edited inline and, if so, positions CtlTextBox over it. For
    ''' an IDPD row, LblBottom is updated with the name before that decision.
    ''' </summary>
    Private Sub StartEditRow(lObjListVItem As ListViewItem)
        Dim lObjPozycja As SFKrs_1_0.CSFKrsBasePozycjaBRZR
        Dim lBEdit As Boolean = False

        If IsNothing(lObjListVItem) = False Then
            lObjPozycja = lObjListVItem.Tag

            Select Case lObjPozycja.Typ
                Case SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTyp.IDPD
                    Me.LblBottom.Text = lObjPozycja.Nazwa

                    Select Case lObjPozycja.TypIDPD
                        Case SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr
                            ' This subtype is edited through the frmSFKrsPozycjaIDPD dialog, not
                            ' inline.
                            lBEdit = False

                        Case Else
                            lBEdit = True


                    End Select

                Case Else
                    lBEdit = True

            End Select

            If lBEdit Then
                Dim lPoint As Point
                Dim lPoint2 As Point
                Dim lIntY As Integer
                Dim lIntX As Integer

                ' The row is scrolled into view first, so the bounds read next are on screen.
                lObjListVItem.EnsureVisible()

                ' Converts the list view's top-left corner from screen coordinates into this
                ' form's client coordinates, which the editor's position is based on.
                lPoint = Me.ListV.PointToScreen(Point.Empty)
                lPoint2 = Me.PointToClient(lPoint)

                lIntY = lPoint2.Y + lObjListVItem.GetBounds(ItemBoundsPortion.Entire).Top()

                ' The horizontal start skips the row's icon, so the editor begins after the image.
                lIntX = Me.ListV.Left + lPoint2.X + lObjListVItem.GetBounds(ItemBoundsPortion.Entire).Left + lObjListVItem.GetBounds(ItemBoundsPortion.Icon).Width

                Select Case lObjPozycja.TypKwoty
                    ' Formula, Suma and BrakKwoty positions have no directly typed amount, so no
                    ' editor opens for them.
                    Case SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypKwoty.Formula, SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypKwoty.Suma, SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTypKwoty.BrakKwoty

                    Case Else
                        Me.CtlTextBox.Item = lObjPozycja

                        ' The editor receives the top and left position, then the width of the
                        ' name column minus the icon width and ListV.Left, then the widths of the
                        ' two amount columns.
                        Me.CtlTextBox.PVStartEdit(lIntY, _
                                                  lIntX, _
                                                  Me.ListV.Columns(0).Width - lObjListVItem.GetBounds(ItemBoundsPortion.Icon).Width - ListV.Left, _
                                                  Me.ListV.Columns(1).Width, _
                                                  Me.ListV.Columns(2).Width)
                End Select
            End If

        End If
    End Sub

    ''' <summary>
    ''' This fires on both deselection and selection. An editor opens only once exactly one row is
    ''' selected, after the menus, buttons and scroll bar have been updated.
    ''' </summary>
    Private Sub ListV_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ListV.SelectedIndexChanged
        Me.PVKlawisze()

        Call Me.SetScrollBarPosition()

        If Me.ListV.SelectedItems.Count = 1 Then
            Call Me.StartEditRow(Me.ListV.SelectedItems(0))
        End If
    End Sub

    ''' <summary>
    ''' Moves the single selection by lAdd rows. A target past either end is clamped to the first or
    ''' last row. For example, with 10 rows, index 8 and lAdd 5, the last row (index 9) is selected.
    ''' </summary>
    Private Sub SelectListVItem(lAdd As Integer)

        If ListV.SelectedItems.Count = 1 Then
            If ListV.Items.Count - 1 >= ListV.SelectedItems(0).Index + lAdd And ListV.SelectedItems(0).Index + lAdd >= 0 Then
                ListV.Items(ListV.SelectedItems(0).Index + lAdd).Focused = True
                ListV.Items(ListV.SelectedItems(0).Index + lAdd).Selected = True
            ElseIf ListV.SelectedItems(0).Index + lAdd < 0 And ListV.Items.Count > 0 Then
                Me.ListV.Items(0).Focused = True
                Me.ListV.Items(0).Selected = True
                Call StartEditRow(Me.ListV.Items(0))
            ElseIf ListV.SelectedItems(0).Index + lAdd > Me.ListV.Items.Count - 1 And ListV.Items.Count > 0 Then
                Me.ListV.Items(Me.ListV.Items.Count - 1).Focused = True
                Me.ListV.Items(Me.ListV.Items.Count - 1).Selected = True
                Call StartEditRow(Me.ListV.Items(Me.ListV.Items.Count - 1))
            End If
        End If
    End Sub

    Private Sub CtlTextBox_PVCancelEdit() Handles CtlTextBox.PVCancelEdit
        Me.ListV.Focus()
    End Sub

    Private Sub CtlTextBox_PVNextItem() Handles CtlTextBox.PVNextItem
        Me.ListV.Focus()

        Call SelectListVItem(1)
    End Sub

    Private Sub CtlTextBox_PVNextPage() Handles CtlTextBox.PVNextPage
        Me.ListV.Focus()
        If Me.ListV.SelectedItems.Count = 1 Then
            If ListV.SelectedItems(0).GetBounds(ItemBoundsPortion.Entire).Height > 0 Then
                ' The page step is the number of whole rows that fit in the list minus one. For
                ' example, height 340 and row height 17 give CInt(323 / 17) - 1 = 18. The Height >
                ' 0 check avoids dividing by zero.
                Call SelectListVItem(CInt((ListV.Height - ListV.SelectedItems(0).GetBounds(ItemBoundsPortion.Entire).Height) / ListV.SelectedItems(0).GetBounds(ItemBoundsPortion.Entire).Height) - 1)
            End If
        End If
    End Sub

    Private Sub CtlTextBox_PVPreviousItem() Handles CtlTextBox.PVPreviousItem
        Me.ListV.Focus()

        Call SelectListVItem(-1)
    End Sub

    Private Sub CtlTextBox_PVPreviousPage() Handles CtlTextBox.PVPreviousPage
        Me.ListV.Focus()
        If Me.ListV.SelectedItems.Count = 1 Then
            If ListV.SelectedItems(0).GetBounds(ItemBoundsPortion.Entire).Height > 0 Then
                ' Uses the same step as CtlTextBox_PVNextPage, negated to move upward.
                Call SelectListVItem(-1 * (CInt((ListV.Height - ListV.SelectedItems(0).GetBounds(ItemBoundsPortion.Entire).Height) / ListV.SelectedItems(0).GetBounds(ItemBoundsPortion.Entire).Height) - 1))
            End If
        End If
    End Sub

    Private Sub CtlTextBox_PVValueChanged(lObjItem As SFKrs_1_0.CSFKrsBasePozycjaBRZR) Handles CtlTextBox.PVValueChanged
        ' Every row is rewritten from its position object after a committed value, and then the
        ' selection advances one row.
        Me.RefreshListVItems()

        Me.ListV.Focus()

        Call SelectListVItem(1)

    End Sub

    Private Sub ListV_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListV.MouseUp
        If Me.ListV.SelectedItems.Count = 1 Then
            Call Me.StartEditRow(Me.ListV.SelectedItems(0))
        End If
    End Sub

    Private Sub ScrollBar_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles ScrollBar.Scroll
        ' While SetScrollBarPosition is updating the bar, lBScroll is False and scroll events are
        ' ignored, so the selection is not moved back.
        If lBScroll Then
            Me.ListV.Focus()

            ' The change in bar value is used as a row offset. For example, dragging from 10 to 13
            ' moves the selection three rows down.
            Call SelectListVItem(e.NewValue - e.OldValue)
        End If
    End Sub

    ''' <summary>
    ''' Guard flag shared by SetScrollBarPosition and ScrollBar_Scroll.
    ''' </summary>
    Dim lBScroll As Boolean = True
    Private Sub SetScrollBarPosition()
        If Me.ListV.SelectedItems.Count > 0 Then
            lBScroll = False
            ' Maps the selected row to a point on the bar. For example, row index 9 of 40 with
            ' Maximum 40 gives 40 × 10 / 40 = 10.
            Dim lDecValue As Double = (Me.ListV.SelectedItems(0).Index + 1) / Me.ListV.Items.Count
            Me.ScrollBar.Value = Me.ScrollBar.Maximum * lDecValue
            lBScroll = True
        End If
    End Sub

    Private Sub ListV_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ListV.MouseDoubleClick
        Dim lObjPozycja As SFKrs_1_0.CSFKrsBasePozycjaBRZR

        If Me.ListV.SelectedItems.Count = 1 Then
            lObjPozycja = Me.ListV.SelectedItems(0).Tag
            ' Only IDPD rows react to a double-click. PVButtonClick then opens the dialog only for
            ' the PozUzPodstPr subtype.
            If lObjPozycja.Typ = SFKrs_1_0.CSFKrsBasePozycjaBRZR.eTyp.IDPD Then
                Call PVButtonClick("OPEN")
            End If
        End If

    End Sub

End Class
