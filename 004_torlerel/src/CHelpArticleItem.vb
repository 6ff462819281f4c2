''' <summary>
''' Holds one part of a help article: a row of tbHelpArticleItems with its parent article id, a name
''' and the text. The parent is the article itself. CHelpArticleItems passes it in when building
''' parts; otherwise it is loaded from IdParent while the row is filled. GetAsHtml, which the
''' article calls for each part, renders the name as a subtitle unless it is "-", then renders the
''' text.
''' </summary>
Public Class CHelpArticleItem
    Inherits CBaseDbItemSort

    Private mvarItemName As String = ""
    Private mvarTekst As String = ""

    Friend Sub New()
        MyBase.New()
        mvarDb = ObjApp.HelpDb
    End Sub

    Public Sub New(lObjDb As CDb)
        Me.New()

        Db = lObjDb

    End Sub

    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    ''' <summary>
    ''' Built from an id alone, the part has no parent until FillObjectFromDb loads one from
    ''' IdParent.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then
            Call Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Call Fill(lInt32Id)
        End If
    End Sub

    Protected Overloads Overrides Function TableName() As String
        TableName = "tbHelpArticleItems"
    End Function

    Protected Overloads Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdParent")
        lTbFields.Add("ItemName")
        lTbFields.Add("Tekst")

    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' A parent passed in by the caller is kept, so parts loaded through the article's
        ' collection share it instead of querying it again.
        If IsNothing(Parent) Then
            Parent = New CHelpArticle(Db)
            Parent.Fill(CInt(lObjRow("IdParent")))
        End If

        mvarItemName = lObjRow("ItemName")
        ' ItemName and Tekst are assigned straight from the row, so a null in either raises an
        ' exception on conversion to String.
        mvarTekst = lObjRow("Tekst")

    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)

        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Parent must be set and must already have its Id. This is why CHelpArticle saves
                ' its parts only after its own insert or update.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdParent", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ItemName", mvarItemName))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Tekst", mvarTekst))
        End Select

    End Sub

    ''' <summary>
    ''' Pobranie zawartosci pozycji artykułu jako HTML 
    ''' </summary>
    Friend Function GetAsHtml() As String
        Dim lStrText As String

        lStrText = ""

        ' -----------------------------------------
        ' drukowanie nazwy czesci, jesli jest inna niz "-"
        If Nazwa <> "-" Then
            ' The check is exact: unlike IndexHtml, which trims, a name such as " - " still gets a
            ' subtitle here.
            lStrText &= vbCrLf & "<table class=""TABLESUBTITLE""><tr><td>"
            lStrText &= vbCrLf & "<span class=""SUBTITLE"">" & Nazwa & "</span>"
            lStrText &= vbCrLf & "</td></tr></table>"
        End If

        ' -----------------------------------------
        ' drukowanie tektu czesci
        lStrText &= vbCrLf & "<table class=""TABLETEKST""><tr><td>"
        ' Tekst is inserted as stored, so any markup in it is rendered as HTML.
        lStrText &= vbCrLf & "<span class=""TEKST"">" & Tekst & "</span>"
        lStrText &= vbCrLf & "</td></tr></table>"

        GetAsHtml = lStrText

    End Function

    ''' <summary>
    ''' Parent is converted to CHelpArticle on return, so a parent of any other type raises
    ''' InvalidCastException.
    ''' </summary>
    Friend ReadOnly Property Article() As CHelpArticle
        Get
            Article = Parent
        End Get
    End Property

    Friend Property ItemName() As String
        Get
            ItemName = mvarItemName
        End Get
        Set(ByVal lStrItemName As String)
            mvarItemName = lStrItemName
        End Set
    End Property

    Friend Property Tekst() As String
        Get
            Tekst = mvarTekst
        End Get
        Set(ByVal lStrTekst As String)
            mvarTekst = lStrTekst
        End Set
    End Property

End Class
