''' <summary>
''' Four period filters on a caller-named column. Each one checks whether FieldName contains
''' "IdOkresu": if it does, it compares period ids, and otherwise it compares RokMiesiac values.
''' CFiltrOkres matches a single period and falls back to IS NULL when no period is assigned.
''' CFiltrOkresOdDo matches an inclusive range and has an IS NULL fallback only on the id path.
''' CFiltrOkresRokMiesiac and CFiltrOkresRokMiesiacOdDo are the single and range forms with no
''' fallback. All four produce the caption "Okres księgowy" followed by the period name or names.
''' </summary>
Public Class CFiltrOkres
    Inherits CBaseFiltrItem

    Private mvarOkres As COkres

    Public Sub New(ByVal lStrFieldName As String, ByVal lObjOkres As COkres)
        MyBase.New(lStrFieldName)
        mvarOkres = lObjOkres
    End Sub

    Public Property Okres() As COkres
        Get
            Return mvarOkres
        End Get
        Set(ByVal Value As COkres)
            mvarOkres = Value
        End Set
    End Property

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' This is a substring test, so a qualified name such as "t.IdOkresu" also takes the id
            ' path.
            If InStr(FieldName, "IdOkresu") > 0 Then
                ' Nothing, or an Id of 0 or below, selects rows that have no period at all instead
                ' of binding a parameter.
                If Not IsNothing(Okres) AndAlso Okres.Id > 0 Then
                    lObjSqlCommand.WhereItems.Add(FieldName & " = @IdOkresu")
                    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdOkresu", Okres.Id))
                Else
                    lObjSqlCommand.WhereItems.Add(FieldName & " IS NULL")
                End If

            Else
                ' The RokMiesiac path decides the fallback by Id as well, not by RokMiesiac.
                If Not IsNothing(Okres) AndAlso Okres.Id > 0 Then
                    lObjSqlCommand.WhereItems.Add(FieldName & " = @OkresRokMiesiac")
                    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@OkresRokMiesiac", Okres.RokMiesiac))
                Else
                    lObjSqlCommand.WhereItems.Add(FieldName & " IS NULL")
                End If
            End If

        End If

    End Sub

    Public Overrides Function ToText() As String
        Dim lObjOkres As String = ""

        If [Is] Then
            ' The caption mirrors the fallback: no period, or a non-positive Id, is shown as
            ' unassigned.
            If (IsNothing(mvarOkres) OrElse (Not (mvarOkres.Id > 0))) Then
                lObjOkres = "Okres księgowy: Nie przypisany"

            Else
                lObjOkres = "Okres księgowy: " & mvarOkres.Nazwa

            End If
        End If

        Return lObjOkres
    End Function
End Class
Public Class CFiltrOkresOdDo
    Inherits CBaseFiltrItem

    Private mvarOkresOd As COkres
    Private mvarOkresDo As COkres

    Public Sub New(ByVal lStrFieldName As String, ByVal lObjOkresOd As COkres, ByVal lObjOkresDo As COkres)
        MyBase.New(lStrFieldName)

        mvarOkresOd = lObjOkresOd
        mvarOkresDo = lObjOkresDo
    End Sub

    Public Property OkresOd() As COkres
        Get
            Return mvarOkresOd
        End Get
        Set(ByVal Value As COkres)
            mvarOkresOd = Value
        End Set
    End Property

    Public Property OkresDo() As COkres
        Get
            Return mvarOkresDo
        End Get
        Set(ByVal Value As COkres)
            mvarOkresDo = Value
        End Set
    End Property

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            If InStr(FieldName, "IdOkresu") > 0 Then
                ' IS NULL is used only when both ids are 0. If only one is 0, it becomes a real
                ' bound, so ids 0 and 7 give >= 0 AND <= 7. Both OkresOd and OkresDo are
                ' dereferenced here, so both must be set.
                If OkresOd.Id = 0 And OkresDo.Id = 0 Then
                    lObjSqlCommand.WhereItems.Add(FieldName & " IS NULL")
                Else

                    lObjSqlCommand.WhereItems.Add("(" & FieldName & " >= @OkresIdOd AND " & FieldName & " <= @OkresIdDo)")

                    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@OkresIdOd", OkresOd.Id))
                    lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@OkresIdDo", OkresDo.Id))
                End If


            Else

                ' The RokMiesiac range is inclusive at both ends and has no null fallback.
                lObjSqlCommand.WhereItems.Add("(" & FieldName & " >= @OkresRokMiesiacOd AND " & FieldName & " <= @OkresRokMiesiacDo)")

                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@OkresRokMiesiacOd", OkresOd.RokMiesiac))
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@OkresRokMiesiacDo", OkresDo.RokMiesiac))


            End If
        End If
    End Sub

    Public Overrides Function ToText() As String
        Dim lInfo As String = ""

        If [Is] Then
            lInfo = "Okres księgowy: " & mvarOkresOd.Nazwa & " - " & mvarOkresDo.Nazwa

        End If

        Return lInfo
    End Function

