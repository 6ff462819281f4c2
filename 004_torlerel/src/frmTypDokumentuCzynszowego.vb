''' <summary>
''' Edits one CTypDokumentuCzynszowego held in the base form's Item. PVFillForm copies its fields
''' and linked records into text boxes, check boxes and combos, some filled from database tables,
''' and PVFillObject copies the controls back. Each wired check box or combo change reruns
''' PVKlawisze, which forces and locks controls by ledger type and by whether the item is new (Id =
''' 0), then enables BtOk and BtSave from PVValidateForm. On OK or SAVE for a new item,
''' PVButtonClick rejects a symbol that already exists in tbTypyDokumentowCzynszowych.
''' </summary>
Public NotInheritable Class frmTypDokumentuCzynszowego
    Inherits frmBaseDbItem
    Private bCheckInProgress As Boolean = True

    ''' <summary>
    ''' Handlers are attached here rather than with Handles, so change events raised before this
    ''' Load handler runs do not reach PVKlawisze. ChkKsef, CboTyp, CboVatOd and CboKsiegiOkres are
    ''' not wired, so changing them does not rerun PVKlawisze through these handlers.
    ''' </summary>
    Private Sub frmTypDokumentuCzynszowego_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler ChkRejestrdokumentow.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkTypDokumentuPoza.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkRejestrVat.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkZaliczka.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkAutoNumer.CheckedChanged, AddressOf Chk_CheckedChanged

        AddHandler CboRejestrDokumentow.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboRejestrVat.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboSposobZaplaty.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
        AddHandler CboVatOkres.SelectedIndexChanged, AddressOf Cbo_SelectedIndexChanged
    End Sub

    Protected Overrides Sub PVFillForm()
        With DirectCast(Item, CTypDokumentuCzynszowego)
            TxtSymbol.Text = .Symbol
            TxtNazwa.Text = .Nazwa
            TxtSort.Text = .Sort
            TxtDniTerminuPlatnosci.Text = .DniTerminuPlatnosci
            ' Each link check box is derived from whether the linked object exists, not from a
            ' stored flag, so Nothing means unchecked and PVFillObject writes Nothing back when it
            ' is cleared.
            ChkRejestrdokumentow.Checked = Not IsNothing(.RejestrDokumentow)
            ChkTypDokumentuPoza.Checked = Not IsNothing(.TypDokumentuPozaksiegowego)

            ChkRejestrVat.Checked = Not IsNothing(.RejestrVat)
            ChkZaliczka.Checked = .Zaliczka = CApp.YesNo.Yes
            ' An advance (Zaliczka) always shows as auto-numbered, matching PVKlawisze, which
            ' forces ChkAutoNumer on and locks it while ChkZaliczka is checked.
            ChkAutoNumer.Checked = ((.Zaliczka = CApp.YesNo.Yes) Or (.AutoNumer = CApp.YesNo.Yes))
            .FillCboTyp(CboTyp, .Typ)
            ObjApp.FillCboVatOd(CboVatOd, .VatOd)
            .FillCboVatOkres(CboVatOkres, .VatOkres)

            ' IItem carries only the Id of the current link and is passed to FillAnyCbo,
            ' presumably as the entry to select; it is Nothing when the link is absent.
            Dim IItem As CListItem
            If Not IsNothing(.RejestrDokumentow) Then
                IItem = New CListItem(.RejestrDokumentow.Id)
            Else
                IItem = Nothing
            End If
            ' Only registers whose Rola is the sales role or no role are offered.
            ObjApp.FillAnyCbo(CboRejestrDokumentow,
                              "SELECT * FROM tbRejestryDokumentow WHERE Rola = " & CStr(CRejestrDokumentow.eRole.Sprzedaz) & " OR Rola = " & CStr(CRejestrDokumentow.eRole.None) & " ORDER BY Nazwa",
                              IItem,
                              Nothing)

            CTypDokumentuCzynszowego.FillCboKsiegiOkres(CboKsiegiOkres, .KsiegiOkres)


            If Not IsNothing(.TypDokumentuPozaksiegowego) Then
                IItem = New CListItem(.TypDokumentuPozaksiegowego.Id)
            Else
                IItem = Nothing
            End If

            ObjApp.FillAnyCbo(CboTypyDokumentowPoza,
                            "SELECT * FROM tbTypyDokumentowPozaksiegowych WHERE Rola = " & CStr(CTypDokumentuPozaksiegowego.eRole.Naliczenie) & " OR Rola = " & CStr(CTypDokumentuPozaksiegowego.eRole.Rozliczenie) & " ORDER BY Nazwa",
                            IItem,
                            Nothing)

            If Not IsNothing(.RejestrVat) Then
                IItem = New CListItem(.RejestrVat.Id)
            Else
                IItem = Nothing
            End If

            ObjApp.FillAnyCbo(CboRejestrVat,
                           "SELECT * FROM tbRejestryVat ORDER BY Nazwa",
                           IItem,
                           Nothing)

            If Not IsNothing(.SposobZaplaty) Then
                IItem = New CListItem(.SposobZaplaty.Id)
            Else
                IItem = Nothing
            End If

            ObjApp.FillAnyCbo(CboSposobZaplaty,
                              "SELECT * FROM tbSposobyZaplaty ORDER BY Sort, Nazwa",
                              IItem,
                              Nothing)
            TxtSymbolRejestruEksport.Text = .SymbolRejestruEksport
            TxtDopisek.Text = .Dopisek
            CboJPK_TypDokumentu.Text = .JPK_TypDokumentu
            ' The stored marker is turned into its integer value inside a CListItem so it can be
            ' matched against the combo entries.
            CDokumentVat.FillCboZnacznikKsef(CboZnacznikKsef, New CListItem(CInt(.ZnacznikKsef)))

            ChkKsef.Checked = (.Ksef = CApp.YesNo.Yes)
            ' The description label is filled only for KSeF-enabled items here, but PVKlawisze
            ' later sets it from the selected type regardless.
            If (.Ksef = CApp.YesNo.Yes) Then
                LblTypDokumentuKsefOpis.Text = CTypDokumentuCzynszowego.TypDokumentuKsefOpis(.Typ)
            Else
                LblTypDokumentuKsefOpis.Text = ""
            End If
        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        With DirectCast(Item, CTypDokumentuCzynszowego)
            .Symbol = TxtSymbol.Text
            .Nazwa = TxtNazwa.Text
            ' CInt throws on non-numeric text; PVKlawisze enables BtOk and BtSave only when
            ' PVValidateForm accepts these fields.
            .Sort = CInt(TxtSort.Text)
            ' PVValidateForm accepts decimals here, and CInt rounds half to even, so "7.5" becomes
            ' 8 and "6.5" becomes 6.
            .DniTerminuPlatnosci = CInt(TxtDniTerminuPlatnosci.Text)


            If ChkRejestrdokumentow.Checked Then
                ' The linked register is rebuilt from the selected Id only; the unchecked branch
                ' clears the link entirely.
                .RejestrDokumentow = New CRejestrDokumentow(DirectCast(CboRejestrDokumentow.SelectedItem, CListItem).Id)
            Else
                .RejestrDokumentow = Nothing
            End If

            .KsiegiOkres = DirectCast(DirectCast(CboKsiegiOkres.SelectedItem, CListItem).Id, CTypDokumentuCzynszowego.EKsiegiOkres)

            If ChkTypDokumentuPoza.Checked Then
                .TypDokumentuPozaksiegowego = New CTypDokumentuPozaksiegowego(DirectCast(CboTypyDokumentowPoza.SelectedItem, CListItem).Id)
            Else
                .TypDokumentuPozaksiegowego = Nothing
            End If

            .Typ = DirectCast(DirectCast(CboTyp.SelectedItem, CListItem).Id, CTypDokumentuCzynszowego.eTypDokumentuCzynszowego)
            .VatOd = DirectCast(DirectCast(CboVatOd.SelectedItem, CListItem).Id, CApp.eVatOd)

            If ChkRejestrVat.Checked Then
                .RejestrVat = New CRejestrVat(DirectCast(CboRejestrVat.SelectedItem, CListItem).Id)
            Else
                .RejestrVat = Nothing
            End If

            .VatOkres = DirectCast(DirectCast(CboVatOkres.SelectedItem, CListItem).Id, CTypDokumentuCzynszowego.eVatOkres)
            ' IIf returns Object, so the chosen YesNo value is converted back with CInt before
            ' storing.
            .Zaliczka = CInt(IIf(ChkZaliczka.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
            .AutoNumer = CInt(IIf(ChkAutoNumer.Checked, CApp.YesNo.Yes, CApp.YesNo.No))
            ' The payment method is always set because PVValidateForm rejects an empty
            ' CboSposobZaplaty.
            .SposobZaplaty = New CSposobZaplaty(DirectCast(CboSposobZaplaty.SelectedItem, CListItem).Id)
            .SymbolRejestruEksport = TxtSymbolRejestruEksport.Text
            .Dopisek = TxtDopisek.Text


            .JPK_TypDokumentu = CboJPK_TypDokumentu.Text
            .ZnacznikKsef = DirectCast(DirectCast(CboZnacznikKsef.SelectedItem, CListItem).Id, CDokumentVat.EZnacznikKsef)
            If (ChkKsef.Checked) Then
                .Ksef = CApp.YesNo.Yes
            Else
                .Ksef = CApp.YesNo.No
            End If
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObjItem As CTypDokumentuCzynszowego = DirectCast(Item, CTypDokumentuCzynszowego)
        Dim lBOk As Boolean = PVValidateForm.BResult

        ' The ledger type fixes which link check boxes are on and editable. Setting Checked raises
        ' CheckedChanged, which re-enters PVKlawisze; the nested call sets the same values, so it
        ' stops there.
        Select Case ObjApp.Ewidencja.TypEwidencji
            Case CEwidencja.eTypEwidencji.All
                ChkRejestrdokumentow.Checked = True
                ChkTypDokumentuPoza.Checked = True
                ChkRejestrdokumentow.Enabled = True
                ChkTypDokumentuPoza.Enabled = True
            Case CEwidencja.eTypEwidencji.Ksiegi
                ChkRejestrdokumentow.Checked = True
                ChkTypDokumentuPoza.Checked = False
                ChkRejestrdokumentow.Enabled = True
                ChkTypDokumentuPoza.Enabled = False
            Case CEwidencja.eTypEwidencji.Pozaksiegowa
                ChkRejestrdokumentow.Checked = False
                ChkTypDokumentuPoza.Checked = True
                ChkRejestrdokumentow.Enabled = False
                ChkTypDokumentuPoza.Enabled = True
        End Select


        ' Type and VAT basis can be chosen only while the item is new (Id = 0); after the first
        ' save they are locked.
        CboTyp.Enabled = lObjItem.Id = 0
        CboVatOd.Enabled = lObjItem.Id = 0

        ChkZaliczka.Enabled = True
        ChkAutoNumer.Enabled = (lObjItem.Id = 0)

        CboRejestrDokumentow.Enabled = ChkRejestrdokumentow.Checked
        CboTypyDokumentowPoza.Enabled = ChkTypDokumentuPoza.Checked
        CboRejestrVat.Enabled = ChkRejestrVat.Checked
        CboVatOkres.Enabled = ChkRejestrVat.Checked
        CboZnacznikKsef.Enabled = ChkRejestrVat.Checked

        ' An advance must be auto-numbered, so ChkAutoNumer is forced on and locked; otherwise it
        ' stays editable only for a new item.
        If (ChkZaliczka.Checked) Then
            ChkAutoNumer.Checked = True
            ChkAutoNumer.Enabled = False
        Else
            ChkAutoNumer.Enabled = (lObjItem.Id = 0)
        End If

        ' Only users holding the Admin role, of any role type and scope, may edit the export
        ' register symbol.
        TxtSymbolRejestruEksport.Enabled = ObjApp.CurrentUser.HaveSecurityRole(CSecurityRoles.eRoleValue.Admin, CUserSecurityRole.eRoleType.Any, CUserSecurityRole.eRoleApply.Any)

        Dim iTyp As CTypDokumentuCzynszowego.eTypDokumentuCzynszowego = DirectCast(DirectCast(CboTyp.SelectedItem, CListItem).Id, CTypDokumentuCzynszowego.eTypDokumentuCzynszowego)
        ChkKsef.Enabled = CTypDokumentuCzynszowego.AllowKsef(iTyp)
        ' A type that does not allow KSeF clears the check box as well as disabling it, so
        ' PVValidateForm's AllowKsef rule cannot fail from a stale tick.
        If Not CTypDokumentuCzynszowego.AllowKsef(iTyp) Then ChkKsef.Checked = False
        LblTypDokumentuKsefOpis.Text = CTypDokumentuCzynszowego.TypDokumentuKsefOpis(iTyp)

        ' lBOk was computed at the start, before this call forced any controls; nested calls
        ' triggered by those changes recompute it.
        BtOk.Enabled = lBOk
        BtSave.Enabled = lBOk
    End Sub

    ''' <summary>
    ''' Field checks accumulate into lBOk, while the KSeF and marker rules return False at once.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBOk As Boolean = True

        If IsNothing(CboZnacznikKsef.SelectedItem) Then Return New CRet(False)

        If Trim(TxtNazwa.Text) = "" Then lBOk = False
        If Trim(TxtSymbol.Text) = "" Then lBOk = False
        ' IsNumeric admits decimals and signs; the magnitude limit keeps the later CInt in range,
        ' so "3000000000" is rejected.
        If Not IsNumeric(TxtSort.Text) OrElse Math.Abs(CDbl(TxtSort.Text)) > Integer.MaxValue Then lBOk = False
        If Not PVIsDecimal(TxtDniTerminuPlatnosci.Text) OrElse Math.Abs(PVToDecimal(TxtDniTerminuPlatnosci.Text, 0)) > Integer.MaxValue Then lBOk = False
        ' A checked link must have a selected record, otherwise PVFillObject would cast a missing
        ' selection.
        If (ChkRejestrdokumentow.Checked And IsNothing(CboRejestrDokumentow.SelectedItem)) Then lBOk = False
        If (ChkTypDokumentuPoza.Checked And IsNothing(CboTypyDokumentowPoza.SelectedItem)) Then lBOk = False

        If (ChkRejestrVat.Checked And IsNothing(CboRejestrVat.SelectedItem)) Then lBOk = False
        If (ChkRejestrVat.Checked And IsNothing(CboVatOkres.SelectedItem)) Then lBOk = False

        If IsNothing(CboSposobZaplaty.SelectedItem) Then lBOk = False

        Dim iTyp As CTypDokumentuCzynszowego.eTypDokumentuCzynszowego = DirectCast(DirectCast(CboTyp.SelectedItem, CListItem).Id, CTypDokumentuCzynszowego.eTypDokumentuCzynszowego)

        If (ChkKsef.Checked AndAlso Not CTypDokumentuCzynszowego.AllowKsef(iTyp)) Then
            Return New CRet(False)
        End If

        If (IsNothing(CboZnacznikKsef.SelectedItem)) Then Return New CRet(False)
        Dim iZnacznikKsefe As CDokumentVat.EZnacznikKsef = DirectCast(DirectCast(CboZnacznikKsef.SelectedItem, CListItem).Id, CDokumentVat.EZnacznikKsef)

        ' With a VAT register the marker must not be Brak.
        If (ChkRejestrVat.Checked And iZnacznikKsefe = CDokumentVat.EZnacznikKsef.Brak) Then Return New CRet(False)
        ' The marker must be NrKsef exactly when ChkKsef is checked: with ChkKsef unchecked and
        ' marker NrKsef the form is invalid, as it is with ChkKsef checked and any other marker.
        If (ChkKsef.Checked) Then
            If (iZnacznikKsefe <> CDokumentVat.EZnacznikKsef.NrKsef) Then Return New CRet(False)
        Else
            If (iZnacznikKsefe = CDokumentVat.EZnacznikKsef.NrKsef) Then Return New CRet(False)
        End If

        Return New CRet(lBOk)
    End Function

    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet

        Dim lObjItem As CTypDokumentuCzynszowego = DirectCast(Item, CTypDokumentuCzynszowego)

        Select Case lStrTag
            Case "OK", "SAVE"
                ' Sprawdzamy czy już taka pozycja istnieje
                If (lObjItem.Id > 0) Then
                    ' Existing items skip the duplicate check, so changing the symbol of a saved
                    ' item is not checked here.
                    Return MyBase.PVButtonClick(lStrTag)
                ElseIf (lObjItem.Id = 0) Then

                    Dim lObjCommand As New CSqlCommand

                    lObjCommand.Command = "SELECT Id"

                    lObjCommand.From = "FROM tbTypyDokumentowCzynszowych"

                    ' Appending 'X' to both sides keeps trailing spaces significant, since SQL
                    ' string equality pads the shorter value with spaces: stored "FV " and entered
                    ' "FV" compare as "FV X" and "FVX" and differ.
                    lObjCommand.WhereItems.Add("Symbol + 'X' = @Symbol")

                    lObjCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Symbol", TxtSymbol.Text & "X"))

                    Dim lDrRow As DataRow = ObjApp.Db.GetDataTableRow(lObjCommand)

                    ' No matching row means the symbol is free, so the base class performs the
                    ' normal OK or SAVE handling.
                    If (IsNothing(lDrRow)) Then
                        Return MyBase.PVButtonClick(lStrTag)
                    Else
                        Return New CRet(False, "Typ dokumentu o symbolu " & TxtSymbol.Text & " już istnieje.")
                    End If
                End If
            Case Else
                Return MyBase.PVButtonClick(lStrTag)
        End Select

        ' Reached only for OK or SAVE when Id is negative, which matches neither branch above.
        Return New CRet
    End Function

#Region "Dokument check-boxies zmiana"

    ''' <summary>
    ''' Shared by every wired check box so any change re-evaluates locks and button state.
    ''' </summary>
    Private Sub Chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub

    Private Sub Cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub
#End Region

    ''' <summary>
    ''' Wired with Handles, so this also runs whenever the marker combo changes, including when it
    ''' is filled; it refreshes the marker description before recomputing the controls.
    ''' </summary>
    Private Sub CboZnacznikKsef_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboZnacznikKsef.SelectedIndexChanged
        LblZnacznikKsefOpis.Text = CDokumentVat.ZnacznikKsefOpis(DirectCast(DirectCast(CboZnacznikKsef.SelectedItem, CListItem).Id, CDokumentVat.EZnacznikKsef))
        PVKlawisze()

    End Sub

End Class
