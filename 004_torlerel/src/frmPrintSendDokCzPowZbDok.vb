''' <summary>
''' Edits a CPrintDokCzPowZbDok held in Item: PVFillForm copies its dates, title, balance option,
''' filters and recipient choice into the controls, and PVFillObject writes the control state back
''' onto the same object. Every handled check box and combo change reruns PVKlawisze, which enables
''' the controls that depend on each check box and enables OK and Save only while PVValidateForm
''' passes. When first shown, the form shortens itself by the heights of any hidden panels.
''' </summary>
Public Class frmPrintSendDokCzPowZbDok
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "PVFormMethods"

    Protected Overrides Sub PVFillForm()
        Dim LObjPrint As CPrintDokCzPowZbDok = Item
        With LObjPrint
            DtDataOd.Value = .DataOd
            DtDataDo.Value = .DataDo
            TxtTytul.Text = .Tytul
            ChkSalda.Checked = .Salda = CApp.YesNo.Yes
            DtDataSalda.Value = .DataSalda
            ' The text combo lists only texts of the rent-document type and gets CListItem(0,
            ' "Brak") as its last argument. Unlike the other combos, it passes Nothing as the item
            ' to select, so the stored Tekst is not reselected here.
            ObjApp.FillAnyCbo(CboTekst, "SELECT Id, Nazwa FROM tbTeksty WHERE Typ = " & CStr(CTekst.eTypTekstu.DokumentCzynszowy), Nothing, New CListItem(0, "Brak"))
            ' The combos are filled before the check boxes are set. Setting Checked raises
            ' CheckedChanged, which runs PVKlawisze and validation, and validation reads the
            ' combos' SelectedItem.
            FillCboOsiedle()
            FillCboBudynek()
            FillCboTypLokalu()
            ' A filter counts as active exactly when its object is not Nothing, so each check box
            ' mirrors that.
            If Not IsNothing(.Osiedle) Then
                ChkOsiedle.Checked = True
            Else
                ChkOsiedle.Checked = False
            End If
            If Not IsNothing(.Budynek) Then
                ChkBudynek.Checked = True
            Else
                ChkBudynek.Checked = False
            End If
            If Not IsNothing(.TypLokalu) Then
                ChkTypLokalu.Checked = True
            Else
                ChkTypLokalu.Checked = False
            End If
            ' All leaves the box unchecked and keeps the current radio buttons. Print and Email
            ' check the box and pick the matching radio button.
            Select Case .Odbiorcy
                Case CPrintDokCzPowZbDok.EOdbiorcy.All
                    ChkOdbiorcyPrintEmail.Checked = False
                Case CPrintDokCzPowZbDok.EOdbiorcy.Print
                    ChkOdbiorcyPrintEmail.Checked = True
                    RbOdbiorcyPrint.Checked = True
                Case CPrintDokCzPowZbDok.EOdbiorcy.Email
                    ChkOdbiorcyPrintEmail.Checked = True
                    RbOdbiorcyEmail.Checked = True
            End Select
        End With
    End Sub

    Private Sub FillCboOsiedle()
        Dim LObjPrint As CPrintDokCzPowZbDok = Item
        ' The stored estate's Id is wrapped in a CListItem so FillAnyCbo can select it. With no
        ' estate, Nothing is passed instead.
        ObjApp.FillAnyCbo(CboOsiedle, "SELECT Id, Nazwa FROM tbOsiedla ORDER BY Sort, Nazwa", If(IsNothing(LObjPrint.Osiedle), Nothing, New CListItem(LObjPrint.Osiedle.Id)), Nothing)
    End Sub

    Private Sub FillCboBudynek()
        Dim LObjPrint As CPrintDokCzPowZbDok = Item
        ObjApp.FillAnyCbo(CboBudynek, "SELECT Id, Nazwa FROM tbBudynki ORDER BY Sort, Nazwa", If(IsNothing(LObjPrint.Budynek), Nothing, New CListItem(LObjPrint.Budynek.Id)), Nothing)
    End Sub

    Private Sub FillCboTypLokalu()
        Dim LObjPrint As CPrintDokCzPowZbDok = Item
        ObjApp.FillAnyCbo(CboTypLokalu, "SELECT Id, Nazwa FROM tbTypyLokali ORDER BY Sort, Nazwa", If(IsNothing(LObjPrint.TypLokalu), Nothing, New CListItem(LObjPrint.TypLokalu.Id)), Nothing)
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim LObjPrint As CPrintDokCzPowZbDok = Item
        With LObjPrint
            .DataOd = DtDataOd.Value.Date
            .DataDo = DtDataDo.Value.Date
            .Tytul = TxtTytul.Text
            ' This assumes a text is selected. PVValidateForm keeps OK and Save disabled while
            ' CboTekst.SelectedItem is Nothing.
            .Tekst = New CTekst(CType(CboTekst.SelectedItem, CListItem).Id)
            .Salda = IIf(ChkSalda.Checked, CApp.YesNo.Yes, CApp.YesNo.No)
            .DataSalda = DtDataSalda.Value
            ' An unchecked filter stores Nothing whatever the combo shows. A checked one stores a
            ' new object built only from the selected Id.
            If ChkOsiedle.Checked Then
                .Osiedle = New COsiedle(CType(CboOsiedle.SelectedItem, CListItem).Id)
            Else
                .Osiedle = Nothing
            End If
            If ChkBudynek.Checked Then
                .Budynek = New CBudynek(CType(CboBudynek.SelectedItem, CListItem).Id)
            Else
                .Budynek = Nothing
            End If
            If ChkTypLokalu.Checked Then
                .TypLokalu = New CTypLokalu(CType(CboTypLokalu.SelectedItem, CListItem).Id)
            Else
                .TypLokalu = Nothing
            End If
            ' If the box is checked but neither radio button is, Odbiorcy keeps the value it
            ' already had.
            If (ChkOdbiorcyPrintEmail.Checked) Then
                If (RbOdbiorcyPrint.Checked) Then
                    .Odbiorcy = CPrintDokCzPowZbDok.EOdbiorcy.Print
                End If
                If (RbOdbiorcyEmail.Checked) Then
                    .Odbiorcy = CPrintDokCzPowZbDok.EOdbiorcy.Email
                End If
            Else
                .Odbiorcy = CPrintDokCzPowZbDok.EOdbiorcy.All
            End If
        End With
    End Sub

    ''' <summary>
    ''' Recomputes control state from scratch on every call, so the order of events does not matter.
    ''' Each combo or date picker is usable only while its check box is ticked.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim LObjPrint As CPrintDokCzPowZbDok = Item
        DtDataSalda.Enabled = ChkSalda.Checked
        CboOsiedle.Enabled = ChkOsiedle.Checked
        CboBudynek.Enabled = ChkBudynek.Checked
        CboTypLokalu.Enabled = ChkTypLokalu.Checked
        RbOdbiorcyPrint.Enabled = ChkOdbiorcyPrintEmail.Checked
        RbOdbiorcyEmail.Enabled = ChkOdbiorcyPrintEmail.Checked

        Dim LBln As Boolean = PVValidateForm.BResult
        BtOk.Enabled = LBln
        BtSave.Enabled = LBln
    End Sub

    ''' <summary>
    ''' Fails when no text is chosen, when the start date falls after the end date, or when a ticked
    ''' filter has no selection. Only the date parts are compared, so 5 March 10:00 as start and 5
    ''' March 08:00 as end still passes.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim LBln As Boolean = True
        If IsNothing(CboTekst.SelectedItem) Then
            LBln = False
        End If
        If DtDataOd.Value.Date > DtDataDo.Value.Date Then
            LBln = False
        End If
        If ChkOsiedle.Checked And IsNothing(CboOsiedle.SelectedItem) Then
            LBln = False
        End If
        If ChkBudynek.Checked And IsNothing(CboBudynek.SelectedItem) Then
            LBln = False
        End If
        If ChkTypLokalu.Checked And IsNothing(CboTypLokalu.SelectedItem) Then
            LBln = False
        End If
        Return New CRet(LBln)
    End Function

