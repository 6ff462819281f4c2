' Edits a CLokalPlatnikWlasciciel record, held in the base form's Item, that links a Lokal, a
' Platnik and a Wlasciciel. Each of the three combo boxes shows one chosen record. Buttons open
' picker windows through ObjApp, and an OK from a picker goes to FillCboLokalPlatnikWlasciciel.
' That method fills the picked combo with that single record and narrows the other two combos to
' records tied to it in tbPlatnicyLokali. Combo changes are written straight into Item, PVFillForm
' and PVFillObject move data between Item and the combos, and PVValidateForm requires all three
' selections.
Option Strict On
Friend NotInheritable Class frmLokalPlatnikWlasciciel

    Inherits frmBaseItem

#Region " Constructor "

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

#Region " Form's Controls Events Handles "

    ' ----------------------------------------------------------------------------
    '
    '   frmLokalPlatnikWlasciciel_Load
    '
    '   Opis:
    '       Zdarzenia powstaja po zaladowaniu formatki
    '
    '   Parametry:
    '       sender(System.Object) - Obiekt wywolujacy zdarzenie,
    '       e(System.EventArgs) - Argument
    '
    ' ----------------------------------------------------------------------------
    Private Sub frmLokalPlatnikWlasciciel_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MyBase.Load

        ' All three combos share one handler, so a change in any of them rewrites all three
        ' references in Item.
        AddHandler CboLokal.SelectedIndexChanged, AddressOf CboLPW_SelectedIndexChanged
        AddHandler CboPlatnik.SelectedIndexChanged, AddressOf CboLPW_SelectedIndexChanged
        AddHandler CboWlasciciel.SelectedIndexChanged, AddressOf CboLPW_SelectedIndexChanged

        ' The three buttons share BtSl_Click, which tells them apart by their Tag string, so each
        ' button's Tag must be LOKAL, PLATNIK or WLASCICIEL.
        AddHandler BtPlatnik.Click, AddressOf BtSl_Click
        AddHandler BtWlasciciel.Click, AddressOf BtSl_Click
        AddHandler BtLokal.Click, AddressOf BtSl_Click

    End Sub

    ' ----------------------------------------------------------------------------
    '
    '   frmLokalPlatnikWlasciciel_Closed
    '
    '   Opis:
    '       Zdarzenia powstaja po zamknieciu formatki
    '
    '   Parametry:
    '       sender(System.Object) - Obiekt wywolujacy zdarzenie,
    '       e(System.EventArgs) - Argument
    '
    ' ----------------------------------------------------------------------------
    Private Sub frmLokalPlatnikWlasciciel_Closed(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MyBase.Closed

        ' Detaches the same handlers that Load attached, so the form's events no longer reach
        ' these methods after it closes.
        RemoveHandler CboLokal.SelectedIndexChanged, AddressOf CboLPW_SelectedIndexChanged
        RemoveHandler CboPlatnik.SelectedIndexChanged, AddressOf CboLPW_SelectedIndexChanged
        RemoveHandler CboWlasciciel.SelectedIndexChanged, AddressOf CboLPW_SelectedIndexChanged

        RemoveHandler BtPlatnik.Click, AddressOf BtSl_Click
        RemoveHandler BtWlasciciel.Click, AddressOf BtSl_Click
        RemoveHandler BtLokal.Click, AddressOf BtSl_Click

    End Sub

#End Region

#Region " Public & Friend Methods "

    ' ----------------------------------------------------------------------------
    '
    '	PVFillForm
    '
    ' ----------------------------------------------------------------------------
    Protected Overrides Sub PVFillForm()

        ' The cast assumes Item holds a CLokalPlatnikWlasciciel before the form is filled; any
        ' other type throws InvalidCastException.
        Dim lObjItem As CLokalPlatnikWlasciciel = CType(Me.Item, CLokalPlatnikWlasciciel)

        ' Each combo is loaded with only the one row whose Id matches the stored reference, not a
        ' full list, and a Nothing reference leaves that combo untouched. For example, Lokal.Id 42
        ' yields a single entry built as tbBudynki.Ulica + ' / ' + NrLokalu for tbLokale.Id = 42.
        If Not IsNothing(lObjItem.Lokal) Then
            ObjApp.FillAnyCbo(Me.CboLokal, _
                "SELECT tbLokale.Id, tbBudynki.Ulica + ' / ' + tbLokale.NrLokalu AS Nazwa " & _
                    "FROM tbLokale INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id " & _
                    "WHERE tbLokale.Id = " & CStr(lObjItem.Lokal.Id), _
                New CListItem(lObjItem.Lokal.Id), Nothing)
        End If

        ' Platnik and Wlasciciel are both looked up in tbPozycjeSlownikow and shown as Nazwa + ',
        ' ' + Ulica.
        If Not IsNothing(lObjItem.Platnik) Then
            ObjApp.FillAnyCbo(Me.CboPlatnik, _
                "SELECT Id, Nazwa + ', ' + Ulica AS Nazwa FROM tbPozycjeSlownikow " & _
                    "WHERE tbPozycjeSlownikow.Id = " & CStr(lObjItem.Platnik.Id), _
                New CListItem(lObjItem.Platnik.Id), Nothing)
        End If

        If Not IsNothing(lObjItem.Wlasciciel) Then
            ObjApp.FillAnyCbo(Me.CboWlasciciel, _
                "SELECT Id, Nazwa + ', ' + Ulica AS Nazwa FROM tbPozycjeSlownikow " & _
                    "WHERE tbPozycjeSlownikow.Id = " & CStr(lObjItem.Wlasciciel.Id), _
                New CListItem(lObjItem.Wlasciciel.Id), Nothing)
        End If

        '--- można włączyć przyciski towarzyszące formularzowi
        Me.PVKlawisze()

    End Sub

    ' ----------------------------------------------------------------------------
    '
    '	PVFillObject
    '
    ' ----------------------------------------------------------------------------
    Protected Overrides Sub PVFillObject()

        Dim lObjItem As CLokalPlatnikWlasciciel = CType(Me.Item, CLokalPlatnikWlasciciel)

        ' Only the Id is copied back, wrapped in a new CLokal or CPozycjaSlownika. An empty combo
        ' clears the reference to Nothing, unlike CboLPW_SelectedIndexChanged, which stores an
        ' empty object in that case.
        If (Not IsNothing(Me.CboLokal.SelectedItem)) Then
            lObjItem.Lokal = New CLokal(CType(Me.CboLokal.SelectedItem, CListItem).Id)
        Else
            lObjItem.Lokal = Nothing
        End If

        If (Not IsNothing(Me.CboPlatnik.SelectedItem)) Then
            lObjItem.Platnik = New CPozycjaSlownika(CType(Me.CboPlatnik.SelectedItem, CListItem).Id)
        Else
            lObjItem.Platnik = Nothing
        End If

        If (Not IsNothing(Me.CboWlasciciel.SelectedItem)) Then
            lObjItem.Wlasciciel = New CPozycjaSlownika(CType(Me.CboWlasciciel.SelectedItem, CListItem).Id)
        Else
            lObjItem.Wlasciciel = Nothing
        End If

    End Sub

    ' ----------------------------------------------------------------------------
    '
    '	PVValidateForm
    '
    ' ----------------------------------------------------------------------------
    Protected Overrides Function PVValidateForm() As OperationResult

        ' lFRet is never changed, so reaching the final Return always reports success.
        Dim lFRet As Boolean = True

        ' Checks run in the order Lokal, Platnik, Wlasciciel and stop at the first empty combo, so
        ' only one message comes back even when several combos are empty.
        If IsNothing(Me.CboLokal.SelectedItem) Then

            Return New OperationResult(False, "Nie wybrano lokalu!")

        ElseIf IsNothing(Me.CboPlatnik.SelectedItem) Then

            Return New OperationResult(False, "Nie wybrano płatnika!")

        ElseIf IsNothing(Me.CboWlasciciel.SelectedItem) Then
            Return New OperationResult(False, "Nie wybrano właściciela!")
        End If

        Return New OperationResult(lFRet)

    End Function

#End Region

#Region " Private "

    ''' <summary>
    ''' Keeps Item in step with the combos on every selection change. An empty combo stores a new
    ''' parameterless object instead of Nothing, so Item's references stay non-null while editing;
    ''' PVFillObject later turns the same case into Nothing.
    ''' </summary>
    Private Sub CboLPW_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lObjItem As CLokalPlatnikWlasciciel = CType(Me.Item, CLokalPlatnikWlasciciel)

        If (Not IsNothing(Me.CboLokal.SelectedItem)) Then
            lObjItem.Lokal = New CLokal(CType(Me.CboLokal.SelectedItem, CListItem).Id)
        Else
            lObjItem.Lokal = New CLokal
        End If

        If (Not IsNothing(Me.CboPlatnik.SelectedItem)) Then
            lObjItem.Platnik = New CPozycjaSlownika(CType(Me.CboPlatnik.SelectedItem, CListItem).Id)
        Else
            lObjItem.Platnik = New CPozycjaSlownika
        End If

        If (Not IsNothing(Me.CboWlasciciel.SelectedItem)) Then
            lObjItem.Wlasciciel = New CPozycjaSlownika(CType(Me.CboWlasciciel.SelectedItem, CListItem).Id)
        Else
            lObjItem.Wlasciciel = New CPozycjaSlownika
        End If

        '--- można włączyć przyciski towarzyszące formularzowi
        Me.PVKlawisze()
    End Sub

    ''' <summary>
    ''' Applies a pick from a picker window: lObjCbo names the combo the pick is for and lObjItem is
    ''' the picked record. The picked combo gets a one-row list for lObjItem.Id, and the other two
    ''' are refilled with rows linked to that Id through tbPlatnicyLokali. A combo whose name
    ''' matches none of the three fills nothing but still reaches PVKlawisze.
    ''' </summary>
    Friend Overloads Sub FillCboLokalPlatnikWlasciciel(ByVal lObjCbo As ComboBox, ByVal lObjItem As CBaseDbObject)
        ' Current selections are captured before any refill, because each FillAnyCbo call replaces
        ' a combo's contents. They are then handed to FillAnyCbo for the two related combos
        ' alongside their new queries.
        Dim lCLPpoz As CListItem = Nothing, lCPpoz As CListItem = Nothing, lCWpoz As CListItem = Nothing

        If (Not IsNothing(Me.CboLokal.SelectedItem)) Then lCLPpoz = CType(Me.CboLokal.SelectedItem, CListItem)
        If (Not IsNothing(Me.CboPlatnik.SelectedItem)) Then lCPpoz = CType(Me.CboPlatnik.SelectedItem, CListItem)
        If (Not IsNothing(Me.CboWlasciciel.SelectedItem)) Then lCWpoz = CType(Me.CboWlasciciel.SelectedItem, CListItem)

        Select Case lObjCbo.Name
            ' Example: picking Lokal Id 42 puts the row with tbLokale.Id = 42 in CboLokal.
            ' CboPlatnik gets entries joined on IdPlatnika where tbPlatnicyLokali.IdLokalu = 42,
            ' and CboWlasciciel gets entries joined on IdWlasciciela for the same IdLokalu.
            Case Me.CboLokal.Name ' jesli wybralismy nowy lokal
                ObjApp.FillAnyCbo(Me.CboLokal, _
                    "SELECT tbLokale.Id, tbBudynki.Ulica + ' / ' + tbLokale.NrLokalu AS Nazwa " & _
                        "FROM tbLokale INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id " & _
                        "WHERE tbLokale.Id = " & CStr(lObjItem.Id), _
                    New CListItem(lObjItem.Id), Nothing)

                ObjApp.FillAnyCbo(Me.CboPlatnik, _
                    "SELECT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa + ', ' + tbPozycjeSlownikow.Ulica AS Nazwa " & _
                        "FROM tbPozycjeSlownikow INNER JOIN tbPlatnicyLokali ON tbPozycjeSlownikow.Id = tbPlatnicyLokali.IdPlatnika " & _
                        "WHERE tbPlatnicyLokali.IdLokalu = " & CStr(lObjItem.Id), lCPpoz, Nothing)

                ObjApp.FillAnyCbo(Me.CboWlasciciel, _
                    "SELECT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa + ', ' + tbPozycjeSlownikow.Ulica AS Nazwa " & _
                        "FROM tbPozycjeSlownikow INNER JOIN tbPlatnicyLokali ON tbPozycjeSlownikow.Id = tbPlatnicyLokali.IdWlasciciela " & _
                        "WHERE tbPlatnicyLokali.IdLokalu = " & CStr(lObjItem.Id), lCWpoz, Nothing)

            ' For a Platnik pick, the related Lokal and Wlasciciel lists come from
            ' tbPlatnicyLokali rows whose IdPlatnika equals the picked Id.
            Case Me.CboPlatnik.Name ' jesli wybralismy nowa pozycje w slowniku
                ObjApp.FillAnyCbo(Me.CboPlatnik, _
                    "SELECT Id, Nazwa + ', ' + Ulica AS Nazwa FROM tbPozycjeSlownikow " & _
                        "WHERE tbPozycjeSlownikow.Id = " & CStr(lObjItem.Id), _
                    New CListItem(lObjItem.Id), Nothing)

                ObjApp.FillAnyCbo(Me.CboLokal, _
                    "SELECT tbLokale.Id, tbBudynki.Ulica + ' / ' + tbLokale.NrLokalu AS Nazwa " & _
                        "FROM tbLokale INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN tbPlatnicyLokali ON tbLokale.Id = tbPlatnicyLokali.IdLokalu " & _
                        "WHERE tbPlatnicyLokali.IdPlatnika = " & CStr(lObjItem.Id), lCLPpoz, Nothing)

                ObjApp.FillAnyCbo(Me.CboWlasciciel, _
                    "SELECT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa + ', ' + tbPozycjeSlownikow.Ulica AS Nazwa " & _
                        "FROM tbPozycjeSlownikow INNER JOIN tbPlatnicyLokali ON tbPozycjeSlownikow.Id = tbPlatnicyLokali.IdWlasciciela " & _
                        "WHERE tbPlatnicyLokali.IdPlatnika = " & CStr(lObjItem.Id), lCWpoz, Nothing)

            ' A Wlasciciel pick mirrors the Platnik case, filtering tbPlatnicyLokali on
            ' IdWlasciciela instead.
            Case Me.CboWlasciciel.Name
                ObjApp.FillAnyCbo(Me.CboWlasciciel, _
                    "SELECT Id, Nazwa + ', ' + Ulica AS Nazwa FROM tbPozycjeSlownikow " & _
                        "WHERE tbPozycjeSlownikow.Id = " & CStr(lObjItem.Id), _
                    New CListItem(lObjItem.Id), Nothing)

                ObjApp.FillAnyCbo(Me.CboLokal, _
                    "SELECT tbLokale.Id, tbBudynki.Ulica + ' / ' + tbLokale.NrLokalu AS Nazwa " & _
                        "FROM tbLokale INNER JOIN tbBudynki ON tbLokale.IdBudynku = tbBudynki.Id INNER JOIN tbPlatnicyLokali ON tbLokale.Id = tbPlatnicyLokali.IdLokalu " & _
                        "WHERE tbPlatnicyLokali.IdWlasciciela = " & CStr(lObjItem.Id), lCLPpoz, Nothing)

                ObjApp.FillAnyCbo(Me.CboPlatnik, _
                    "SELECT tbPozycjeSlownikow.Id, tbPozycjeSlownikow.Nazwa + ', ' + tbPozycjeSlownikow.Ulica AS Nazwa " & _
                        "FROM tbPozycjeSlownikow INNER JOIN tbPlatnicyLokali ON tbPozycjeSlownikow.Id = tbPlatnicyLokali.IdPlatnika " & _
                        "WHERE tbPlatnicyLokali.IdWlasciciela = " & CStr(lObjItem.Id), lCPpoz, Nothing)
        End Select

        Me.PVKlawisze()
    End Sub


    Private Sub BtSl_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The Tag is read as a string and matched against the three literals; a button with any
        ' other Tag does nothing.
        Select Case CStr(CType(sender, Button).Tag)
            Case "LOKAL"
                ' A picker opens only while its field is Nothing. Its close event clears the field
                ' again, so a second click while the picker is still open has no effect.
                If IsNothing(fLokale) Then
                    fLokale = ObjApp.fZasoby()
                    Me.fLokale.Show()
                    Me.fLokale.PVSetFocus("DEFAULT")
                End If

            Case "PLATNIK"
                If IsNothing(fPlatnicy) Then
                    ' Clearing the other WithEvents field detaches its handler, so an OK from a
                    ' dictionary picker is handled only as a Platnik pick, not also as a
                    ' Wlasciciel pick.
                    fWlasciciele = Nothing
                    ' The Platnik and Wlasciciel pickers are requested with identical dictionary
                    ' type arguments. Only the field that receives the events decides whether a
                    ' pick becomes the Platnik or the Wlasciciel.
                    fPlatnicy = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any)
                    Me.fPlatnicy.Show()
                    Me.fPlatnicy.PVSetFocus()
                End If

            Case "WLASCICIEL"
                If IsNothing(fWlasciciele) Then
                    ' Mirrors the Platnik case: the Platnik field is released so a pick from this
                    ' picker only reaches fWlasciciele_PVFormEvent.
                    fPlatnicy = Nothing
                    fWlasciciele = ObjApp.fPozycjeSlownikow(CSlownik.eTypSlownika.Wlasciciele, CSlownik.eTypSlownika.Any, CSlownik.eTypSlownika.Any)
                    Me.fWlasciciele.Show()
                    Me.fWlasciciele.PVSetFocus()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Assigning a form to one of these WithEvents fields hooks its PVFormEvent to the matching
    ''' handler below, and assigning Nothing unhooks it.
    ''' </summary>
    Private WithEvents fLokale As frmZasoby
    Private WithEvents fPlatnicy As frmPozycjeSlownikow
    Private WithEvents fWlasciciele As frmPozycjeSlownikow

    Private Sub frmLokalPlatnikWlasciciel_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Detach from the shared form so its later picks do not reach this window.
        fLokale = Nothing
        fPlatnicy = Nothing
        fWlasciciele = Nothing
    End Sub

    ''' <summary>
    ''' A close event resets the field so the button can open the picker again. An OK is accepted
    ''' only if the item's type name equals CLokal's; otherwise a message is shown and the combos
    ''' stay as they were.
    ''' </summary>
    Private Sub fLokale_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fLokale.PVFormEvent

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fLokale = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                If TypeName(e.Item) = TypeName(New CLokal) Then
                    FillCboLokalPlatnikWlasciciel(Me.CboLokal, CType(e.Item, CBaseDbObject))
                Else
                    MsgBox("Musisz wybrać lokal!", , "Wybór lokalu")
                End If
        End Select

        ' PVKlawisze runs after every event from the picker, including close and any event kind
        ' not handled above.
        PVKlawisze()
    End Sub

    ''' <summary>
    ''' Unlike the Lokal handler, the picked item is not type-checked here. It is cast to
    ''' CBaseDbObject and applied as the Platnik.
    ''' </summary>
    Private Sub fPlatnicy_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fPlatnicy.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fPlatnicy = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                FillCboLokalPlatnikWlasciciel(Me.CboPlatnik, CType(e.Item, CBaseDbObject))
        End Select

        PVKlawisze()
    End Sub
    ''' <summary>
    ''' Same pattern as the Platnik handler, but the pick is applied to CboWlasciciel and its
    ''' related combos.
    ''' </summary>
    Private Sub fWlasciciele_PVFormEvent(ByVal sender As Object, ByVal e As torlerel.CFormEvent) Handles fWlasciciele.PVFormEvent
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                fWlasciciele = Nothing
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                FillCboLokalPlatnikWlasciciel(Me.CboWlasciciel, CType(e.Item, CBaseDbObject))
        End Select

        PVKlawisze()
    End Sub

#End Region

End Class
