''' <summary>
''' Adds an equality condition on its field, bound to the held CKasa's Id, to a CSqlCommand and
''' describes it as text, but only when Me.Is is true; otherwise both do nothing.
''' </summary>
Public Class CFiltrKasa
    Inherits CBaseFiltrItem

    Private mvarKasa As CKasa

    Sub New(lStrFieldName As String)
        MyBase.New(lStrFieldName)
        ' Starts with an empty CKasa, so Kasa is not Nothing unless it is assigned.
        mvarKasa = New CKasa
    End Sub

    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)
        If Me.Is Then
            lObjSqlCommand.WhereItems.Add(Me.FieldName & " = @IdKasy")
            ' The Id is bound through the fixed name @IdKasy instead of being written into the SQL
            ' text.
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdKasy", mvarKasa.Id))
        End If
    End Sub

    Friend Property Kasa() As CKasa
        Get
            Kasa = mvarKasa
        End Get
        Set(Value As CKasa)
            mvarKasa = Value
        End Set
    End Property

    Public Overrides Function ToText() As String

        Dim lStrT = ""

        If Me.Is Then
            lStrT = "Kasa: " & mvarKasa.Nazwa
        End If

        Return lStrT
    End Function

End Class
