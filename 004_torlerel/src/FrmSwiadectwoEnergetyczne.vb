''' <summary>
''' Edits a CSwiadectwoEnergetyczne held in the inherited Item. PVFillForm copies the object's
''' values into the controls, PVFillObject writes the control values back, and PVKlawisze enables OK
''' and Save only while PVValidateForm passes. Decimal fields are shown with four decimal places and
''' read back through PVToDecimal at four places. For a record whose Id is 0, leaving the issue-date
''' picker once sets the expiry date ten years later.
''' </summary>
Public NotInheritable Class FrmSwiadectwoEnergetyczne
#Region "Events"
    Private Sub DtDataWystawienia_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles DtDataWystawienia.LostFocus
        ' Static keeps this flag between calls, so the ten-year default is applied at most once
        ' per form instance and a later edit of the issue date leaves a hand-set expiry alone.
        Static _bRunOnce As Boolean = False
        Dim objSwiadectwo As CSwiadectwoEnergetyczne = DirectCast(Item, CSwiadectwoEnergetyczne)

        If _bRunOnce = False And objSwiadectwo.Id = 0 Then
            _bRunOnce = True
            ' AddYears keeps day and month, except that a 29 February issue date gives 28
            ' February.
            Me.DtDataWaznosci.Value = Me.DtDataWystawienia.Value.AddYears(10)
        End If

    End Sub

#End Region


#Region "Form validation & control"
    Protected Overrides Sub PVFillForm()
        Dim objSwiadectwo As CSwiadectwoEnergetyczne = DirectCast(Me.Item, CSwiadectwoEnergetyczne)

        Me.Text = "Świadectwo energetyczne lokalu: " & objSwiadectwo.Lokal.AdresAsString

        Me.TxtNumerSwiadectwa.Text = objSwiadectwo.NumerSwiadectwa
        Me.DtDataWystawienia.Value = objSwiadectwo.DataWystawienia
        Me.DtDataWaznosci.Value = objSwiadectwo.DataWaznosci
        Me.TxtPowierzchniaRTP.Text = Format(objSwiadectwo.PowierzchniaRTP, "### ##0.0000")
        ' The query lists only units of the two energy types, ordered by Id, and the certificate's
        ' current unit Id is passed to preselect its entry.
        ObjApp.FillAnyCbo(Me.CboJm,
                          "SELECT * FROM tbJm WHERE Typ = " & CJm.eJmTyp.Energia & " OR Typ = " & CJm.eJmTyp.EnergiaCieplna &
                          " ORDER BY Id", New CListItem(objSwiadectwo.Jm.Id), Nothing)
        Me.TxtWRZEU.Text = Format(objSwiadectwo.WRZEU, "### ##0.0000")
        Me.TxtWRZEK.Text = Format(objSwiadectwo.WRZEK, "### ##0.0000")
        Me.TxtWRZNEP.Text = Format(objSwiadectwo.WRZNEP, "### ##0.0000")
        Me.TxtJWECO2.Text = Format(objSwiadectwo.JWECO2, "### ##0.0000")
        Me.TxtUOZE.Text = Format(objSwiadectwo.UOZE, "### ##0.0000")

    End Sub

    Protected Overrides Sub PVFillObject()
        Dim objSwiadectwo As CSwiadectwoEnergetyczne = DirectCast(Me.Item, CSwiadectwoEnergetyczne)

        objSwiadectwo.NumerSwiadectwa = Me.TxtNumerSwiadectwa.Text
        ' Taking .Date drops the time part, so the stored dates hold whole days, as PVValidateForm
        ' compares them.
        objSwiadectwo.DataWystawienia = Me.DtDataWystawienia.Value.Date
        objSwiadectwo.DataWaznosci = Me.DtDataWaznosci.Value.Date
        objSwiadectwo.PowierzchniaRTP = PVToDecimal(Me.TxtPowierzchniaRTP.Text, 4)
        ' Assumes a selected item; PVValidateForm keeps OK and Save disabled while the combo has
        ' none.
        objSwiadectwo.Jm = New CJm(DirectCast(Me.CboJm.SelectedItem, CListItem).Id)
        objSwiadectwo.WRZEU = PVToDecimal(Me.TxtWRZEU.Text, 4)
        objSwiadectwo.WRZEK = PVToDecimal(Me.TxtWRZEK.Text, 4)
        objSwiadectwo.WRZNEP = PVToDecimal(Me.TxtWRZNEP.Text, 4)
        objSwiadectwo.JWECO2 = PVToDecimal(Me.TxtJWECO2.Text, 4)
        objSwiadectwo.UOZE = PVToDecimal(Me.TxtUOZE.Text, 4)

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim objSwiadectwo As CSwiadectwoEnergetyczne = DirectCast(Me.Item, CSwiadectwoEnergetyczne)
        Dim bResult As Boolean = PVValidateForm().BResult

        Me.BtOk.Enabled = bResult
        Me.BtSave.Enabled = bResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim result As Boolean = True
        Dim objSwiadectwo As CSwiadectwoEnergetyczne = DirectCast(Me.Item, CSwiadectwoEnergetyczne)

        If IsNothing(Me.CboJm.SelectedItem) Then result = False
        ' Equal dates pass; only an expiry before the issue date fails.
        If Me.DtDataWystawienia.Value.Date > Me.DtDataWaznosci.Value.Date Then result = False
        If Me.TxtNumerSwiadectwa.Text = "" Then result = False

        If IsNumeric(Me.TxtPowierzchniaRTP.Text) = False Then result = False
        If IsNumeric(Me.TxtWRZEU.Text) = False Then result = False
        If IsNumeric(Me.TxtWRZEK.Text) = False Then result = False
        If IsNumeric(Me.TxtWRZNEP.Text) = False Then result = False
        If IsNumeric(Me.TxtJWECO2.Text) = False Then result = False
        If IsNumeric(Me.TxtUOZE.Text) = False Then result = False

        ' Every check runs, and any single failure leaves result False.
        Return New CRet(result)
    End Function
#End Region
End Class
