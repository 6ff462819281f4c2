''' <summary>
''' Filters rows by the payer and/or the owner of a unit whose validity interval covers a given
''' date. Two CFiltrOwnerLokalu sub-filters each compare their column with the Id of the selected
''' dictionary item, and they are applied only when their own [Is] is on. The date condition is
''' always added, and [Is] always reports True, so the filter cannot be switched off as a whole.
''' </summary>
Public Class CFiltrPlatnikWlasciciel
    Inherits CFiltrDbObject


    ''' <summary>
    ''' The date defaults to the current moment but is replaced by the constructor argument.
    ''' </summary>
    Private mvarData As Date = Now
    Private mvarPlatnik As CFiltrOwnerLokalu
    Private mvarWlasciciel As CFiltrOwnerLokalu


    Public Sub New(ByVal lData As Date)
        ' The base receives an empty field and no item, because this class's overrides use only
        ' the two sub-filters.
        MyBase.New("", Nothing, "", "")
        mvarData = lData

        ' The distinct parameter names IdPlatnika and IdWlasciciela let both sub-filters be active
        ' on the same command.
        mvarPlatnik = New CFiltrOwnerLokalu("PL.IdPlatnika", New CPozycjaSlownika, "Płatnik lokalu", "IdPlatnika")
        mvarWlasciciel = New CFiltrOwnerLokalu("PL.IdWlasciciela", New CPozycjaSlownika, "Właściciel lokalu", "IdWlasciciela")
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If mvarPlatnik.Is Then
            mvarPlatnik.UpdateSqlCommand(lObjSqlCommand)
        End If

        If mvarWlasciciel.Is Then
            mvarWlasciciel.UpdateSqlCommand(lObjSqlCommand)
        End If

        ' The date is inclusive at both ends of the interval. This condition is added even when
        ' neither sub-filter is active.
        lObjSqlCommand.WhereItems.Add("DataDo >= @DataPW AND DataOd <= @DataPW")
        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataPW", mvarData))

    End Sub

    Friend Property Platnik() As CFiltrOwnerLokalu
        Get
            Return mvarPlatnik
        End Get
        Set(ByVal Value As CFiltrOwnerLokalu)
            mvarPlatnik = Value
        End Set
    End Property

    Friend Property Wlasciciel() As CFiltrOwnerLokalu
        Get
            Return mvarWlasciciel
        End Get
        Set(ByVal Value As CFiltrOwnerLokalu)
            mvarWlasciciel = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter discards its value, so assigning False has no effect.
    ''' </summary>
    Public Overrides Property [Is]() As Boolean
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)

        End Set
    End Property

    Public Overrides Function ToText() As String
        Dim lStrInfo As String = ""

        ' Each caption line ends with vbLf followed by vbCr, in that order.
        lStrInfo = "Płatnik, właściciel na dzień: " & Format(mvarData, "yyyy-MM-dd") & vbLf & vbCr
        If Platnik.Is Then
            lStrInfo = lStrInfo & Platnik.ToText & vbLf & vbCr
        End If

        If Wlasciciel.Is Then
            lStrInfo = lStrInfo & Wlasciciel.ToText & vbLf & vbCr
        End If

        Return lStrInfo
    End Function
End Class
''' <summary>
''' A dictionary-item filter that binds the selected item's Id under the supplied parameter name,
''' prefixed with "@", against FieldName.
''' </summary>
Friend Class CFiltrOwnerLokalu
    Inherits CFiltrDbObject


    Public Sub New(lStrFieldName As String, lObjItem As CBaseDbObject, lStrInfo As String, Optional lStrParameterName As String = "")
        MyBase.New(lStrFieldName, lObjItem, lStrInfo, lStrParameterName)

    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            lObjSqlCommand.WhereItems.Add(FieldName & " = @" & ParameterName)
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & ParameterName & "", Item.Id))
        End If

    End Sub
End Class
