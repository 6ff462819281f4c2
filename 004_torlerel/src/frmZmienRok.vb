Public NotInheritable Class frmZmienRok
    Inherits torlerel.frmBaseItem

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ' Do ustawiania zawartości kontrolek w formularzu
    Protected Overrides Sub PVFillForm()
        Dim lObja As CAnyValue = CType(Item, CAnyValue)

        ' The list of periods opens on the current working period.
        ObjApp.Ewidencja.Okresy.FillCbo(CboRok, New CListItem(ObjApp.Ewidencja.AktOkres.Id, ObjApp.Ewidencja.AktOkres.Index, ObjApp.Ewidencja.AktOkres.Rok), Nothing)
    End Sub

    ' Do ustawiania właściwości obiektu
    Protected Overrides Sub PVFillObject()
        Dim lObja As CAnyValue = CType(Item, CAnyValue)

        ' The year is parsed from the shown text of the chosen entry, so an entry must be selected
        ' and its text must fit a Short.
        lObja.Int16Value = CShort(CType(CboRok.SelectedItem, CListItem).Text)
    End Sub

    ' Do zarządzania stanem klawiszy na formularzu (enabled/disabled/captions)
    Protected Overrides Sub PVKlawisze()
        Dim lBValid As Boolean = Me.PVValidateForm.BResult

        BtOk.Enabled = lBValid
        BtSave.Enabled = lBValid
    End Sub

    ' Validacja formualarza.
    Protected Overrides Function PVValidateForm() As CRet
        Dim lBValid As Boolean = True

        Return New CRet(lBValid)
    End Function

End Class
