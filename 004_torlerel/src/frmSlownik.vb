' Edit form for a CSlownik record: PVFillForm copies the item's fields into the controls,
' PVFillObject writes the controls back into the item, and PVKlawisze enables OK and Save only
' while PVValidateForm accepts the name, type and sort entries.
Imports PVBaseApp

Public NotInheritable Class frmSlownik
    Inherits PVCtrls.frmBaseDbItem

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillForm()
        Dim lObj As CSlownik

        lObj = Item

        Me.Text = lObj.FriendName
        Me.TxtNazwa.Text = lObj.Nazwa
        Me.TxtOpis.Text = lObj.Opis
        Me.TxtSort.Text = lObj.Sort
        lObj.FillCboTyp(Me.CboTyp, lObj.Typ)
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObj As CSlownik

        lObj = Item

        lObj.Nazwa = Me.TxtNazwa.Text
        lObj.Opis = Me.TxtOpis.Text
        lObj.Sort = Me.TxtSort.Text
        ' The selected combo entry is a CListItem whose Id is converted to the
        ' CSlownik.eTypSlownika enum.
        lObj.Typ = CType(CType(Me.CboTyp.SelectedItem, CListItem).Id, CSlownik.eTypSlownika)
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim ok As Boolean
        Dim lObj As CSlownik

        lObj = Item

        ' The type can be changed only while the record's Id is 0; a record with any other Id
        ' keeps its type locked.
        Me.CboTyp.Enabled = (lObj.Id = 0)

        ok = PVValidateForm().BResult

        Me.BtOk.Enabled = ok
        Me.BtSave.Enabled = ok
    End Sub

    Protected Overrides Function PVValidateForm() As PVBaseApp.CRet
        Dim res As Boolean

        res = True

        If Trim(Me.TxtNazwa.Text) = "" Then
            res = False
        End If

        If IsNothing(Me.CboTyp.SelectedItem) Then
            res = False
        End If

        ' IsNumeric is tested first so CDbl never sees non-numeric text; the magnitude check keeps
        ' Sort within Integer range, so 3000000000 fails while -5 passes.
        If Not IsNumeric(Me.TxtSort.Text) OrElse Math.Abs(CDbl(Me.TxtSort.Text)) > Integer.MaxValue Then
            res = False
        End If

        Return New PVBaseApp.CRet(res)
    End Function

    ''' <summary>
    ''' Changing the type re-runs validation so OK and Save track the current selection.
    ''' </summary>
    Private Sub CboTyp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CboTyp.SelectedIndexChanged
        PVKlawisze()
    End Sub
End Class
