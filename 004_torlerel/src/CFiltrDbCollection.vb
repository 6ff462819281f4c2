' A filter that restricts a field to the Ids of the database objects it holds, by writing an IN
' list into the WHERE items. It describes the selection as one "Info: text" line per object.
' Adding any object makes the filter active, whatever flag the base class holds.
#Region "FILTR DB COLLECTION"

Public Class CFiltrDbCollection
    ' **********************************
    ' **********************************
    Inherits CBaseFiltr
#Region "PRIVATE"
    ''' <summary>
    ''' Holds the selected objects; only their Id and ToText are used by this filter.
    ''' </summary>
    Private mvarCollection As New CAnyCollection(Nothing)
    Private mvarFieldName As String = ""
    Private mvarInfo As String = ""
#End Region
#Region "PUBLIC"
    Public Sub New(ByVal lStrFieldName As String, ByVal lStrInfo As String)
        MyBase.New()
        mvarFieldName = lStrFieldName
        mvarInfo = lStrInfo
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

    Friend ReadOnly Property Collection() As CAnyCollection
        Get
            Collection = mvarCollection
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Builds a comma list of the Ids that is written straight into the SQL text, not passed as
    ''' parameters. For example, objects with Id 3 and 7 give "FieldName IN (3,7)".
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        ' ******************
        Dim lStr As String = ""
        Dim lObjDbObject As CBaseDbObject
        If [Is] Then
            For Each lObjDbObject In Collection
                ' The IIf adds the comma only from the second Id on, so the list never begins with
                ' a comma.
                lStr = lStr & IIf(lStr = "", "", ",") & lObjDbObject.Id
            Next
            lStr = "(" & lStr & ")"
            lObjSqlCommand.WhereItems.Add(FieldName & " IN " & lStr)
        End If

    End Sub
    Public Overrides Function ToText() As String
        ToText = ""
        If [Is] Then
            Dim lObjItem As CBaseDbObject
            For Each lObjItem In Collection
                ' Lines are joined with vbNewLine in collection order. Each line is mvarInfo, a
                ' colon and the object's own text.
                ToText = ToText & IIf(ToText = "", "", vbNewLine) & mvarInfo & ": " & lObjItem.ToText
            Next
        End If
    End Function

#Region "PROPERTY"
    ''' <summary>
    ''' The getter returns True whenever the collection has items and reads the stored base flag
    ''' only for an empty collection. As a result, setting False has no effect while items remain.
    ''' </summary>
    Public Overrides Property [Is]() As Boolean

        Get
            If Collection.Count > 0 Then Return True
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
