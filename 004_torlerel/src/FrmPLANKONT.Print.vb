' Lets the user pick a sort order for a CPrintPlanKontSl print request with three radio buttons.
' PVFillForm copies the item's Sort into the buttons, and PVFillObject copies the choice back.
' Validation always passes, and PVKlawisze leaves every control as it is.
Option Strict On

Public NotInheritable Class frmPrintPlanKont
    Inherits torlerel.frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim mItem As CPrintPlanKontSl = CType(Item, CPrintPlanKontSl)
        ' Each button is ticked only when Sort equals its enum value, so a Sort outside these
        ' three leaves all three unticked.
        RbSortNrkonta.Checked = mItem.Sort = CPrintPlanKontSl.ePrintPlanKontSort.NrKonta
        RbSortNazwa.Checked = mItem.Sort = CPrintPlanKontSl.ePrintPlanKontSort.Nazwa
        RbSortPoczta.Checked = mItem.Sort = CPrintPlanKontSl.ePrintPlanKontSort.Poczta
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim mItem As CPrintPlanKontSl = CType(Item, CPrintPlanKontSl)
        ' If no button is checked, Sort keeps its old value. If more than one is checked, the last
        ' matching If wins.
        If RbSortNrkonta.Checked Then mItem.Sort = CPrintPlanKontSl.ePrintPlanKontSort.NrKonta
        If RbSortNazwa.Checked Then mItem.Sort = CPrintPlanKontSl.ePrintPlanKontSort.Nazwa
        If RbSortPoczta.Checked Then mItem.Sort = CPrintPlanKontSl.ePrintPlanKontSort.Poczta
    End Sub

#Region " metody checkujace poprawnosc wypelnienia formy "

    Protected Overrides Function PVValidateForm() As CRet
        Dim mRet As Boolean = True
        Return New CRet(mRet)
    End Function

#End Region

#Region " metody wylaczajace dostepnosc klawiszy "

    Protected Overrides Sub PVKlawisze()
    End Sub

#End Region

End Class
