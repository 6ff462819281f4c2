''' <summary>
''' Edits one CLokal in a frmBaseItem form. PVFillForm copies the item into the combo and text
''' boxes. PVValidateForm checks those boxes, PVKlawisze uses its result to enable OK and Save and
''' locks the editors while the user's period is closed, and PVFillObject writes the boxes back to
''' the item. Context menu items, the toolbar drop-down and the payer button all route a tag string
''' into PVButtonClick. The payer and owner shown are the ones in effect on the user's system date.
''' </summary>
Public NotInheritable Class frmLokalItem
    Inherits frmBaseItem

    ''' <summary>
    ''' Holds the payer window; PVButtonClick creates it only while this is Nothing, so repeated
    ''' clicks do not open a second copy.
    ''' </summary>
    Private WithEvents fPlatnicyLokalu As frmPlatnicyLokalu

    Private Sub frmLokal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both popups share one handler that tells the menus apart by reference, and every item
        ' click goes through CtxMnu_Click, which forwards the item's Tag.
        AddHandler CtxMnuSkladniki.Popup, AddressOf CtxMnu_Popup
        AddHandler CtxMnuMierniki.Popup, AddressOf CtxMnu_Popup
        AddHandler CtxMnuSkladnikiNewSkladnik.Click, AddressOf CtxMnu_Click
        AddHandler CtxMnuSkladnikiNewZestaw.Click, AddressOf CtxMnu_Click
        AddHandler CtxMnuSkladnikiOpen.Click, AddressOf CtxMnu_Click
        AddHandler CtxMnuSkladnikiDelete.Click, AddressOf CtxMnu_Click
        AddHandler CtxMnuMiernikiNew.Click, AddressOf CtxMnu_Click
        AddHandler CtxMnuMiernikiOpen.Click, AddressOf CtxMnu_Click
        AddHandler CtxMnuMiernikiDelete.Click, AddressOf CtxMnu_Click

    End Sub

    Protected Overrides Sub PVFillForm()

        Dim lLokal As CLokal = Me.Item

        With ObjApp
            ' The CListItem built from the current type's Id tells the fill routine which row to
            ' select.
            Call .FillAnyCbo(CboTypLokalu, "SELECT * FROM tbTypyLokali ORDER BY Sort", New CListItem(lLokal.TypLokalu.Id))
        End With

        ' pola tekstowe
        TxtNrLokalu.Text = lLokal.NrLokalu
        ' Four decimals match the precision PVFillObject uses when reading the share back.
        TxtUdzial.Text = Format(lLokal.Udzial, "0.0000")
        ' At least one integer digit and two decimals are always shown, the same precision used
        ' when saving.
        TxtPowierzchnia.Text = Format(lLokal.Powierzchnia, "### ### ##0.00")
        TxtPowierzchniaDod.Text = Format(lLokal.PowierzchniaDod, "### ### ##0.00")
        TxtIloscOsob.Text = Format(lLokal.IloscOsob, "0")
        TxtIloscIzb.Text = Format(lLokal.IloscIzb, "0")

        ' The payer lookup is by date; Nothing means no payer covers that date, so both boxes show
        ' a message carrying the date instead.
        If Not IsNothing(lLokal.Platnik(ObjApp.CurrentUser.Config.DataSystemowa)) Then
            TxtPlatnik.Text = lLokal.Platnik(ObjApp.CurrentUser.Config.DataSystemowa).Platnik.Nazwa
            TxtWlasciciel.Text = lLokal.Platnik(ObjApp.CurrentUser.Config.DataSystemowa).Wlasciciel.Nazwa
        Else
            TxtPlatnik.Text = "Brak płatnka na dzień " & Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd")
            TxtWlasciciel.Text = "Brak właściciela na dzień " & Format(ObjApp.CurrentUser.Config.DataSystemowa, "yyyy-MM-dd")
        End If

        'wypełnienie pozostałych pol
        With ObjApp
            ' No current value is passed, but an extra item with Id 0 is added to the list.
            Call .FillAnyCbo(CboZestawSkladnikow, "SELECT * FROM tbZestawySkladnikow ORDER BY Sort", , New CListItem(0, "Wszystkie zestawy składników"))
        End With

        ' The parent is cast to CBudynek for the building name, and the payer part repeats
        ' TxtPlatnik, so it can be the "no payer" message.
        Me.Text = lLokal.FriendName() & " (" & CType(lLokal.Parent, CBudynek).Nazwa & ") Płatnik: " & TxtPlatnik.Text

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim lLokal As CLokal = Item

        ' Relies on PVValidateForm having required a selected item.
        lLokal.TypLokalu = New CTypLokalu(CType(CboTypLokalu.SelectedItem, CListItem).Id)
        lLokal.NrLokalu = TxtNrLokalu.Text
        lLokal.Udzial = PVToDecimal(TxtUdzial.Text, 4)
        lLokal.Powierzchnia = PVToDecimal(TxtPowierzchnia.Text, 2)
        lLokal.PowierzchniaDod = PVToDecimal(TxtPowierzchniaDod.Text, 2)
        lLokal.IloscOsob = PVToDecimal(TxtIloscOsob.Text, 0)
        lLokal.IloscIzb = PVToDecimal(TxtIloscIzb.Text, 0)

    End Sub

    Protected Overrides Sub PVKlawisze()

        ' Validation runs on every refresh, so OK and Save follow the current field contents.
        Dim lForm As Boolean = PVValidateForm.BResult

        ' Only a closed period disables the editors; this method never re-enables them.
        If ObjApp.CurrentUser.Config.Okres.Status = COkres.StatusOkresu.Zamkniety Then
            ' okres zamknięty - blokowanie edycji
            CboTypLokalu.Enabled = False
            TxtNrLokalu.Enabled = False
            TxtUdzial.Enabled = False
            TxtPowierzchnia.Enabled = False
            TxtPowierzchniaDod.Enabled = False
            TxtIloscOsob.Enabled = False
            TxtIloscIzb.Enabled = False
            TxtPlatnik.Enabled = False
            TxtWlasciciel.Enabled = False
            TBarMierniki.Enabled = False
            TBarSkladniki.Enabled = False
            BtPlatnik.Enabled = False
        End If

        ' włączenie / wyłączenie przycisków 
        BtOk.Enabled = lForm
        BtSave.Enabled = lForm

    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim lOK As Boolean = True

        ' Any failed check clears the flag, so an empty number or any text that does not parse as
        ' a decimal blocks saving.
        If IsNothing(CboTypLokalu.SelectedItem) Then lOK = False
        If TxtNrLokalu.Text = "" Then lOK = False
        If Not PVIsDecimal(TxtUdzial.Text) Then lOK = False
        If Not PVIsDecimal(TxtPowierzchnia.Text) Then lOK = False
        If Not PVIsDecimal(TxtPowierzchniaDod.Text) Then lOK = False
        If Not PVIsDecimal(TxtIloscOsob.Text) Then lOK = False
        If Not PVIsDecimal(TxtIloscIzb.Text) Then lOK = False

        Return New CRet(lOK)

    End Function

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)

        Dim lLokal As CLokal = Item

        Select Case lStrTag
            Case "PLATNIK"
                If IsNothing(fPlatnicyLokalu) Then
                    fPlatnicyLokalu = New frmPlatnicyLokalu
                    ' The window gets the lokal's Platnicy collection, so payers are edited there
                    ' rather than on this form.
                    fPlatnicyLokalu.Item = lLokal.Platnicy
                    fPlatnicyLokalu.Show()
                    fPlatnicyLokalu.PVSetFocus("DEFAULT")
                End If
            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select

    End Sub

    Private Sub CtxMnu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The menu item's Tag carries the same command string the toolbar and buttons use.
        Dim lMnu As PVContextMenu.CMenuItem = sender
        PVButtonClick(lMnu.Tag)

    End Sub

    Private Sub CtxMnu_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim lMenu As PVContextMenu = sender
        ' Every menu item is enabled only while the user's period is open.
        Dim lBOkres As Boolean = ObjApp.CurrentUser.Config.Okres.Status = COkres.StatusOkresu.Otwarty

        If lMenu.Equals(CtxMnuSkladniki) Then
            CtxMnuSkladnikiNewSkladnik.Enabled = lBOkres
            CtxMnuSkladnikiNewZestaw.Enabled = lBOkres
            ' Open needs exactly one selected row, while Delete works on one or more.
            CtxMnuSkladnikiOpen.Enabled = lBOkres And ListVSkladniki.SelectedItems.Count = 1
            CtxMnuSkladnikiDelete.Enabled = lBOkres And ListVSkladniki.SelectedItems.Count > 0
        ElseIf lMenu.Equals(CtxNewSkladnik) Then
            CtxNewSkladnikSkladnik.Enabled = lBOkres
            CtxNewSkladnikZestaw.Enabled = lBOkres
        ElseIf lMenu.Equals(CtxMnuMierniki) Then
            CtxMnuMiernikiNew.Enabled = lBOkres
            CtxMnuMiernikiOpen.Enabled = lBOkres And ListVMierniki.SelectedItems.Count = 1
            CtxMnuMiernikiDelete.Enabled = lBOkres And ListVMierniki.SelectedItems.Count > 0
        End If

    End Sub

    Private Sub TBarSkladniki_ButtonDropDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBarSkladniki.ButtonDropDown

        Dim lString As String = e.Button.Tag

        Select Case lString
            Case "NEWSKLADNIK"
                ' Calling the popup handler directly sets the enabled state before the drop-down
                ' menu appears.
                CtxMnu_Popup(CtxNewSkladnik, New EventArgs)
        End Select

    End Sub

    Private Sub BtPlatnik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPlatnik.Click

        ' Same path as the PLATNIK tag, so the one-window rule applies.
        PVButtonClick("PLATNIK")

    End Sub
End Class
