' A typed list of CFormDataGridColumn built on CollectionBase, with indexed read access.
Imports System.Windows.Forms
Public Class CFormDataGridColumns
    Inherits CollectionBase

    Public Sub Add(ByVal lObjItem As CFormDataGridColumn)

        List.Add(lObjItem)

    End Sub

    ''' <summary>
    ''' Adds each array element in order through Add. A Nothing array throws when the loop starts.
    ''' </summary>
    Public Sub AddRange(ByVal items As CFormDataGridColumn())
        For Each a In items
            Add(a)
        Next a
    End Sub


    Default Public ReadOnly Property Item(ByVal index As Integer) As CFormDataGridColumn
        Get
            Return CType(List.Item(index), CFormDataGridColumn)
        End Get
    End Property

End Class
