''' <summary>
''' Filter item for a document's status. Bufor matches the field against the numeric value of
''' YesNo.No, Ksiegi matches it against YesNo.Yes, and other status values add no condition.
''' </summary>
Public Class CFiltrStatusDokumentu
    Inherits CBaseFiltrItem

    Private mvarValue As CBaseDokument.eStatusType = CBaseDokument.eStatusType.Bufor

    Public Sub New(ByVal lStrFieldName As String)
        MyBase.New(lStrFieldName)
    End Sub

    Public Property Value As CBaseDokument.eStatusType
        Get
            Return mvarValue
        End Get
        Set(ByVal value As CBaseDokument.eStatusType)
            mvarValue = value
        End Set
    End Property

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            Select Case Value
                Case CBaseDokument.eStatusType.Bufor
                    ' The enum is concatenated into the SQL text as its number rather than passed
                    ' as a parameter.
                    lObjSqlCommand.WhereItems.Add(FieldName + " = " & CApp.YesNo.No)
                Case CBaseDokument.eStatusType.Ksiegi
                    lObjSqlCommand.WhereItems.Add(FieldName + " = " & CApp.YesNo.Yes)
            End Select
        End If

    End Sub

    Public Overrides Function ToText() As String
        Dim lstr As String = ""
        If [Is] Then
            ' Any value other than Ksiegi is captioned as Bufor.
            lstr = "Status: " & IIf(Value = CBaseDokument.eStatusType.Ksiegi, "Zaksięgowane", "Bufor")
        End If
        Return lstr
    End Function

End Class
