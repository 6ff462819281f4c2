''' <summary>
''' Date-range filter on DataWprowadzenia. Both ends default to today and both ends are
''' inclusive.
''' </summary>
Public Class CFiltrDataWprowadzenia
    Inherits CBaseFiltrItem

    Private mvarDataOd As Date = Now.Date
    Private mvarDataDo As Date = Now.Date
    '
    Public Sub New()
        MyBase.New("DataWprowadzenia")
    End Sub
    Public Sub New(ByVal lDataOd As Date, ByVal lDataDo As Date)
        MyBase.New("DataWprowadzenia")
        mvarDataOd = lDataOd
        mvarDataDo = lDataDo
    End Sub

    Public Property DataOd() As Date
        Get
            Return mvarDataOd
        End Get
        Set(ByVal Value As Date)
            mvarDataOd = Value
        End Set
    End Property
    Public Property DataDo() As Date
        Get
            Return mvarDataDo
        End Get
        Set(ByVal Value As Date)
            mvarDataDo = Value
        End Set
    End Property

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' Parameter names are the field name plus Od and Do, e.g. @DataWprowadzeniaOd and
            ' @DataWprowadzeniaDo.
            lObjSqlCommand.WhereItems.Add("(" & FieldName & " >= @" & FieldName & "Od AND " & FieldName & " <= @" & FieldName & "Do)")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & FieldName & "Od", PVMinDate(DataOd)))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & FieldName & "Do", PVMinDate(DataDo)))
        End If
    End Sub

End Class

''' <summary>
''' Equality filter. Item is bound as a parameter value, while FieldName goes into the SQL text
''' as it is.
''' </summary>
Public Class CBaseFiltrItem
    Inherits CBaseFiltr

    Private mvarItem As Object
    Private mvarFieldName As String = ""

    Public Sub New(ByVal lStrFieldName As String)
        MyBase.New()
        mvarFieldName = lStrFieldName
    End Sub

    Public Property FieldName() As String
        Get
            Return mvarFieldName
        End Get
        Set(ByVal Value As String)
            mvarFieldName = Value
        End Set
    End Property

    Public Overridable Property Item() As Object
        Get
            Return mvarItem
        End Get
        Set(ByVal Value As Object)
            mvarItem = Value
        End Set
    End Property

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' The parameter name is "@" plus FieldName unchanged. No dot replacement is done
            ' here, unlike the string filters.
            lObjSqlCommand.WhereItems.Add(FieldName & " = @" & FieldName)
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & FieldName, Item))
        End If
    End Sub
End Class
''' <summary>
''' Exact-match string filter.
''' </summary>
Public Class CFiltrStringValue
    Inherits CBaseFiltr

    Private mvarValue As String = ""
    Private mvarFieldName As String = ""

    Public Sub New(ByVal lStrFieldName As String)
        mvarFieldName = lStrFieldName
    End Sub

    Public Property FieldName() As String
        Get
            Return mvarFieldName
        End Get
        Set(ByVal Value As String)
            mvarFieldName = Value
        End Set
    End Property

    Public Overridable Property Value() As String
        Get
            Return mvarValue
        End Get
        Set(ByVal Value As String)
            mvarValue = Value
        End Set
    End Property

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' Dots become underscores only in the parameter name. For example, FieldName
            ' "d.NrDokumentu" gives "d.NrDokumentu = @d_NrDokumentu".
            lObjSqlCommand.WhereItems.Add(FieldName & " = @" & FieldName.Replace(".", "_"))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & FieldName.Replace(".", "_"), Value))
        End If
    End Sub
End Class
''' <summary>
''' Holds a single date for subclasses. The SQL it inherits from CBaseFiltrItem binds Item, not
''' Data.
''' </summary>
Public MustInherit Class CFiltrData
    Inherits CBaseFiltrItem
    Private mvarData As Date = Now.Date
    Public Sub New(ByVal lStrFieldName As String)
        MyBase.New(lStrFieldName)
    End Sub
    Public Property Data() As Date
        Get
            Return mvarData
        End Get
        Set(ByVal Value As Date)
            mvarData = Value
        End Set
    End Property
End Class
''' <summary>
''' Adds the Where text verbatim as one condition. No parameters are bound, so any values must
''' already be part of the text.
''' </summary>
Public Class CFiltrStrWhere
    Inherits CBaseFiltr

    Private mvarWhere As String = ""

    Public Sub New(ByVal lStrWhere As String)
        MyBase.New()
        mvarWhere = lStrWhere
    End Sub
    Public Property Where() As String
        Get
            Return mvarWhere
        End Get
        Set(ByVal Value As String)
            mvarWhere = Value
        End Set
    End Property
    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            lObjSqlCommand.WhereItems.Add(Where)
        End If
    End Sub
End Class
''' <summary>
''' Picks one of two prepared conditions. Any YesNo other than Yes selects WhereNo.
''' </summary>
Public Class CFiltrYesNoWhere
    Inherits CBaseFiltr

    Public YesNo As CApp.YesNo = CApp.YesNo.Yes
    Public WhereYes As String = ""
    Public WhereNo As String = ""

    Public Sub New(ByVal lYesNo As CApp.YesNo, ByVal lWhereYes As String, ByVal lWhereNo As String)
        MyBase.New()
        YesNo = lYesNo
        WhereYes = lWhereYes
        WhereNo = lWhereNo
    End Sub
    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            If YesNo = CApp.YesNo.Yes Then
                lObjSqlCommand.WhereItems.Add(WhereYes)
            Else
                lObjSqlCommand.WhereItems.Add(WhereNo)
            End If
        End If
    End Sub
