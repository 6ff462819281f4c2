''' <summary>
''' Holds the components assigned to a CLokal, each a CSkladnikDlaLokalu row of
''' tbSkladnikiDlaLokalu. Instead of a plain table read, it supplies its own SELECT and a WHERE on
''' the owning premises' Id. The SELECT joins each row to its component and to that component's set,
''' which lets the ORDER BY sort by set, then component sort, then name. Lookups match components by
''' Id, and WrBrutto totals gross values filtered by the Akt flag.
''' </summary>
Public Class CSkladnikiLokalu
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CLokal)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdLokalu"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbSkladnikiDlaLokalu"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CSkladnikDlaLokalu(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjSkladnikaDlaLokalu As CSkladnikDlaLokalu = New CSkladnikDlaLokalu(lObjParent)
        lObjSkladnikaDlaLokalu.FillObjectFromXml(lObjXmlElement)
        Return lObjSkladnikaDlaLokalu
    End Function
    ''' <summary>
    ''' These columns exist only through the joins in SqlSelect; removing a join there leaves this
    ''' ORDER BY referring to a table the query no longer reads.
    ''' </summary>
    Protected Overrides Function OrderBy() As String
        OrderBy = "ORDER BY tbZestawySkladnikow.Sort, tbSkladniki.Sort, tbSkladniki.Nazwa"
    End Function
    ''' <summary>
    ''' Selects only the tbSkladnikiDlaLokalu columns, so each row carries only its own fields; the
    ''' inner joins also drop any row whose component or component set has no match.
    ''' </summary>
    Protected Overrides ReadOnly Property SqlSelect() As String
        Get
            Return "SELECT tbSkladnikiDlaLokalu.* " & _
                   "FROM tbSkladnikiDlaLokalu " & _
                   "INNER JOIN tbSkladniki " & _
                   "ON tbSkladnikiDlaLokalu.IdSkladnika = tbSkladniki.Id " & _
                   "INNER JOIN tbZestawySkladnikow " & _
                   "ON tbSkladniki.IdZestawuSkladnikow = tbZestawySkladnikow.Id"
        End Get
    End Property
    ''' <summary>
    ''' The column is qualified because three tables are joined, and Parent.Id is appended as a
    ''' number; premises 15, for example, gives tbSkladnikiDlaLokalu.IdLokalu = 15.
    ''' </summary>
    Protected Overrides ReadOnly Property SqlWhere() As String
        Get
            Return "tbSkladnikiDlaLokalu.IdLokalu = " & Parent.Id
        End Get
    End Property
    Friend Function ExistSkladnik(ByVal lObjItem As CSkladnik) As Boolean
        Dim lObjSkladnikDlaLokalu As CSkladnikDlaLokalu = Nothing
        For Each lObjSkladnikDlaLokalu In Me
            If lObjSkladnikDlaLokalu.Skladnik.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' True when any component on the premises belongs to the given set, compared by set Id.
    ''' </summary>
    Friend Function ExistZestaw(ByVal lObjItem As CZestawSkladnikow) As Boolean
        For Each lObjSkladnikDlaLokalu As CSkladnikDlaLokalu In Me
            If lObjSkladnikDlaLokalu.Skladnik.ZestawSkladnikow.Id = lObjItem.Id Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Filter for WrBrutto: every component, only those with Akt Yes, or only those with Akt No.
    ''' </summary>
    Public Enum eZakres
        All
        Aktywne
        NieAktywne
    End Enum
    Friend Function GetSkladnikDlaLokalu(ByVal lObjSkladnik As CSkladnik) As CSkladnikDlaLokalu
        For Each lSkladnikDlaLokalu As CSkladnikDlaLokalu In Me
            If lSkladnikDlaLokalu.Skladnik.Id = lObjSkladnik.Id Then
                Return lSkladnikDlaLokalu
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Sums WrBrutto of the chosen components, starting at 0 so an empty list gives 0. With one
    ''' active component at 100 and one inactive at 40, for example, All gives 140, Aktywne 100 and
    ''' NieAktywne 40.
    ''' </summary>
    Friend Function WrBrutto(ByVal lZakres As eZakres) As Decimal
        WrBrutto = 0
        Dim lSkladnikDlaLokalu As CSkladnikDlaLokalu
        For Each lSkladnikDlaLokalu In Me
            Select Case lZakres
                Case eZakres.All
                    WrBrutto += lSkladnikDlaLokalu.WrBrutto
                Case eZakres.Aktywne
                    If lSkladnikDlaLokalu.Akt = CApp.YesNo.Yes Then WrBrutto += lSkladnikDlaLokalu.WrBrutto
                Case eZakres.NieAktywne
                    If lSkladnikDlaLokalu.Akt = CApp.YesNo.No Then WrBrutto += lSkladnikDlaLokalu.WrBrutto
            End Select
        Next
    End Function
End Class
