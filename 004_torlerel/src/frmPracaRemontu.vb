''' <summary>
''' Edits one work item of a building renovation. PVFillForm loads the item's name, hours, VAT rate
''' and net, VAT and gross amounts into the controls, and PVFillObject writes the name, hours, net
''' value and rate back. PVKlawisze locks the editable fields once the parent renovation's status is
''' Wykonany, and enables OK and Save only while PVValidateForm passes. Leaving the net field or
''' changing the rate recomputes the VAT and gross boxes.
''' </summary>
Public NotInheritable Class frmPracaRemontu

    Protected Overrides Sub PVFillForm()

        Dim mPraca As CPracaRemontu = CType(Item, CPracaRemontu)
        Dim mRemontBudynku As CRemontBudynku = CType(mPraca.Parent, CRemontBudynku)

        With mPraca
            Me.Text = "Praca przy  - " & mRemontBudynku.Nazwa
            Me.TxtNazwa.Text = .Nazwa
            Me.TxtIloscGodzin.Text = Format(.IloscGodzin, "### ### ##0.00")
            ' The VAT combo is filled from tbStawkiVat and is given a CListItem built from the
            ' item's current rate Id.
            Call ObjApp.FillAnyCbo(Me.CboStawkaVat, "SELECT * FROM tbStawkiVat", New CListItem(.StawkaVat.Id), Nothing)
            Me.TxtWrNetto.Text = Format(.WrNetto, "### ### ##0.00")
            Me.TxtWrVat.Text = Format(.WrVat, "### ### ##0.00")
            Me.TxtWrBrutto.Text = Format(.WrBrutto, "### ### ##0.00")
        End With

    End Sub

    Protected Overrides Sub PVFillObject()

        With CType(Item, CPracaRemontu)
            .Nazwa = Me.TxtNazwa.Text
            .IloscGodzin = PVToDecimal(Me.TxtIloscGodzin.Text, 2)
            ' Only net and rate are written back, because the VAT and gross boxes are
            ' display-only.
            .WrNetto = PVToDecimal(Me.TxtWrNetto.Text, 2)
            ' This needs a selected rate, and PVValidateForm fails without one.
            .StawkaVat = New CStawkaVat(CType(Me.CboStawkaVat.SelectedItem, CListItem).Id)
        End With

    End Sub

    Protected Overrides Sub PVKlawisze()
        With CType(Me.Item, CPracaRemontu)

            Dim mStatus As Boolean = Not (.RemontBudynku.Status = CRemontBudynku.eStatus.Wykonany)

            Me.TxtNazwa.Enabled = mStatus
            Me.TxtIloscGodzin.Enabled = mStatus
            Me.CboStawkaVat.Enabled = mStatus
            Me.TxtWrNetto.Enabled = mStatus
            ' VAT and gross are computed, so they stay disabled even while the renovation is open.
            Me.TxtWrVat.Enabled = False
            Me.TxtWrBrutto.Enabled = False

            Dim mRet As Boolean = PVValidateForm.BResult
            Me.BtOk.Enabled = mRet
            Me.BtSave.Enabled = mRet
        End With
    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim mRet As Boolean = True

        With CType(Me.Item, CPracaRemontu)

            If IsNumeric(Me.TxtIloscGodzin.Text) = False Then mRet = False
            If IsNumeric(Me.TxtWrNetto.Text) = False Then mRet = False
            If IsNumeric(Me.TxtWrVat.Text) = False Then mRet = False
            If IsNumeric(Me.TxtWrBrutto.Text) = False Then mRet = False

            If Me.TxtNazwa.Text = "" Then mRet = False
            If IsNothing(Me.CboStawkaVat.SelectedItem) Then mRet = False
        End With

        Return New CRet(mRet)

    End Function

    Private Sub FillTxtWrVatBrutto()

        If IsNumeric(Me.TxtWrNetto.Text) And Not IsNothing(Me.CboStawkaVat.SelectedItem) Then

            ' A scratch object computes VAT and gross, so the edited item itself changes only
            ' through PVFillObject.
            Dim mPraca As New CPracaRemontu

            mPraca.WrNetto = PVToDecimal(Me.TxtWrNetto.Text, 2)
            mPraca.StawkaVat = New CStawkaVat(CType(Me.CboStawkaVat.SelectedItem, CListItem).Id)
            Me.TxtWrVat.Text = Format(mPraca.WrVat, "### ### ##0.00")
            Me.TxtWrBrutto.Text = Format(mPraca.WrBrutto, "### ### ##0.00")
        Else
            ' If the net text is not numeric, for example "abc", or no rate is chosen, both boxes
            ' show zero.
            Me.TxtWrVat.Text = Format(0, "### ### ##0.00")
            Me.TxtWrBrutto.Text = Format(0, "### ### ##0.00")
        End If

    End Sub

    ''' <summary>
    ''' The same recalculation also runs when LblWrNetto loses focus.
    ''' </summary>
    Private Sub LblWrNetto_Leave(sender As Object, e As EventArgs) Handles TxtWrNetto.Leave, LblWrNetto.Leave
        Call FillTxtWrVatBrutto()
    End Sub

    Private Sub CboStawkaVat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboStawkaVat.SelectedIndexChanged
        Call FillTxtWrVatBrutto()
    End Sub

    Private Sub GBox_Enter(sender As Object, e As EventArgs) Handles GBox.Enter

    End Sub
End Class
