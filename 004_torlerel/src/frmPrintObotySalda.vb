' Copies two flags of a CPrintObrotySalda item into two checkboxes and back again through
' PVFillForm and PVFillObject. PVValidateForm accepts any state, and PVKlawisze changes no
' controls.
Option Strict On

Public Class frmPrintObotySalda
    Inherits torlerel.frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim mItem As CPrintObrotySalda = CType(Item, CPrintObrotySalda)
        ChkTylkoZZapisami.Checked = mItem.TylkoZZapisami
        ChkObrNarBo.Checked = mItem.ObrNarBezBo
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim mItem As CPrintObrotySalda = CType(Item, CPrintObrotySalda)
        mItem.TylkoZZapisami = ChkTylkoZZapisami.Checked
        ' ChkObrNarBo holds the ObrNarBezBo flag.
        mItem.ObrNarBezBo = ChkObrNarBo.Checked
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
