' An equality filter on a single database object. When active, it adds "FieldName = @param" to the
' command with the object's Id as the parameter value, and renders "Info: text". The parameter
' name defaults to the field name.
#Region "FILTR DB OBJECT"

Public Class CFiltrDbObject
    ' **********************************
    ' **********************************
    Inherits CBaseFiltr
#Region "PRIVATE"
    ''' <summary>
    ''' The selected object. Nothing makes the filter inactive through the Is getter.
    ''' </summary>
    Private mvarItem As CBaseDbObject
    Private mvarFieldName As String = ""
    Private mvarInfo As String = ""
    Private mvarParameterName As String = ""
#End Region
#Region "PUBLIC"
    ''' <summary>
    ''' lStrParameterName is optional and lets two filters on the same field use distinct parameter
    ''' names.
    ''' </summary>
    Public Sub New(ByVal lStrFieldName As String, ByVal lObjItem As CBaseDbObject, ByVal lStrInfo As String, Optional ByVal lStrParameterName As String = "")
        MyBase.New()
        mvarFieldName = lStrFieldName
        mvarItem = lObjItem
        mvarInfo = lStrInfo
        ' Trim makes a parameter name of only spaces count as blank, so it falls back to the field
        ' name too.
        If Trim(lStrParameterName) = "" Then
            mvarParameterName = lStrFieldName
        Else
            mvarParameterName = lStrParameterName
        End If
    End Sub

#Region "PROPERTY"
    Public Property FieldName() As String
        Get
            FieldName = mvarFieldName
        End Get
        Set(ByVal Value As String)
            mvarFieldName = Value
        End Set
    End Property
    Public Property ParameterName() As String
        Get
            ParameterName = mvarParameterName
        End Get
        Set(ByVal Value As String)
            mvarParameterName = Value
        End Set
    End Property

    Public Overridable Property Item() As CBaseDbObject
        Get
            Item = mvarItem
        End Get
        Set(ByVal Value As CBaseDbObject)
            mvarItem = Value
        End Set
    End Property
#End Region
    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' Dots are replaced with underscores, so a qualified field such as PD.IdSkladnika
            ' becomes the parameter @PD_IdSkladnika. The same replacement is done on both lines so
            ' that the WHERE text and the parameter name match.
            lObjSqlCommand.WhereItems.Add(FieldName & " = @" & mvarParameterName.Replace(".", "_"))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & mvarParameterName.Replace(".", "_"), Item.Id))
        End If
    End Sub
    Public Overrides Function ToText() As String
        If [Is] Then
            ' Reached only when Item is set, because Is returns False for Nothing.
            Return mvarInfo & ": " & Item.ToText
        Else
            Return ""
        End If
    End Function

#Region "PROPERTY"
    ''' <summary>
    ''' A missing Item always gives False before the base flag is read. This guard keeps
    ''' UpdateSqlCommand and ToText from touching Item.Id or Item.ToText on Nothing.
    ''' </summary>
    Public Overrides Property [Is]() As Boolean
        Get
            If IsNothing(Item) Then Return False
            [Is] = MyBase.Is
        End Get
        Set(ByVal Value As Boolean)
            MyBase.Is = Value
        End Set
    End Property
#End Region
#End Region
End Class
#End Region
