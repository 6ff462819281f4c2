''' <summary>
''' Shows the numeric fields of a CSkladnikRozliczenia item in text boxes and a unit combo filled
''' from tbJm, then writes the parsed values back. While the user types, it recalculates the derived
''' boxes. It also checks that every box is numeric and that a unit is chosen. The base FrmBaseItem
''' drives the flow: PVFillForm loads the item, the change handlers react to edits, and PVFillObject
''' saves. Each override does its own work and also calls the base version.
''' </summary>
Public NotInheritable Class FrmSkladnikRozliczeniaObInfEnCieplna
    Inherits FrmBaseItem

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Passes the item's own delivery unit id to FillAnyCbo. When that unit is Nothing, it passes
    ''' the item's Jm id instead, so the combo is always filled with a unit id to match.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim objItem As CSkladnikRozliczenia = CType(Item, CSkladnikRozliczenia)

        MyBase.PVFillForm()

        ' The pattern keeps four decimals, and its space is a literal between digit groups. For
        ' example, 1234.5 becomes "1 234.5000", using the current culture's decimal separator.
        Me.TxtObInfEnCieplnaIloscDost.Text = Format(objItem.ObInfEnCieplnaIloscDost, "### ##0.0000")

        If Not IsNothing(objItem.ObInfEnCieplnaIloscDostJm) Then
            ObjApp.FillAnyCbo(Me.CboObInfEnCieplnaIloscDostJm, "SELECT Id, Nazwa FROM tbJm ORDER BY Nazwa", New CListItem(objItem.ObInfEnCieplnaIloscDostJm.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboObInfEnCieplnaIloscDostJm, "SELECT Id, Nazwa FROM tbJm ORDER BY Nazwa", New CListItem(objItem.Jm.Id), Nothing)

        End If

        Me.TxtObInfEnCieplnaIloscDost.Text = Format(objItem.ObInfEnCieplnaIloscDost, "### ##0.0000")
        Me.TxtObInfEnCieplnaIloscOdczyt.Text = Format(objItem.ObInfEnCieplnaIloscOdczyt, "### ##0.0000")
        Me.TxtObInfEnCieplnaPowierzchnia.Text = Format(objItem.ObInfEnCieplnaPowierzchnia, "### ##0.0000")
        Me.TxtObInfEnCieplnaIloscNaM2.Text = Format(objItem.ObInfEnCieplnaIloscNaM2, "### ##0.0000")
        ' Money fields keep two decimals, and the pattern allows up to nine integer digits split
        ' into groups of three.
        Me.TxtObInfEnCieplnaWrKoszt.Text = Format(objItem.ObInfEnCieplnaWrKoszt, "### ### ##0.00")
        Me.TxtObInfEnCieplnaWrKosztM2.Text = Format(objItem.ObInfEnCieplnaWrKosztM2, "### ### ##0.00")
        Me.TxtObInfEnCieplnaWrZakupSt.Text = Format(objItem.ObInfEnCieplnaWrZakupSt, "### ### ##0.00")
        Me.TxtObInfEnCieplnaWrZakupZm.Text = Format(objItem.ObInfEnCieplnaWrZakupZm, "### ### ##0.00")
        Me.TxtObInfEnCieplnaWspolczynniki.Text = objItem.ObInfEnCieplnaWspolczynniki

        ' The meter-reading unit label always shows the item's base Jm, not the unit chosen in the
        ' combo.
        Me.LblObInfEnCieplnaIloscOdczytJm.Text = objItem.Jm.Nazwa

        Me.TxtObInfEnCieplnaIloscObliczeniowa.Text = Format(objItem.ObInfEnCieplnaIloscObliczeniowa, "### ##0.0000")

    End Sub

    ''' <summary>
    ''' Only the editable inputs are written back. IloscNaM2, WrKoszt and WrKosztM2 are not stored
    ''' here; PVOnTextBoxTextChanged reads them from an object after setting its inputs.
    ''' </summary>
    Protected Overrides Sub PVFillObject()
        Dim objItem As CSkladnikRozliczenia = CType(Item, CSkladnikRozliczenia)

        MyBase.PVFillObject()

        ' The second argument to PVToDecimal is 6 for the delivered quantity, 4 for the other
        ' quantities and 2 for money.
        objItem.ObInfEnCieplnaIloscDost = PVToDecimal(Me.TxtObInfEnCieplnaIloscDost.Text, 6)
        objItem.ObInfEnCieplnaIloscDostJm = New CJm(CType(Me.CboObInfEnCieplnaIloscDostJm.SelectedItem, CListItem).Id)
        objItem.ObInfEnCieplnaIloscOdczyt = PVToDecimal(Me.TxtObInfEnCieplnaIloscOdczyt.Text, 4)
        objItem.ObInfEnCieplnaPowierzchnia = PVToDecimal(Me.TxtObInfEnCieplnaPowierzchnia.Text, 4)
        objItem.ObInfEnCieplnaWrZakupSt = PVToDecimal(Me.TxtObInfEnCieplnaWrZakupSt.Text, 2)
        objItem.ObInfEnCieplnaWrZakupZm = PVToDecimal(Me.TxtObInfEnCieplnaWrZakupZm.Text, 2)
        objItem.ObInfEnCieplnaWspolczynniki = Me.TxtObInfEnCieplnaWspolczynniki.Text
        objItem.ObInfEnCieplnaIloscObliczeniowa = PVToDecimal(Me.TxtObInfEnCieplnaIloscObliczeniowa.Text, 4)


    End Sub

    ''' <summary>
    ''' Copies the chosen delivery unit's text into the per-m2 and calculated-quantity unit labels.
    ''' When nothing is selected, it clears both labels. The base handler runs afterwards.
    ''' </summary>
    Protected Overrides Sub PVOnCboBoxChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        If sender Is Me.CboObInfEnCieplnaIloscDostJm Then
            If Not IsNothing(Me.CboObInfEnCieplnaIloscDostJm.SelectedItem) Then
                Me.LblObInfEnCieplnaIloscNaM2Jm.Text = Me.CboObInfEnCieplnaIloscDostJm.Text
                Me.LblObInfEnCieplnaIloscObliczeniowaJm.Text = Me.CboObInfEnCieplnaIloscDostJm.Text

            Else
                Me.LblObInfEnCieplnaIloscNaM2Jm.Text = ""
                Me.LblObInfEnCieplnaIloscObliczeniowaJm.Text = ""

            End If

        End If


        MyBase.PVOnCboBoxChanged(sender, e)
    End Sub

    Protected Overrides Sub PVOnTextBoxTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Skips recalculation while the form is being filled, so text set by PVFillForm does not
        ' trigger it.
        If Me.PVFilling Then Exit Sub

        ' A new scratch object gets the current box values, so the derived figures are computed
        ' without changing Item before PVFillObject runs.
        Dim objSRozliczenia As New CSkladnikRozliczenia

        ' Recalculates only when PVValidateForm succeeds, which also requires the derived boxes to
        ' be numeric. Otherwise the derived boxes keep their old text.
        If Me.PVValidateForm.BResult Then

            objSRozliczenia.ObInfEnCieplnaIloscDost = PVToDecimal(Me.TxtObInfEnCieplnaIloscDost.Text, 6)
            objSRozliczenia.ObInfEnCieplnaIloscOdczyt = PVToDecimal(Me.TxtObInfEnCieplnaIloscOdczyt.Text, 6)

            objSRozliczenia.ObInfEnCieplnaPowierzchnia = PVToDecimal(Me.TxtObInfEnCieplnaPowierzchnia.Text, 6)

            objSRozliczenia.ObInfEnCieplnaWrZakupSt = PVToDecimal(Me.TxtObInfEnCieplnaWrZakupSt.Text, 6)
            objSRozliczenia.ObInfEnCieplnaWrZakupZm = PVToDecimal(Me.TxtObInfEnCieplnaWrZakupZm.Text, 6)

            ' An edit to the delivered quantity refreshes only the per-m2 quantity. An edit to
            ' either purchase value refreshes the cost and the cost per m2. Edits to other boxes
            ' refresh nothing here.
            If sender Is Me.TxtObInfEnCieplnaIloscDost Then
                Me.TxtObInfEnCieplnaIloscNaM2.Text = Format(objSRozliczenia.ObInfEnCieplnaIloscNaM2, "### ##0.0000")

            ElseIf sender Is Me.TxtObInfEnCieplnaWrZakupSt Or sender Is Me.TxtObInfEnCieplnaWrZakupZm Then
                Me.TxtObInfEnCieplnaWrKoszt.Text = Format(objSRozliczenia.ObInfEnCieplnaWrKoszt, "### ### ##0.00")
                Me.TxtObInfEnCieplnaWrKosztM2.Text = Format(objSRozliczenia.ObInfEnCieplnaWrKosztM2, "### ### ##0.00")

            End If

        End If

        MyBase.PVOnTextBoxTextChanged(sender, e)
    End Sub

    Protected Overrides Sub PVKlawisze()
        MyBase.PVKlawisze()
    End Sub

    ''' <summary>
    ''' Checks every condition instead of stopping at the first failure. The result is false if no
    ''' unit is selected or if any of nine boxes fails IsNumeric; an empty box, for example, counts
    ''' as not numeric.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim bSuccess As Boolean = True

        If IsNothing(Me.CboObInfEnCieplnaIloscDostJm.SelectedItem) Then
            bSuccess = False
        End If

        If Not IsNumeric(Me.TxtObInfEnCieplnaIloscDost.Text) Then
            bSuccess = False
        End If

        If Not IsNumeric(Me.TxtObInfEnCieplnaIloscNaM2.Text) Then
            bSuccess = False
        End If

        If Not IsNumeric(Me.TxtObInfEnCieplnaIloscOdczyt.Text) Then
            bSuccess = False
        End If

        If Not IsNumeric(Me.TxtObInfEnCieplnaPowierzchnia.Text) Then
            bSuccess = False
        End If

        If Not IsNumeric(Me.TxtObInfEnCieplnaWrKoszt.Text) Then
            bSuccess = False
        End If

        If Not IsNumeric(Me.TxtObInfEnCieplnaWrKosztM2.Text) Then
            bSuccess = False
        End If

        If Not IsNumeric(Me.TxtObInfEnCieplnaWrZakupSt.Text) Then
            bSuccess = False
        End If

        If Not IsNumeric(Me.TxtObInfEnCieplnaWrZakupZm.Text) Then
            bSuccess = False
        End If

        If Not IsNumeric(Me.TxtObInfEnCieplnaIloscObliczeniowa.Text) Then
            bSuccess = False
        End If

        Return New CRet(bSuccess)
    End Function


End Class
