''' <summary>
''' Lets the user pick a from-period and a to-period from the tbOkresy table. Both combo boxes are
''' filled by the same query, ordered by year and then month, with the object's current period Ids
''' passed in for each. PVFillObject replaces OkresOd and OkresDo with new COkres objects built from
''' the selected Ids. The only validation is that both combo boxes have a selection.
''' </summary>
Public NotInheritable Class frmOkresOdDo

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Overrides Sub PVFillForm()
        Dim objThis As COkresOdDo
        objThis = CType(item, COkresOdDo)
        Dim sSQL As String
        sSQL = "SELECT Id, Nazwa FROM tbOkresy ORDER BY Rok, Miesiac"
        MdlMain.ObjApp.FillAnyCbo(CboOkresOd, sSQL, New CListItem(objThis.OkresOd.Id), Nothing)
        MdlMain.ObjApp.FillAnyCbo(CboOkresDo, sSQL, New CListItem(objThis.OkresDo.Id), Nothing)
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim objThis As COkresOdDo
        objThis = CType(item, COkresOdDo)
        Dim oListItem As CListItem
        'uzupełniamy kolekcję z zaznaczeniami
        oListItem = CType(Me.CboOkresOd.SelectedItem, CListItem)
        ' Only the Id is carried over, so the new COkres holds whatever its Id constructor sets
        ' up.
        objThis.OkresOd = New COkres(oListItem.Id)
        oListItem = CType(Me.CboOkresDo.SelectedItem, CListItem)
        objThis.OkresDo = New COkres(oListItem.Id)
    End Sub

    Protected Overrides Sub PVKlawisze()
        ' The base logic runs first, and then OK is overridden from this validation while BtSave
        ' is left as the base set it.
        MyBase.PVKlawisze()
        Dim retA As CRet = PVValidateForm()
        BtOk.Enabled = retA.BResult
    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim BResult As Boolean = True
        If IsNothing(Me.CboOkresOd.SelectedItem) Then BResult = False
        If IsNothing(Me.CboOkresDo.SelectedItem) Then BResult = False
        Return New CRet(BResult)
    End Function
End Class
