' Maps form tabs to rows of tbZakladkiFormularzy and to XML, and loads them as an ordered
' collection tied to the owning form through IdFormularza. CZakladkaFormularza adds a Symbol value
' to the sortable base item and owns a collection of sections that is filled on first access.
' CZakladkiFormularza builds tab objects for its parent, either from a stored id or from an XML
' element. Saving a tab cascades to its sections: a delete clears and saves the sections before
' the tab itself, while an insert or update saves them after the tab row is written.
Imports System.Xml
Imports System.Data.SqlClient

Public Class CZakladkaFormularza
    Inherits CBaseDbItemSort

    Dim mvarSymbol As String = ""
    Dim mvarSekcje As CSekcjeFormularza

    Friend Sub New()
        MyBase.New()
        ' Every other constructor calls this one, so each tab starts with its own section
        ' collection.
        mvarSekcje = New CSekcjeFormularza(Me)
    End Sub

    Friend Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        ' Recreated after Db is assigned, replacing the collection built by New().
        mvarSekcje = New CSekcjeFormularza(Me)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        mvarSekcje = New CSekcjeFormularza(Me)
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        ' Only positive ids are loaded; zero or a negative id leaves a blank tab whose Symbol is
        ' an empty string.
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbZakladkiFormularzy"
    End Function

    Public Overrides Function FriendName() As String
        Return "Zakladka formularza"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdFormularza")
        lTbFields.Add("Symbol")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        mvarSymbol = lObjRow.Item("Symbol")

        ' Resets to a fresh, unfilled collection, so the next access to Sekcje loads the sections
        ' of the row just read.
        mvarSekcje = New CSekcjeFormularza(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, _
        ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Insert and update both cast Parent to CBaseFormularz, so a tab can only be
                ' written when its parent is a form object.
                lObjCmd.Parameters.Add(New SqlParameter("@IdFormularza", CType(Parent, CBaseFormularz).Id))
                lObjCmd.Parameters.Add(New SqlParameter("@Symbol", mvarSymbol))
        End Select
    End Sub

    Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)

        ' The Symbol child element must be present in the XML.
        mvarSymbol = lObjXmlElement.Item("Symbol").InnerText

    End Sub

    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As XmlDocument, ByRef lObjXmlElement As XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)

        lObjXmlElement.AppendChild(Me.GetNewXmlElement(lObjXmlDoc, "Symbol", mvarSymbol))
    End Sub

    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet()

        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                'usuniecie sekcji formularza
                If lRet.BResult Then
                    ' Reading Sekcje loads the stored sections first, so Clear acts on them and
                    ' Save removes them before the tab row is deleted.
                    Me.Sekcje.Clear()
                    lRet = Me.Sekcje.Save()
                End If

            Case Else
        End Select

        Return lRet
    End Function
    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    ' Sections are saved only when some are present or some were removed; reading
                    ' Sekcje here also loads them if needed.
                    If Me.Sekcje.Count > 0 Or Me.Sekcje.DeletedItems.Count > 0 Then
                        ' The sections' parent is pointed at this tab before saving, so they are
                        ' written against this instance.
                        Me.Sekcje.Parent = Me
                        lRet = Me.Sekcje.Save()
                    End If
                End If

            Case Else
        End Select

        Return lRet
    End Function

    Friend ReadOnly Property Sekcje() As CSekcjeFormularza
        Get
            ' Sections load lazily, once, on the first read of the property.
            If mvarSekcje.Filled = False Then mvarSekcje.FillCollection()
            Return mvarSekcje
        End Get
    End Property

    Friend Property Symbol() As String
        Get
            Return mvarSymbol
        End Get
        Set(ByVal value As String)
            mvarSymbol = value
        End Set
    End Property

End Class

Public Class CZakladkiFormularza
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        MyBase.new(lObjParent)
    End Sub

#Region "Protected overrides functions"
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdFormularza"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbZakladkiFormularzy"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Int32, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        ' The tab receives its parent before Fill, so the loaded item is already attached to the
        ' form.
        Dim lObjFakt As CBaseDbObject = New CZakladkaFormularza(lObjParent)
        lObjFakt.Fill(lIntId)

        Return lObjFakt
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjFakt As CZakladkaFormularza = New CZakladkaFormularza(lObjParent)
        lObjFakt.FillObjectFromXml(lObjXmlElement)
        Return lObjFakt
    End Function

    Protected Overrides Function OrderBy() As String
        ' Tabs come back in the order of their Sort column.
        Return "ORDER BY Sort"
    End Function

#End Region

End Class