#End Region

    ''' <summary>
    ''' Each handler below only reruns PVKlawisze, so buttons and dependent controls follow every
    ''' change.
    ''' </summary>
    Private Sub CboTekst_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboTekst.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub ChkSalda_CheckedChanged(sender As Object, e As System.EventArgs) Handles ChkSalda.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ChkOpisKwotyRazemPokaz_CheckedChanged(sender As Object, e As System.EventArgs)
        PVKlawisze()
    End Sub

    Private Sub ChkOsiedle_CheckedChanged(sender As Object, e As System.EventArgs) Handles ChkOsiedle.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ChkBudynek_CheckedChanged(sender As Object, e As System.EventArgs) Handles ChkBudynek.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub ChkTypLokalu_CheckedChanged(sender As Object, e As System.EventArgs) Handles ChkTypLokalu.CheckedChanged
        PVKlawisze()
    End Sub

    Private Sub CboOsiedle_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboOsiedle.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CboBudynek_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboBudynek.SelectedIndexChanged
        PVKlawisze()
    End Sub

    Private Sub CboTypLokalu_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles CboTypLokalu.SelectedIndexChanged
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Adds up the heights of the hidden panels and removes that amount from the form. For example,
    ''' hiding PnlZasoby at 120 and PnlOdbiorcy at 60 makes the form 180 shorter. This runs only on
    ''' Shown, so panels hidden later do not shrink it.
    ''' </summary>
    Private Sub frmPrintSendDokCzPowZbDok_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Dim LInt As Integer = 0

        If Me.PnlDaty.Visible = False Then LInt = LInt + Me.PnlDaty.Height
        If Me.PnlTytulTekstSalda.Visible = False Then LInt = LInt + Me.PnlTytulTekstSalda.Height
        If Me.PnlZasoby.Visible = False Then LInt = LInt + Me.PnlZasoby.Height
        If Me.PnlOdbiorcy.Visible = False Then LInt = LInt + Me.PnlOdbiorcy.Height
        If Me.PnlBottom.Visible = False Then LInt = LInt + Me.PnlBottom.Height

        Me.Height = Me.Height - LInt
    End Sub
End Class
