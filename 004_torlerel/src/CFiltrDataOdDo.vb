' A date-range filter item. When it is active, it adds an inclusive condition on one field to a
' CSqlCommand and can render the range as text. The single-date constructor sets both ends to the
' same date.
#Region "TYPE FILTR DATA"

Public Class CFiltrDataOdDo
    ' *************************************************
    ' *************************************************
    Inherits CBaseFiltrItem
#Region "PRIVATE"
    ''' <summary>
    ''' Both ends default to Now, including the time of day, until a constructor or setter replaces
    ''' them.
    ''' </summary>
    Private mvarDataOd As Date = Now
    Private mvarDataDo As Date = Now
#End Region
#Region "PUBLIC"
    Public Sub New(ByVal lStrFieldName As String, ByVal lData As Date)
        MyBase.New(lStrFieldName)
        mvarDataOd = lData
        mvarDataDo = lData
    End Sub
    Public Sub New(ByVal lStrFieldName As String, ByVal lDataOd As Date, ByVal lDataDo As Date)
        MyBase.New(lStrFieldName)
        mvarDataOd = lDataOd
        mvarDataDo = lDataDo
    End Sub

#Region "PROPERTY"
    Public Property DataOd() As Date
        Get
            DataOd = mvarDataOd
        End Get
        Set(ByVal Value As Date)
            mvarDataOd = Value
        End Set
    End Property
    Public Property DataDo() As Date
        Get
            DataDo = mvarDataDo
        End Get
        Set(ByVal Value As Date)
            mvarDataDo = Value
        End Set
    End Property
#End Region
    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)

        If [Is] Then
            lObjSqlCommand.WhereItems.Add("(" & _
                                          FieldName & " >= @DataOd AND " & _
                                          FieldName & " <= @DataDo)")
            ' The parameter names are fixed, so the command receives exactly these two names for
            ' this filter.
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataOd", PVMinDate(DataOd)))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@DataDo", PVMaxDate(DataDo)))
        End If
    End Sub
    ''' <summary>
    ''' Returns an empty string when inactive. Otherwise it shows only the date part of each end in
    ''' yyyy-MM-dd form, so any time of day stored in DataOd or DataDo is dropped from the text.
    ''' </summary>
    Public Overrides Function ToText() As String
        ToText = ""
        If Me.Is Then
            ToText = "Od dnia: " & Format(DataOd.Date, "yyyy-MM-dd") & " do: " & Format(DataDo.Date, "yyyy-MM-dd")
        End If
    End Function
#End Region
End Class
#End Region
