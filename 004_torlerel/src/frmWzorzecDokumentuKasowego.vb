''' <summary>
''' Edits a cash document template: PVFillForm copies the object's fields into text boxes, and
''' PVFillObject copies them back, trimming both account numbers and turning Sort into an Int32.
''' PVValidateForm requires non-blank Nazwa, NrKontaOd and NrKontaDo, and a decimal Sort whose
''' absolute value does not exceed Integer.MaxValue. PVKlawisze enables OK and Save only while that
''' check passes. For example, "-2147483648" is rejected, while "2.5" passes and is stored as 2,
''' because Convert.ToInt32 rounds halves to even.
''' </summary>
Public NotInheritable Class frmWzorzecDokumentuKasowego

    Protected Overrides Sub PVFillForm()

        With CType(Me.Item, CWzorzecDokumentuKasowego)
            Me.TxtNazwa.Text = .Nazwa
            Me.TxtSort.Text = .Sort
            Me.TxtTresc.Text = .Tresc
            Me.TxtNrKontaOd.Text = .NrKontaOd
            Me.TxtNrKontaDo.Text = .NrKontaDo
            Me.TxtOpis.Text = .Opis
        End With

    End Sub

    Protected Overrides Sub PVFillObject()

        With CType(Me.Item, CWzorzecDokumentuKasowego)
            .Nazwa = Me.TxtNazwa.Text
            .Sort = Convert.ToInt32(PVToDecimal(Me.TxtSort.Text, 0))
            .Tresc = Me.TxtTresc.Text
            .NrKontaOd = Trim(Me.TxtNrKontaOd.Text)
            .NrKontaDo = Trim(Me.TxtNrKontaDo.Text)
            .Opis = Me.TxtOpis.Text
        End With

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lBIsFormValid As Boolean = Me.PVValidateForm().BResult
        Me.BtOk.Enabled = lBIsFormValid
        Me.BtSave.Enabled = lBIsFormValid
    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim lBIsFormValid As Boolean = True
        If Trim(Me.TxtNazwa.Text) = "" Then lBIsFormValid = False
        If Trim(Me.TxtNrKontaOd.Text) = "" Then lBIsFormValid = False
        If Trim(Me.TxtNrKontaDo.Text) = "" Then lBIsFormValid = False
        If Not PVIsDecimal(Me.TxtSort.Text) OrElse Math.Abs(PVToDecimal(Me.TxtSort.Text, 0)) > Integer.MaxValue Then lBIsFormValid = False
        Return New CRet(lBIsFormValid)

    End Function

End Class
