''' <summary>
''' Combines the filters used for building-renovation lists: date range, renovation type, building,
''' estate, status, contractor and a name pattern. The constructor creates every sub-filter with its
''' column, so none of them is Nothing afterwards. UpdateSqlCommand and ToText then ask each
''' sub-filter in turn whether it is on, and let it contribute its condition or its text line. The
''' composite counts as on when any sub-filter is on. CFiltrRemontyBudynkow is the concrete form and
''' only passes the date through.
''' </summary>
Public MustInherit Class CBaseFiltrRemonty
    Inherits CBaseFiltr

    Private mvarFiltrData As CFiltrDataOdDo
    Private mvarFiltrTypRemontu As CFiltrDbObject
    Private mvarFiltrBudynek As CFiltrDbObject
    Private mvarFiltrOsiedle As CFiltrDbObject
    Private mvarFiltrStatus As CFiltrListItem
    Private mvarFiltrWykonawca As CFiltrDbObject
    Private mvarFiltrNazwa As CFiltrStringLike

    Public Sub New(ByVal lData As Date)
        MyBase.New()
        ' The given date seeds the date-range filter on the DataOd column.
        mvarFiltrData = New CFiltrDataOdDo("DataOd", lData)
        mvarFiltrTypRemontu = New CFiltrDbObject("tbRemontyBudynkow.IdTypuRemontu", New CTypRemontu, "Rodzaj remontu", "IdTypuRemontu")
        mvarFiltrBudynek = New CFiltrDbObject("tbRemontyBudynkow.IdBudynku", New CBudynek, "Budynek", "IdBudynku")
        ' The estate column comes from tbBudynki, so the query must join that table alongside
        ' tbRemontyBudynkow.
        mvarFiltrOsiedle = New CFiltrDbObject("tbBudynki.IdOsiedla", New COsiedle, "Osiedle", "IdOsiedla")
        mvarFiltrStatus = New CFiltrListItem("tbRemontyBudynkow.Status", New CListItem, "Status")
        mvarFiltrWykonawca = New CFiltrDbObject("tbRemontyBudynkow.IdWykonawcy", New CPozycjaSlownika, "Wykonawca", "IdWykonawcy")
        mvarFiltrNazwa = New CFiltrStringLike("tbRemontyBudynkow.Nazwa")
    End Sub

    ''' <summary>
    ''' Each active sub-filter adds its own WHERE items and parameters to the shared command; the
    ''' sequence here fixes the order in which the conditions are added.
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If FiltrData.Is Then FiltrData.UpdateSqlCommand(lObjSqlCommand)
        If FiltrTypRemontu.Is Then FiltrTypRemontu.UpdateSqlCommand(lObjSqlCommand)
        If FiltrBudynek.Is Then FiltrBudynek.UpdateSqlCommand(lObjSqlCommand)
        If FiltrOsiedle.Is Then FiltrOsiedle.UpdateSqlCommand(lObjSqlCommand)
        If FiltrStatus.Is Then FiltrStatus.UpdateSqlCommand(lObjSqlCommand)
        If FiltrWykonawca.Is Then FiltrWykonawca.UpdateSqlCommand(lObjSqlCommand)
        If FiltrNazwa.Is Then FiltrNazwa.UpdateSqlCommand(lObjSqlCommand)
    End Sub

    ''' <summary>
    ''' Each active sub-filter gives one line ending in Lf then Cr; contractor comes before status
    ''' here, unlike the order in UpdateSqlCommand.
    ''' </summary>
    Public Overrides Function ToText() As String
        Dim lStrTemp As String = ""
        If FiltrData.Is Then lStrTemp += FiltrData.ToText() + ControlChars.Lf + ControlChars.Cr
        If FiltrTypRemontu.Is Then lStrTemp += FiltrTypRemontu.ToText() + ControlChars.Lf + ControlChars.Cr
        If FiltrBudynek.Is Then lStrTemp += FiltrBudynek.ToText() + ControlChars.Lf + ControlChars.Cr
        If FiltrOsiedle.Is Then lStrTemp += FiltrOsiedle.ToText() + ControlChars.Lf + ControlChars.Cr
        If FiltrWykonawca.Is Then lStrTemp += FiltrWykonawca.ToText() + ControlChars.Lf + ControlChars.Cr
        If FiltrStatus.Is Then lStrTemp += FiltrStatus.ToText() + ControlChars.Lf + ControlChars.Cr
        If FiltrNazwa.Is Then lStrTemp += FiltrNazwa.ToText() + ControlChars.Lf + ControlChars.Cr
        Return lStrTemp
    End Function

    ''' <summary>
    ''' The getter ignores the value stored by the setter and returns true only when at least one
    ''' sub-filter is on, so assigning Is does not change what the getter reports.
    ''' </summary>
    Public Overrides Property [Is]() As Boolean
        Get
            Dim lBIs As Boolean = False
            If mvarFiltrData.Is Then lBIs = True
            If mvarFiltrTypRemontu.Is Then lBIs = True
            If mvarFiltrOsiedle.Is Then lBIs = True
            If mvarFiltrBudynek.Is Then lBIs = True
            If mvarFiltrWykonawca.Is Then lBIs = True
            If mvarFiltrStatus.Is Then lBIs = True
            If mvarFiltrNazwa.Is Then lBIs = True
            Return lBIs
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Is = Value
        End Set
    End Property

    ''' <summary>
    ''' These Friend accessors expose the sub-filters so callers can switch them on and set their
    ''' values; the references themselves cannot be replaced.
    ''' </summary>
    Friend ReadOnly Property FiltrData As CFiltrDataOdDo
        Get
            Return mvarFiltrData
        End Get
    End Property

    Friend ReadOnly Property FiltrTypRemontu As CFiltrDbObject
        Get
            Return mvarFiltrTypRemontu
        End Get
    End Property

    Friend ReadOnly Property FiltrOsiedle As CFiltrDbObject
        Get
            Return mvarFiltrOsiedle
        End Get
    End Property

    Friend ReadOnly Property FiltrBudynek As CFiltrDbObject
        Get
            Return mvarFiltrBudynek
        End Get
    End Property

    Friend ReadOnly Property FiltrStatus As CFiltrListItem
        Get
            Return mvarFiltrStatus
        End Get
    End Property

    Friend ReadOnly Property FiltrWykonawca As CFiltrDbObject
        Get
            Return mvarFiltrWykonawca
        End Get
    End Property

    Friend ReadOnly Property FiltrNazwa As CFiltrStringLike
        Get
            Return mvarFiltrNazwa
        End Get
    End Property

End Class

Public Class CFiltrRemontyBudynkow
    Inherits CBaseFiltrRemonty

    Public Sub New(ByVal lData As Date)
        MyBase.New(lData)
    End Sub

End Class
