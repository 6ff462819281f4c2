' Event data that pairs a value with the grid cell it belongs to. Both are fixed at construction,
' and Validate is the only writable member, left for a handler to set.
Option Strict Off
Option Explicit On 
Public Class PVDataGridValidateEventArgs
    Inherits EventArgs
    Private mvarDataGridCell As DataGridCell
    ''' <summary>
    ''' Stays False unless a handler sets it.
    ''' </summary>
    Private mvarValidate As Boolean = False
    Private mvarValue As Object

    Public Sub New(lValue As Object, lDataGridCell As DataGridCell)
        mvarValue = lValue
        mvarDataGridCell = lDataGridCell
    End Sub
    ReadOnly Property DataGridCell As DataGridCell
        Get
            Return mvarDataGridCell
        End Get
    End Property
    ReadOnly Property Value As Object
        Get
            Return mvarValue
        End Get
    End Property
    Property Validate As Boolean
        Get
            Return mvarValidate
        End Get
        Set(ByVal value As Boolean)
            mvarValidate = value
        End Set
    End Property
End Class
