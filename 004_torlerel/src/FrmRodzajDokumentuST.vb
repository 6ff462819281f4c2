' Edits one document-type record on a form derived from frmBaseDbItem, working on the base class's
' item cast to CRodzajDokumentuST. PVFillForm copies the item into the controls, and PVFillObject
' writes them back, clearing the linked register or schema according to the posting mode.
' PVKlawisze sets which controls are enabled and gates OK and Save on PVValidateForm. The schema
' button opens a separate list form, and that form's OK event stores the chosen schema on the
' item.
Imports System.Windows.Forms

Public NotInheritable Class FrmRodzajDokumentuST
    Inherits frmBaseDbItem

#Region " Private variables"

    ''' <summary>
    ''' Declared WithEvents so FSchematyKsST_PVFormEvent receives the picker's events; a new
    ''' instance is assigned on each button click.
    ''' </summary>
    Private WithEvents FSchematyKsST As FrmSchematyKsST

#End Region

#Region " Public methods"

    Public Sub New()

        InitializeComponent()

    End Sub

#End Region

#Region " Private functions and methods "

    Protected Overrides Sub PVFillForm()

        Dim _Item As CRodzajDokumentuST

        _Item = DirectCast(item, CRodzajDokumentuST)

        Me.Text = _Item.FriendName

        Me.TxtSymbol.Text = _Item.Symbol
        Me.TxtNazwa.Text = _Item.Nazwa
        Me.TxtSort.Text = _Item.Sort

        _Item.FillCboRola(Me.CboRola, _Item.Rola)
        _Item.FillCboSposobKsiegowania(Me.CboSposobKsiegowania, _Item.SposobKsiegowania)

        ' Passing the register's Id preselects it in the combo; with no register, nothing is
        ' preselected.
        If Not IsNothing(_Item.RejestrDokumentow) Then
            ObjApp.FillAnyCbo(Me.CboRejestrDokumentow, "SELECT Id, Nazwa FROM tbRejestryDokumentow ORDER BY Nazwa", New CListItem(_Item.RejestrDokumentow.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(Me.CboRejestrDokumentow, "SELECT Id, Nazwa FROM tbRejestryDokumentow ORDER BY Nazwa", Nothing, Nothing)
        End If


        If Not IsNothing(_Item.SchematKsST) Then
            Me.TxtSchematKsST.Text = _Item.SchematKsST.Nazwa
        Else
            Me.TxtSchematKsST.Text = ""

        End If


    End Sub

    Protected Overrides Sub PVFillObject()

        Dim _Item As CRodzajDokumentuST

        _Item = DirectCast(item, CRodzajDokumentuST)

        _Item.Symbol = Me.TxtSymbol.Text
        _Item.Nazwa = Me.TxtNazwa.Text
        ' This relies on PVValidateForm having already checked that the text is numeric and within
        ' Integer range. CInt rounds, so "2.5" becomes 2.
        _Item.Sort = CInt(Me.TxtSort.Text)

        _Item.Rola = CType(CType(Me.CboRola.SelectedItem, CListItem).Id, CRodzajDokumentuST.ERola)
        _Item.SposobKsiegowania = CType(CType(Me.CboSposobKsiegowania.SelectedItem, CListItem).Id, CRodzajDokumentuST.ESposobKsiegowania)

        ' Mode Brak clears both the register and the schema, ZbiorczePk clears only the register,
        ' and any other mode keeps both.
        Select Case _Item.SposobKsiegowania
            Case CRodzajDokumentuST.ESposobKsiegowania.Brak

                _Item.RejestrDokumentow = Nothing
                _Item.SchematKsST = Nothing

            Case CRodzajDokumentuST.ESposobKsiegowania.ZbiorczePk

                _Item.RejestrDokumentow = Nothing

        End Select


    End Sub

    Protected Overrides Sub PVKlawisze()

        Dim _Item As CRodzajDokumentuST
        Dim _Enabled As Boolean

        _Item = DirectCast(item, CRodzajDokumentuST)

        ' The role can be chosen only while the record is new (Id 0).
        Me.CboRola.Enabled = (_Item.Id = 0)

        If Not IsNothing(Me.CboRola.SelectedItem) Then

            ' A role whose list Id is 1 locks both the register combo and the posting-mode combo.
            Me.CboRejestrDokumentow.Enabled = (CType(Me.CboRola.SelectedItem, CListItem).Id <> 1)
            Me.CboSposobKsiegowania.Enabled = (CType(Me.CboRola.SelectedItem, CListItem).Id <> 1)

            ' The schema button is enabled only when the selected posting mode's Id is not 0.
            Me.BtSchematKsST.Enabled = (CType(Me.CboSposobKsiegowania.SelectedItem, CListItem).Id <> 0)

        Else

            Me.BtSchematKsST.Enabled = False

        End If

        ' OK and Save are re-evaluated on every call, so they follow each edit.
        _Enabled = PVValidateForm().BResult

        Me.BtOk.Enabled = _Enabled
        Me.BtSave.Enabled = _Enabled


    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim RRet As CRet

        Dim _Ret As Boolean
        Dim _Item As CRodzajDokumentuST

        _Item = DirectCast(item, CRodzajDokumentuST)

        _Ret = True

        If Trim(Me.TxtSymbol.Text) = "" Then _Ret = False
        If Trim(Me.TxtNazwa.Text) = "" Then _Ret = False
        ' The Integer.MaxValue check rejects input such as "3000000000", which would otherwise
        ' overflow CInt in PVFillObject.
        If Not IsNumeric(Me.TxtSort.Text) OrElse Math.Abs(CDbl(Me.TxtSort.Text)) > Integer.MaxValue Then _Ret = False

        If IsNothing(Me.CboRola.SelectedItem) Then _Ret = False

        If Not IsNothing(Me.CboSposobKsiegowania.SelectedItem) Then

            ' Posting mode Id 1 is valid only once a schema has been picked and stored on the
            ' item.
            If CType(Me.CboSposobKsiegowania.SelectedItem, CListItem).Id = 1 And IsNothing(_Item.SchematKsST) Then _Ret = False

        Else

            _Ret = False

        End If

        RRet = New CRet(_Ret)

        Return RRet

    End Function

    Protected Overrides Function PVButtonClick(ByVal lStrTag As String) As CRet

        Dim RRet As CRet

        Dim _Item As CRodzajDokumentuST

        _Item = DirectCast(item, CRodzajDokumentuST)

        RRet = New CRet

        Select Case lStrTag

            Case "SCHEMATKS" ' Schemat księgowania ST

                ' The list is shown modelessly, so the chosen schema arrives later through
                ' FSchematyKsST_PVFormEvent.
                FSchematyKsST = New FrmSchematyKsST
                FSchematyKsST.RefreshListV("", 0)
                FSchematyKsST.Show()

            Case Else

                Return MyBase.PVButtonClick(lStrTag)

        End Select

        Return RRet

    End Function

    Protected Overrides Sub PVOnCboBoxChanged(sender As Object, e As EventArgs)

        Dim _Item As CRodzajDokumentuST

        _Item = DirectCast(item, CRodzajDokumentuST)

        If sender Is Me.CboRola Then

            Select Case CType(Me.CboRola.SelectedItem, CListItem).Id

                ' Roles BO and PT force the posting mode to Brak, and the combo is refilled so it
                ' shows that value.
                Case CRodzajDokumentuST.ERola.BO,
                        CRodzajDokumentuST.ERola.PT

                    _Item.SposobKsiegowania = CRodzajDokumentuST.ESposobKsiegowania.Brak
                    _Item.FillCboSposobKsiegowania(Me.CboSposobKsiegowania, _Item.SposobKsiegowania)

                    PVKlawisze()

                Case Else

                    PVKlawisze()

            End Select


        Else

            ' Changes from other combos go to the base form.
            MyBase.PVOnCboBoxChanged(sender, e)

        End If

    End Sub

#End Region

    Private Sub FSchematyKsST_PVFormEvent(sender As Form, e As CFormEvent) Handles FSchematyKsST.PVFormEvent

        Dim _Item As CRodzajDokumentuST

        _Item = DirectCast(item, CRodzajDokumentuST)

        Select Case e.Event

            ' Only the OK event is handled. After the schema is stored, PVKlawisze runs again so
            ' validation sees it.
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK

                _Item.SchematKsST = DirectCast(e.Item, CSchematKsST)

                Me.TxtSchematKsST.Text = _Item.SchematKsST.Nazwa

                Me.FSchematyKsST.Close()
                Me.FSchematyKsST.Dispose()

                PVKlawisze()

        End Select


    End Sub
End Class
