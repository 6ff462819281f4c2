''' <summary>
''' Event data for a data grid form. It carries one eDataGridFormEventType value and an untyped
''' Item. Both are fixed when the object is built and can only be read afterwards, so handlers have
''' to cast Item themselves.
''' </summary>
Public Class CBaseDataGridFormEventArgs
  Inherits EventArgs

  Private mvarEventType As eDataGridFormEventType = eDataGridFormEventType.None
  Private mvarItem As Object
  Enum eDataGridFormEventType
    None
    FiltrChange
    CurrentRowChange
    CurrentCellChange
    AfterFillDataGrid
    AfterDbItemAdd
    AfterDbItemUpdate
    KeyUp
    MouseUp
    SortChanged
  End Enum

  ''' <summary>
  ''' The parameterless constructor leaves EventType at None and Item at Nothing.
  ''' </summary>
  Public Sub New()

  End Sub

  Public Sub New(ByVal lEventType As eDataGridFormEventType, ByVal lObjItem As Object)
    mvarEventType = lEventType
    mvarItem = lObjItem
  End Sub

  Public ReadOnly Property EventType() As eDataGridFormEventType
    Get
      Return mvarEventType
    End Get
  End Property

  Public ReadOnly Property Item() As Object
    Get
      Return mvarItem
    End Get
  End Property
End Class
