''' <summary>
''' Builds one SQL statement from separately held clause fragments and copies it, with its named
''' parameters, into an ADO.NET SqlCommand. GetSqlCommandText joins Command, From, the AND-joined
''' WhereItems, GroupBy, Having and OrderBy in that fixed order. It adds each clause keyword only
''' when the fragment does not already contain it. PrepareSqlCommand runs GetSqlCommandText, makes
''' sure the text ends in a semicolon and then copies the Parameters collection. Callers fill
''' WhereItems and Parameters before calling PrepareSqlCommand; both collections belong to this
''' object and are exposed read-only.
''' </summary>
Public Class CSqlCommand
    Private mvarCommand As String = ""
    Private mvarFrom As String = ""
    Private mvarGroupBy As String = ""
    Private mvarOrderBy As String = ""
    Private mvarHaving As String = ""
    Private mvarParameters As New CSqlParameters
    Private mvarWhereItems As New CWhereItems
    Private mvarTableName As String = ""

    Friend Sub New()
    End Sub

    ''' <summary>
    ''' Sets only the command, FROM and ORDER BY fragments; GROUP BY and HAVING stay empty strings
    ''' and are skipped by GetSqlCommandText until set.
    ''' </summary>
    Friend Sub New(lStrCommand As String, lStrFrom As String, lStrOrderBy As String)
        mvarCommand = lStrCommand
        mvarFrom = lStrFrom
        mvarOrderBy = lStrOrderBy
    End Sub

    ''' <summary>
    ''' Failures do not propagate: any exception becomes a CRet built with False and the message,
    ''' and lObjCmd may already hold the new CommandText by then. With no exception the
    ''' default-constructed CRet is returned.
    ''' </summary>
    Friend Function PrepareSqlCommand(lObjCmd As SqlClient.SqlCommand) As CRet
        Dim lObjRet As New CRet
        Try
            Dim lStrSqlCommand As String = GetSqlCommandText()

            ' The text is trimmed before the check, so "SELECT * FROM t  " becomes "SELECT * FROM
            ' t;" and a text already ending in ";" is not given a second one.
            If Right(Trim(lStrSqlCommand), 1) <> ";" Then
                lObjCmd.CommandText = Trim(lStrSqlCommand) & ";"
            Else
                lObjCmd.CommandText = Trim(lStrSqlCommand)
            End If

            ' Parameters are copied only when "@" appears anywhere in the final text, including
            ' inside a literal. Without "@" the parameters already on lObjCmd are left untouched.
            If InStr(lObjCmd.CommandText, "@") > 0 Then
                ' Clearing first lets the same SqlCommand be prepared again without duplicate
                ' parameter names.
                lObjCmd.Parameters.Clear()
                Dim lObjParam As CSqlParameter
                For Each lObjParam In Me.Parameters
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter(lObjParam.Name, lObjParam.Value))
                Next
            End If
        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        End Try
        Return lObjRet
    End Function

    ''' <summary>
    ''' Each optional clause is appended only when its trimmed fragment is non-blank. The final Trim
    ''' removes the leading space left when Command is empty.
    ''' </summary>
    Friend Function GetSqlCommandText() As String
        Dim lStrSqlCommand As String = ""
        lStrSqlCommand = Me.Command
        If Trim(Me.From) <> "" Then
            ' The keyword test is a case-insensitive substring search, so From = "tbA" gives "
            ' FROM tbA", while "from tbA a JOIN tbB b ON ..." is appended as written.
            If InStr(UCase(Me.From), "FROM") = 0 Then
                lStrSqlCommand &= " FROM " & Trim(Me.From)
            Else
                lStrSqlCommand &= " " & Me.From
            End If
        End If
        ' Appended even when there are no WHERE items; the resulting extra spaces do not change
        ' the SQL.
        lStrSqlCommand &= " " & Me.Where
        If Trim(Me.GroupBy) <> "" Then
            ' Example: GroupBy = " Konto " gives " GROUP BY Konto"; "GROUP BY Konto" is passed
            ' through after trimming.
            If InStr(UCase(Me.GroupBy), "GROUP BY") = 0 Then
                lStrSqlCommand &= " GROUP BY " & Trim(Me.GroupBy)
            Else
                lStrSqlCommand &= " " & Trim(Me.GroupBy)
            End If
        End If
        If Trim(Me.Having) <> "" Then
            If InStr(UCase(Me.Having), "HAVING") = 0 Then
                lStrSqlCommand &= " HAVING " & Trim(Me.Having)
            Else
                lStrSqlCommand &= " " & Trim(Me.Having)
            End If
        End If
        If Trim(Me.OrderBy) <> "" Then
            If InStr(UCase(Me.OrderBy), "ORDER BY") = 0 Then
                lStrSqlCommand &= " ORDER BY " & Trim(Me.OrderBy)
            Else
                lStrSqlCommand &= " " & Trim(Me.OrderBy)
            End If
        End If
        Return Trim(lStrSqlCommand)
    End Function

    Friend Property Command As String
        Get
            Return mvarCommand
        End Get
        Set(value As String)
            mvarCommand = value
        End Set
    End Property

    Friend Property From As String
        Get
            Return mvarFrom
        End Get
        Set(value As String)
            mvarFrom = value
        End Set
    End Property

    ''' <summary>
    ''' Recomputed on every read. Items "A=1" and "B=2" give " WHERE A=1 AND B=2", and no items give
    ''' "". Items are joined verbatim and are not parenthesised.
    ''' </summary>
    Friend ReadOnly Property Where As String
        Get
            Dim lStrWhere As String = ""
            If Me.WhereItems.Count > 0 Then
                Dim lStrTmp As String
                For Each lStrTmp In Me.WhereItems
                    ' The AND separator is added only once the joined text is non-blank, so blank
                    ' items ahead of the first real item add nothing.
                    If Trim(lStrWhere) = "" Then
                        lStrWhere &= lStrTmp
                    Else
                        lStrWhere &= " AND " & lStrTmp
                    End If
                Next
                lStrWhere = " WHERE " & lStrWhere
            End If
            Return lStrWhere
        End Get
    End Property

    Friend Property GroupBy As String
        Get
            Return mvarGroupBy
        End Get
        Set(value As String)
            mvarGroupBy = value
        End Set
    End Property

    Friend Property OrderBy As String
        Get
            Return mvarOrderBy
        End Get
        Set(value As String)
            mvarOrderBy = value
        End Set
    End Property

    Friend Property Having As String
        Get
            Return mvarHaving
        End Get
        Set(value As String)
            mvarHaving = value
        End Set
    End Property

    Friend ReadOnly Property Parameters As CSqlParameters
        Get
            Return mvarParameters
        End Get
    End Property

    Friend ReadOnly Property WhereItems As CWhereItems
        Get
            Return mvarWhereItems
        End Get
    End Property

    Friend Property TableName As String
        Get
            Return mvarTableName
        End Get
        Set(value As String)
            mvarTableName = value
        End Set
    End Property

    ''' <summary>
    ''' String list backed by CollectionBase; Add returns the index the new item got.
    ''' </summary>
    Friend Class CWhereItems
        Inherits CollectionBase

        Public Function Add(lStrWhereItem As String) As Integer
            Return List.Add(lStrWhereItem)
        End Function

        Default Public Property Item(Index As Integer) As String
            Get
                Return List.Item(Index)
            End Get
            Set(value As String)
                List.Item(Index) = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Parameter list keyed by Name, in which each name occurs at most once.
    ''' </summary>
    Friend Class CSqlParameters
        Inherits CollectionBase

        Friend Function Add(lObjSqlParameter As CSqlParameter) As Integer
            ' A name that is already present is not added again, and the function then returns 0,
            ' the default Integer value.
            Dim lInt32Index As Integer = GetIndex(lObjSqlParameter.Name)
            If lInt32Index = -1 Then
                Return List.Add(lObjSqlParameter)
            End If
        End Function

        ''' <summary>
        ''' Looks a parameter up by name and returns Nothing when it is absent.
        ''' </summary>
        Default Friend ReadOnly Property Item(lStrName As String) As CSqlParameter
            Get
                Dim lInt32Index As Integer = GetIndex(lStrName)
                If lInt32Index >= 0 Then Return List(lInt32Index)
                Return Nothing
            End Get
        End Property

        Private Function GetIndex(lStrName As String) As Integer
            Dim lInt32Index As Integer
            For lInt32Index = 0 To List.Count - 1
                If CType(List(lInt32Index), CSqlParameter).Name = lStrName Then
                    Return lInt32Index
                End If
            Next
            Return -1
        End Function

    End Class

    Friend Class CSqlParameter
        Private mvarName As String = ""
        Private mvarValue As Object = Nothing

        Friend Sub New(lStrName As String)
            ' Prefixes "@" only when missing after trimming: " Id " becomes "@Id", "@Id" stays
            ' "@Id" and an empty name becomes "@".
            mvarName = IIf(Left(Trim(lStrName), 1) <> "@", "@", "") & Trim(lStrName)
        End Sub

        Friend Sub New(lStrName As String, lObjValue As Object)
            Me.New(lStrName)
            mvarValue = lObjValue
        End Sub

        Friend Property Name As String
            Get
                Return mvarName
            End Get
            Set(value As String)
                mvarName = IIf(Left(Trim(value), 1) <> "@", "@", "") & Trim(value)
            End Set
        End Property

        Friend Property Value As Object
            Get
                Return mvarValue
            End Get
            Set(value As Object)
                mvarValue = value
            End Set
        End Property

    End Class

End Class
