' A filter with three Zakres modes. It owns two CFiltrDbCollection sub-filters, one matching
' PD.IdSkladnika and one matching SKL.IdZestawuSkladnikow. SQL and text are handed to the
' sub-filter that Zakres selects, so at most one of them affects a query.
#Region "FILTR DOKUMENTY CZYNSZOWE - SKLADNIKI"

Public Class CFiltrDokumentyCzSkl
    ' **********************************
    ' **********************************
    Inherits CBaseFiltr

    Public Enum eZakres
        All = 0
        WybraneSkladniki = 1
        WybraneZestawy = 2
    End Enum

#Region "PRIVATE"
    Private mvarSkladniki As CFiltrDbCollection
    Private mvarZestawy As CFiltrDbCollection
    Private mvarZakres As eZakres = eZakres.All
#End Region
#Region "PUBLIC"
    ''' <summary>
    ''' The field names assume the query uses the aliases PD and SKL, and each sub-filter gets its
    ''' own label for ToText.
    ''' </summary>
    Public Sub New()
        mvarSkladniki = New CFiltrDbCollection("PD.IdSkladnika", "Składnik")
        mvarZestawy = New CFiltrDbCollection("SKL.IdZestawuSkladnikow", "Zestaw składników")
    End Sub

    ''' <summary>
    ''' In All mode no condition is added. In a selected mode the sub-filter checks its own Is, so
    ''' an empty selection adds nothing either.
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If Zakres = eZakres.WybraneSkladniki Then Skladniki.UpdateSqlCommand(lObjSqlCommand)
        If Zakres = eZakres.WybraneZestawy Then Zestawy.UpdateSqlCommand(lObjSqlCommand)
    End Sub
    Public Overrides Function ToText() As String
        ToText = ""
        Select Case mvarZakres
            Case eZakres.All
                ' Every branch that produces text ends it with vbLf followed by vbCr.
                ToText = "Wszystkie składniki" & vbLf & vbCr
            Case eZakres.WybraneSkladniki
                ' If the chosen sub-filter is inactive the result stays empty, even though a
                ' selected mode is set.
                If Skladniki.Is Then ToText = Skladniki.ToText & vbLf & vbCr
            Case eZakres.WybraneZestawy
                If Zestawy.Is Then ToText = Zestawy.ToText & vbLf & vbCr
        End Select
    End Function

#Region "PROPERTY"
    Public Property Zakres() As eZakres
        Get
            Zakres = mvarZakres
        End Get
        Set(ByVal Value As eZakres)
            mvarZakres = Value
        End Set
    End Property
    Friend Property Skladniki() As CFiltrDbCollection
        Get
            Skladniki = mvarSkladniki
        End Get
        Set(ByVal Value As CFiltrDbCollection)
            mvarSkladniki = Value
        End Set
    End Property
    Friend Property Zestawy() As CFiltrDbCollection
        Get
            Zestawy = mvarZestawy
        End Get
        Set(ByVal Value As CFiltrDbCollection)
            mvarZestawy = Value
        End Set
    End Property
    ''' <summary>
    ''' Active exactly in the two selected modes, whether or not any items are chosen. The setter
    ''' stores the base flag, but this getter never reads it.
    ''' </summary>
    Public Overrides Property [Is]() As Boolean
        Get
            Return Zakres = eZakres.WybraneSkladniki Or Zakres = eZakres.WybraneZestawy
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Is = Value
        End Set
    End Property
#End Region
#End Region
End Class
#End Region
