''' <summary>
''' Edits one period record (year, month and status) through overridden form hooks. PVFillForm loads
''' the object into the controls, and PVKlawisze enables the OK and Save buttons from
''' PVValidateForm. PVFillObject copies only year and month back to the object. Year and month can
''' be edited only while no period exists yet, and status is shown but never editable or saved.
''' </summary>
Public NotInheritable Class frmOkres

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Overrides Sub PVFillForm()
        Dim objThis As COkres
        objThis = CType(Item, COkres)
        'blokujemy grupę na pierwsze dodawanie do bazy
        Dim col As New COkresy(ObjApp.Db)
        ' The collection is loaded with all existing periods; LastItem is Nothing only when there
        ' are none, so year and month stay unlocked just for the first period added.
        col.FillCollection(False)
        Dim objLast = DirectCast(col.LastItem, COkres)
        Me.TxtMiesiac.Enabled = IsNothing(objLast)
        Me.TxtRok.Enabled = IsNothing(objLast)
        Me.CboStatus.Enabled = False
        'pola formularza
        Me.Text = objThis.FriendName 'Nazwa okno to jej pełna nazwa
        TxtRok.Text = objThis.Rok
        TxtMiesiac.Text = objThis.Miesiac
        CboStatus.Items.Add(New CListItem(0, "Otwarty"))
        CboStatus.Items.Add(New CListItem(1, "Zamknięty"))
        ' The items are added in status-code order, so the index equals the code, and Status must
        ' be 0 or 1.
        CboStatus.SelectedIndex = objThis.Status
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim objThis As COkres
        objThis = CType(Item, COkres)
        objThis.Rok = TxtRok.Text
        objThis.Miesiac = TxtMiesiac.Text
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim retA As CRet = PVValidateForm()
        BtOk.Enabled = retA.BResult
        BtSave.Enabled = retA.BResult
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim BResult As Boolean = True
        If Not IsNumeric(TxtRok.Text) Then BResult = False
        If Not IsNumeric(TxtMiesiac.Text) Then BResult = False
        If IsNumeric(TxtMiesiac.Text) AndAlso (CInt(TxtMiesiac.Text) < 1 Or CInt(TxtMiesiac.Text) > 12) Then BResult = False
        ' Month must be 1 to 12, and year must lie within one year of the clock year: with the
        ' clock in year Y, only Y-1, Y or Y+1 pass.
        If IsNumeric(TxtRok.Text) AndAlso (CInt(TxtRok.Text) < (Year(Now) - 1) Or CInt(TxtRok.Text) > (Year(Now) + 1)) Then BResult = False
        Return New CRet(BResult)
    End Function
End Class
