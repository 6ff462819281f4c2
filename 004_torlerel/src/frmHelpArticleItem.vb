' Edits one help article item: PVFillForm copies the item's name, title, sort order and text into
' the text boxes, and PVFillObject copies them back, turning the sort text into an Integer.
' PVKlawisze enables OK and Save only while PVValidateForm accepts the sort text. This keeps the
' CInt conversion in PVFillObject from failing.
Imports System
Imports System.Data.SqlClient

Imports PVDatabase
Imports pvtools.pvDataTools


Public NotInheritable Class frmHelpArticleItem

    Inherits frmBaseDbItem


#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region " Obsluga Kontrolek "
    Protected Overloads Overrides Sub PVFillForm()
        Dim lObjItem As CHelpArticleItem

        lObjItem = Item

        TxtItemName.Text = lObjItem.ItemName
        TxtTytul.Text = lObjItem.Nazwa
        TxtSort.Text = lObjItem.Sort
        TxtTekst.Text = lObjItem.Tekst
    End Sub

    Protected Overloads Overrides Sub PVFillObject()
        Dim lObjItem As CHelpArticleItem

        lObjItem = Item

        lObjItem.ItemName = TxtItemName.Text
        lObjItem.Nazwa = TxtTytul.Text
        ' CInt rounds to the nearest even value on a tie, so "2.5" is stored as 2 and "3.5" as 4.
        lObjItem.Sort = CInt(TxtSort.Text)
        lObjItem.Tekst = TxtTekst.Text
    End Sub

    Protected Overloads Overrides Sub PVKlawisze()
        Dim lObjItem As CHelpArticleItem
        Dim lBResult As Boolean

        lObjItem = Item

        lBResult = PVValidateForm().BResult

        BtOk.Enabled = lBResult
        BtSave.Enabled = lBResult
    End Sub

    Protected Overloads Overrides Function PVValidateForm() As CRet
        Dim lBResult As Boolean

        lBResult = True

        If Not IsNumeric(TxtSort.Text) Then
            lBResult = False
        ElseIf Math.Round(CDbl(TxtSort.Text)) > Integer.MaxValue OrElse Math.Round(CDbl(TxtSort.Text)) < Integer.MinValue Then
            lBResult = False
        End If

        Return New CRet(lBResult)
    End Function

#End Region

End Class