End Class
''' <summary>
''' Boolean equality filter. Value here is separate from the inherited Item, and only Value is
''' bound.
''' </summary>
Public MustInherit Class CFiltrTakNie
    Inherits CBaseFiltrItem

    Private mvarValue As Boolean = False

    Public Sub New(ByVal lStrFieldName As String)
        MyBase.New(lStrFieldName)
    End Sub
    Public Property Value() As Boolean
        Get
            Return mvarValue
        End Get
        Set(ByVal Value As Boolean)
            mvarValue = Value
        End Set
    End Property

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            lObjSqlCommand.WhereItems.Add(FieldName & " = @" & FieldName.Replace(".", "_"))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & FieldName.Replace(".", "_"), Value))
        End If
    End Sub
End Class
''' <summary>
''' Substring match. For example, Value "ab" is sent as "%ab%". The characters %, _ and [ inside
''' Value are not escaped, so they keep their LIKE meaning.
''' </summary>
Public Class CFiltrStringLike
    Inherits CBaseFiltr

    Private mvarValue As String = ""
    Private mvarFieldName As String = ""

    Public Sub New(ByVal lStrFieldName As String)
        mvarFieldName = lStrFieldName
    End Sub

    Public Property FieldName() As String
        Get
            Return mvarFieldName
        End Get
        Set(ByVal Value As String)
            mvarFieldName = Value
        End Set
    End Property

    Public Overridable Property Value() As String
        Get
            Return mvarValue
        End Get
        Set(ByVal Value As String)
            mvarValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Reports the value only while the filter is on, and an empty string otherwise.
    ''' </summary>
    Public Overrides Function ToText() As String
        If [Is] Then
            Return Value
        Else
            Return ""
        End If
    End Function
    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            lObjSqlCommand.WhereItems.Add(FieldName & " LIKE @" & FieldName.Replace(".", "_"))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & FieldName.Replace(".", "_"), "%" & Value & "%"))
        End If
    End Sub
End Class

''' <summary>
''' Prefix match, built by comparing the leftmost characters of the field.
''' </summary>
Public Class CFiltrStringLeft
    Inherits CBaseFiltr

    Private mvarValue As String = ""
    Private mvarFieldName As String = ""

    Public Sub New(ByVal lStrFieldName As String)
        mvarFieldName = lStrFieldName
    End Sub

    Public Property FieldName() As String
        Get
            Return mvarFieldName
        End Get
        Set(ByVal Value As String)
            mvarFieldName = Value
        End Set
    End Property

    Public Overridable Property Value() As String
        Get
            Return mvarValue
        End Get
        Set(ByVal Value As String)
            mvarValue = Value
        End Set
    End Property

    Public Overrides Function ToText() As String
        If [Is] Then
            Return Value
        Else
            Return ""
        End If
    End Function
    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' The length is written into the SQL text from the current value. For example,
            ' Value "FV/" gives "LEFT(f,3) = @f". An empty Value gives LEFT(f,0) compared with
            ' an empty string, which matches every non-null field.
            lObjSqlCommand.WhereItems.Add("LEFT(" & FieldName & "," & Len(mvarValue) & ") = @" & FieldName.Replace(".", "_"))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & FieldName.Replace(".", "_"), Value))
        End If
    End Sub
End Class