End Class
Public Class CFiltrOkresRokMiesiac
    Inherits CBaseFiltrItem


    Private mvarOkres As COkres

    Public Sub New(ByVal lStrFieldName As String, ByVal lObjOkres As COkres)
        MyBase.New(lStrFieldName)

        mvarOkres = lObjOkres
    End Sub


    Public Property Okres() As COkres
        Get
            Return mvarOkres
        End Get
        Set(ByVal Value As COkres)
            mvarOkres = Value
        End Set
    End Property

    ''' <summary>
    ''' This filter does not check for Nothing or a zero Id. Whatever the period holds is bound as
    ''' it is.
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            If InStr(FieldName, "IdOkresu") > 0 Then
                lObjSqlCommand.WhereItems.Add(FieldName & " = @IdOkresu")
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdOkresu", Okres.Id))
            Else
                lObjSqlCommand.WhereItems.Add(FieldName & " = @OkresRokMiesiac")
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@OkresRokMiesiac", Okres.RokMiesiac))
            End If
        End If

    End Sub

    Public Overrides Function ToText() As String
        Dim lStrOkres As String = ""

        If [Is] Then
            lStrOkres = "Okres księgowy: " & mvarOkres.Nazwa
        End If

        Return lStrOkres
    End Function
End Class
Public Class CFiltrOkresRokMiesiacOdDo
    Inherits CBaseFiltrItem

    Private mvarOkresOd As COkres
    Private mvarOkresDo As COkres

    Public Sub New(ByVal lStrFieldName As String, ByVal lObjOkresOd As COkres, ByVal lObjOkresDo As COkres)
        MyBase.New(lStrFieldName)

        mvarOkresOd = lObjOkresOd
        mvarOkresDo = lObjOkresDo
    End Sub


    Public Property OkresOd() As COkres
        Get
            Return mvarOkresOd
        End Get
        Set(ByVal Value As COkres)
            mvarOkresOd = Value
        End Set
    End Property

    Public Property OkresDo() As COkres
        Get
            Return mvarOkresDo
        End Get
        Set(ByVal Value As COkres)
            mvarOkresDo = Value
        End Set
    End Property

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then


            If InStr(FieldName, "IdOkresu") > 0 Then

                ' Both bounds are inclusive. With OkresOd.Id 3 and OkresDo.Id 5, ids 3, 4 and 5
                ' match.
                lObjSqlCommand.WhereItems.Add("(" & FieldName & " >= @OkresIdOd AND " & FieldName & " <= @OkresIdDo)")
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@OkresIdOd", OkresOd.Id))
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@OkresIdDo", OkresDo.Id))
            Else

                lObjSqlCommand.WhereItems.Add("(" & FieldName & " >= @OkresRokMiesiacOd AND " & FieldName & " <= @OkresRokMiesiacDo)")
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@OkresRokMiesiacOd", OkresOd.RokMiesiac))
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@OkresRokMiesiacDo", OkresDo.RokMiesiac))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both periods must be assigned, because both names are read for the caption.
    ''' </summary>
    Public Overrides Function ToText() As String
        Dim lStrInfo As String = ""

        If [Is] Then
            lStrInfo = "Okres księgowy: " & mvarOkresOd.Nazwa & " - " & mvarOkresDo.Nazwa

        End If

        Return lStrInfo
    End Function
End Class
