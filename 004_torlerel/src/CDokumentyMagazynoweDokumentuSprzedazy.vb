' Holds the warehouse documents linked to one sales document, built on the shared database
' collection base. The base class is given the link table name and the parent column name. It
' calls back into GetDbObjectItem to create each item, either by loading a row id or by reading an
' XML element. New links are created through AddDokumentMagazynowy.
Option Strict Off
Option Explicit On
Public Class CDokumentyMagazynoweDokumentuSprzedazy
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CDokumentSprzedazy)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbDokumentyMagazynoweDokumentowSprzedazy"
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjDokumentMagazynowyDokumentuSprzedazy As New CDokumentMagazynowyDokumentuSprzedazy(lObjParent)
        lObjDokumentMagazynowyDokumentuSprzedazy.Fill(lIntId)
        GetDbObjectItem = lObjDokumentMagazynowyDokumentuSprzedazy
    End Function


    ''' <summary>
    ''' XML counterpart of the id overload: the item is filled from the element instead of from the
    ''' database.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjPozycjaDokumentuSprzedazy As New CDokumentMagazynowyDokumentuSprzedazy(lObjParent)
        lObjPozycjaDokumentuSprzedazy.FillObjectFromXml(lObjXmlElement)
        GetDbObjectItem = lObjPozycjaDokumentuSprzedazy
    End Function

    ''' <summary>
    ''' Column name handed to the base collection for the parent relation.
    ''' </summary>
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            ParentFieldName = "IdDokumentuSprzedazy"
        End Get
    End Property
    Default Public Overridable Shadows Property Item(ByVal Index As Integer) As CDokumentMagazynowyDokumentuSprzedazy
        Get

            Item = List.Item(Index)

        End Get
        Set(ByVal Value As CDokumentMagazynowyDokumentuSprzedazy)

            ' Parent and Index are set on the value before it is stored, so an item placed in a
            ' slot points back at this collection's parent and knows its position.
            Value.Parent = Parent
            Value.Index = Index
            List.Item(Index) = Value

        End Set
    End Property
    ''' <summary>
    ''' The link is created with the collection's own Parent, given its type and warehouse document,
    ''' and only then passed to Add.
    ''' </summary>
    Friend Sub AddDokumentMagazynowy(ByVal lObjDokumentMagazynowy As CDokumentMagazynowy, ByVal lTyp As CDokumentMagazynowyDokumentuSprzedazy.eTyp)
        Dim lObjDokuemntDokumentSprzedazy As New CDokumentMagazynowyDokumentuSprzedazy(Parent)
        With lObjDokuemntDokumentSprzedazy
            .Typ = lTyp
            .DokumentMagazynowy = lObjDokumentMagazynowy
        End With


        Add(lObjDokuemntDokumentSprzedazy)
    End Sub

End Class
