''' <summary>
''' Edits one non-accounting document type record in a form built on frmBaseDbItem. PVFillForm
''' copies the item's symbol, name, flags and role into the controls, and PVFillObject writes them
''' back. PVKlawisze enables the controls according to the item's role and allows OK and Save only
''' when PVValidateForm passes. The role list stays locked once any document already uses this type.
''' </summary>
Public NotInheritable Class frmTypDokumentuPozaksiegowego
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Set by PVFillForm: True for a new type, or when no document refers to this type yet.
    ''' </summary>
    Private BAllowChangeRola As Boolean = True
    Private Sub frmTypDokumentuCzynszowego_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Toggling auto-numbering re-runs PVKlawisze, so the buttons and enabled states follow the
        ' change.
        AddHandler ChkAutoNumer.CheckedChanged, AddressOf Chk_CheckedChanged
    End Sub
    Protected Overrides Sub PVFillForm()

        Dim obj As CTypDokumentuPozaksiegowego = DirectCast(Item, CTypDokumentuPozaksiegowego)

        TxtSymbol.Text = obj.Symbol
        TxtNazwa.Text = obj.Nazwa
        ChkAutoNumer.Checked = (obj.AutoNumer = CApp.YesNo.Yes)
        ChkVat.Checked = (obj.Vat = CApp.YesNo.Yes)

        obj.FillCboRola(CboRola, obj.Rola)

        If obj.Id = 0 Then
            BAllowChangeRola = True
        Else
            ' Only whether a row exists matters, so TOP 1 is enough; an unsaved type (Id 0) skips
            ' this query.
            Dim dtDokumenty As DataTable = MdlMain.ObjApp.Db.GetDataTableBySql("SELECT TOP 1 Id FROM tbDokumentyPozaksiegowe WHERE IdTypuDokumentu = " & obj.Id)
            BAllowChangeRola = (dtDokumenty.Rows.Count = 0)
        End If

    End Sub
    Protected Overrides Sub PVFillObject()

        Dim obj As CTypDokumentuPozaksiegowego = DirectCast(Item, CTypDokumentuPozaksiegowego)

        obj.Symbol = TxtSymbol.Text
        obj.Nazwa = TxtNazwa.Text
        obj.AutoNumer = CType(IIf(ChkAutoNumer.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)
        obj.Vat = CType(IIf(ChkVat.Checked, CApp.YesNo.Yes, CApp.YesNo.No), CApp.YesNo)
        ' Needs a selected role; PVValidateForm fails while CboRola has none.
        obj.Rola = DirectCast(CboRola.SelectedItem, CListItem).Id

    End Sub
    Protected Overrides Sub PVKlawisze()
        Dim obj As CTypDokumentuPozaksiegowego = DirectCast(Item, CTypDokumentuPozaksiegowego)

        ' Symbol, name and auto-numbering can be edited only when the item's stored role is None.
        TxtSymbol.Enabled = (obj.Rola = CTypDokumentuPozaksiegowego.eRole.None)
        TxtNazwa.Enabled = (obj.Rola = CTypDokumentuPozaksiegowego.eRole.None)
        ChkAutoNumer.Enabled = (obj.Rola = CTypDokumentuPozaksiegowego.eRole.None)
        ' VAT can be edited for None and four specific roles; for any other role it is locked.
        ChkVat.Enabled = ((obj.Rola = CTypDokumentuPozaksiegowego.eRole.None) Or (obj.Rola = CTypDokumentuPozaksiegowego.eRole.Koszty) _
            Or (obj.Rola = CTypDokumentuPozaksiegowego.eRole.Przychody) Or (obj.Rola = CTypDokumentuPozaksiegowego.eRole.Naliczenie) Or (obj.Rola = CTypDokumentuPozaksiegowego.eRole.Rozliczenie))
        ' The role can change if no documents use this type, or if the current role is None.
        CboRola.Enabled = ((BAllowChangeRola) Or (obj.Rola = CTypDokumentuPozaksiegowego.eRole.None))

        Dim bRes As Boolean = PVValidateForm().BResult

        BtOk.Enabled = bRes
        BtSave.Enabled = bRes
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim obj As CTypDokumentuPozaksiegowego = DirectCast(Item, CTypDokumentuPozaksiegowego)

        Dim bRes As Boolean = True

        'walidacja pól
        'nazwa
        If Trim(TxtNazwa.Text) = "" Then bRes = False
        'symbol
        If Trim(TxtSymbol.Text) = "" Then bRes = False
        'rola
        If IsNothing(CboRola.SelectedItem) Then bRes = False

        Return New CRet(bRes)

    End Function

    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        PVKlawisze()
    End Sub
End Class
