''' <summary>
''' Two collections over tbOkresy, both ordered by RokMiesiac and both creating a COkres for each id
''' or XML element. COkresy loads every row. COkresyOtwarte overrides SqlWhere to keep only periods
''' whose status is Otwarty. Every lookup scans the loaded items linearly and returns the first
''' match, or Nothing when nothing matches.
''' </summary>
Public Class COkresy
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbOkresy"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New COkres(Db)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim loObj As New COkres()
        loObj.FillObjectFromXml(lObjXmlElement)
        Return loObj
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY RokMiesiac"
    End Function

    ''' <summary>
    ''' This is a default property, so okresy(rok, miesiac) selects by separate year and month.
    ''' Passing a single Integer resolves to the overload below. The And does not short-circuit, so
    ''' both comparisons are evaluated for each item.
    ''' </summary>
    Default Friend Overloads ReadOnly Property ItemByRokMiesiac(ByVal lRok As Short, ByVal lMiesiac As Short) As COkres
        Get
            For Each loObj As COkres In Me
                If loObj.Rok = lRok And loObj.Miesiac = lMiesiac Then Return loObj
            Next

            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Compares the stored combined RokMiesiac key directly, with no splitting into year and month.
    ''' </summary>
    Default Friend Overloads ReadOnly Property ItemByRokMiesiac(ByVal lRokMiesiac As Integer) As COkres
        Get
            For Each loObj As COkres In Me
                If loObj.RokMiesiac = lRokMiesiac Then Return loObj
            Next

            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Only the Year and Month of the date are used; day and time are ignored. For example, any
    ''' date in March 2024 matches the period with Rok 2024 and Miesiac 3.
    ''' </summary>
    Friend ReadOnly Property ItemByDate(ByVal lData As Date) As COkres
        Get
            For Each loObj As COkres In Me
                If loObj.Rok = Year(lData) And loObj.Miesiac = Month(lData) Then Return loObj
            Next

            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Returns the first period whose Miesiac is 0, which no calendar date can produce, so
    ''' ItemByDate never finds it. Returns Nothing when no such period is loaded.
    ''' </summary>
    Friend ReadOnly Property ItemBo() As COkres
        Get
            For Each loOkres As COkres In Me
                If loOkres.Miesiac = 0 Then Return loOkres
            Next

            Return Nothing
        End Get
    End Property

End Class

Public Class COkresyOtwarte
    Inherits CBaseMainDbCollection

    Friend Sub New(ByVal lObjDb As CDb)
        MyBase.New(lObjDb)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbOkresy"
    End Function

    Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New COkres(Db)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(lObjXmlElement As Xml.XmlElement, lObjParent As CBaseDbObject) As CBaseDbObject
        Dim loObj As New COkres()
        loObj.FillObjectFromXml(lObjXmlElement)
        Return loObj
    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY RokMiesiac"
    End Function

    ''' <summary>
    ''' Restricts this collection to rows whose Status equals COkres.StatusOkresu.Otwarty; the enum
    ''' is concatenated into the SQL as its number.
    ''' </summary>
    Protected Overrides ReadOnly Property SqlWhere() As String
        Get
            Return "Status = " & COkres.StatusOkresu.Otwarty
        End Get
    End Property

    ''' <summary>
    ''' Does the same lookup as the Integer indexer of COkresy, but over open periods only. A closed
    ''' period therefore yields Nothing here.
    ''' </summary>
    Public Function ItemByRokMiesiac(lRokMiesiac As Integer) As COkres
        For Each loOkres As COkres In Me
            If loOkres.RokMiesiac = lRokMiesiac Then Return loOkres
        Next

        Return Nothing
    End Function
End Class
