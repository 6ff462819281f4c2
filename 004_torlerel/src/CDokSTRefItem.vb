' Reference-object record stored in the tbDokSTRefItems table; its constructors leave it detached,
' pass a CDb connection to the base class, or set its Parent.
Option Explicit On
Public Class CDokSTRefItem
    Inherits CBaseRefObject

    Friend Sub New()

    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyBase.new(lObjDb)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

#Region " Dziedziczone z klasy bazowej "
    ''' <summary>
    ''' Nazwa tabeli używana podczas odczytu i zapisu danych
    ''' </summary>
    Protected Overrides Function TableName() As String
        Return "tbDokSTRefItems"
    End Function

#End Region
End Class
