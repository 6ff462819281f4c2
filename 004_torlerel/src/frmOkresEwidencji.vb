' Lets the user choose a year for a register-period object from a combo box. If the caller has put
' at least one entry in Okresy, the list comes from there; otherwise it holds three years around
' the object's current Rok. PVFillObject stores the chosen item's Id in Rok. PVKlawisze enables OK
' and Save only while PVValidateForm finds a year selected.
Imports System.Collections.Specialized
Public NotInheritable Class frmOkresEwidencji

    Private mvarOkresy As New StringCollection

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Overrides Sub PVFillForm()
        Dim obj As COkresEwidencji
        obj = CType(item, COkresEwidencji)
        Dim I As Integer
        CboRok.Items.Clear()
        If mvarOkresy.Count > 0 Then
            Dim sRok As String
            For Each sRok In mvarOkresy
                ' Each string must parse as an integer or CInt throws, and the first entry is
                ' preselected, not the object's own year.
                CboRok.Items.Add(New CListItem(CInt(sRok), sRok))
            Next
            CboRok.SelectedIndex = 0
        Else
            ' With Rok = R the list is R-1, R and R+1, so index 1 selects the current Rok.
            For I = (obj.Rok - 1) To (obj.Rok + 1)
                CboRok.Items.Add(New CListItem(I, I))
            Next
            CboRok.SelectedIndex = 1
        End If
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim obj As COkresEwidencji
        obj = CType(item, COkresEwidencji)
        obj.Rok = DirectCast(CboRok.SelectedItem, CListItem).Id
    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim obj As COkresEwidencji
        obj = CType(item, COkresEwidencji)
        Dim bEnabled As Boolean
        Dim retA As CRet = PVValidateForm()
        bEnabled = retA.BResult
        BtOk.Enabled = bEnabled
        BtSave.Enabled = bEnabled
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bResult As Boolean = True
        ' This is the only check, since every listed year came from the collection or from Rok.
        If IsNothing(CboRok.SelectedItem) Then bResult = False
        Return New CRet(bResult)
    End Function

    ''' <summary>
    ''' Setting this only has an effect if it happens before PVFillForm runs, and the setter swaps
    ''' in the given collection reference.
    ''' </summary>
    Friend Property Okresy As StringCollection
        Get
            Return mvarOkresy
        End Get
        Set(value As StringCollection)
            mvarOkresy = value
        End Set
    End Property
End Class
