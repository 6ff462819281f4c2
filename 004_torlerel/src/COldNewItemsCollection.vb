''' <summary>
''' Indexes each COldNewItem twice: one Collection is keyed by type name and old Id, the other by
''' type name and new Id. The same object is stored in both, so an import can translate Ids in
''' either direction. Lookups return Nothing for an unknown key instead of throwing.
''' </summary>
Public Class COldNewItemsCollection

    Public Enum IdType
        OldId = 0
        NewId = 1
    End Enum

    Private lObjOldCollection As New Collection
    Private lObjNewCollection As New Collection

    Friend ReadOnly Property OldItems() As Collection
        Get

            Return lObjOldCollection

        End Get
    End Property

    Friend ReadOnly Property NewItems() As Collection
        Get

            Return lObjNewCollection

        End Get
    End Property

    Friend Sub AddItem(ByVal lStrName As String, ByVal lIntOldId As Integer, ByVal lIntNewId As Integer)
        Dim lStrKeyOld As String
        Dim lStrKeyNew As String
        Dim lObjItem As COldNewItem


        ' Example: AddItem("CUser", 5, 12) stores one item under CUser_5 in the old collection and
        ' under CUser_12 in the new one.
        lStrKeyOld = lStrName & "_" & Format(lIntOldId, "0")
        lStrKeyNew = lStrName & "_" & Format(lIntNewId, "0")
        lObjItem = New COldNewItem(lStrName, lIntOldId, lIntNewId)

        ' Collection.Add throws on an existing key and nothing here catches it, so mapping the
        ' same old Id twice for one name fails.
        lObjOldCollection.Add(lObjItem, lStrKeyOld)
        lObjNewCollection.Add(lObjItem, lStrKeyNew)

    End Sub

    Friend Function GetItemByOldId(ByVal lStrName As String, ByVal lIntId As Integer) As COldNewItem
        Dim lStrKey As String
        Dim lObjItem As COldNewItem


        lStrKey = lStrName & "_" & Format(lIntId, "0")
        Try
            ' A missing key makes Collection.Item throw; the Catch turns that into Nothing.
            lObjItem = lObjOldCollection.Item(lStrKey)
            GetItemByOldId = lObjItem
        Catch ex As Exception
            GetItemByOldId = Nothing
        End Try

    End Function

    Friend Function GetItemByNewId(ByVal lStrName As String, ByVal lIntId As Integer) As COldNewItem
        Dim lStrKey As String
        Dim lObjItem As COldNewItem


        lStrKey = lStrName & "_" & Format(lIntId, "0")
        Try
            lObjItem = lObjNewCollection.Item(lStrKey)
            GetItemByNewId = lObjItem
        Catch ex As Exception
            GetItemByNewId = Nothing
        End Try

    End Function

    Friend Function GetItem(ByVal lStrName As String, ByVal lIntId As Integer, ByVal lIdType As IdType) As COldNewItem
        Dim lStrKey As String
        Dim lObjItem As COldNewItem

        lStrKey = lStrName & "_" & Format(lIntId, "0")

        ' Any value other than OldId, including NewId, searches the new-Id collection.
        If lIdType = IdType.OldId Then
            Try
                lObjItem = lObjOldCollection.Item(lStrKey)
                GetItem = lObjItem
            Catch ex As Exception
                GetItem = Nothing
            End Try
        Else
            Try
                lObjItem = lObjNewCollection.Item(lStrKey)
                GetItem = lObjItem
            Catch ex As Exception
                GetItem = Nothing
            End Try
        End If

    End Function

End Class
