''' <summary>
''' Turns an account-number mask into a SQL LIKE condition on a configurable column and adds it to
''' the command's WHERE list whenever the inherited [Is] flag is on. The NrKontaPattern property
''' builds the pattern from NrKonta, and UpdateSqlCommand passes that pattern as a parameter. ToText
''' gives the matching caption.
''' </summary>
Public Class CFiltrKontoPattern
    Inherits CBaseFiltr


    Private mvarPattern As String = ""
    Private mvarNrKonta As String = ""
    Private mvarNrKontaValueFieldName As String = ""

    ''' <summary>
    ''' The constructor leaves [Is] unchanged, so the filter applies only after a caller switches it
    ''' on.
    ''' </summary>
    Public Sub New(ByVal lStrNrKonta As String, ByVal lStrNrKontaValueFieldName As String)
        mvarNrKonta = lStrNrKonta

        mvarNrKontaValueFieldName = lStrNrKontaValueFieldName

    End Sub
    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then

            ' The column name is concatenated into the SQL text, and only the pattern goes in as a
            ' parameter.
            lObjSqlCommand.WhereItems.Add(mvarNrKontaValueFieldName & " LIKE @NrKontaPattern")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaPattern", NrKontaPattern))

        End If

    End Sub

    Friend Property NrKonta() As String
        Get
            Return mvarNrKonta
        End Get
        Set(ByVal Value As String)
            mvarNrKonta = Value
        End Set
    End Property


    Friend ReadOnly Property NrKontaPattern() As String
        Get
            Dim lStrPattern As String = ""
            Dim lStrNrPart As String = ""
            ' Each dash-separated segment becomes exactly five characters. For example, "201-x-5"
            ' becomes "00201" + "_____" + "00005", because each "_" matches one character in LIKE.
            Dim lStrParts() As String = Split(UCase(NrKonta), "-")
            Dim I As Integer

            For I = lStrParts.GetLowerBound(0) To lStrParts.GetUpperBound(0)
                lStrNrPart = lStrParts(I)
                ' A segment with X anywhere in it, such as "2X1", becomes a full five-character
                ' wildcard, just like a non-numeric segment.
                If InStr(lStrNrPart, "X") > 0 Then
                    lStrPattern = lStrPattern & "_____"

                Else
                    If IsNumeric(lStrNrPart) Then
                        ' Left truncates longer numbers to five characters, so "123456"
                        ' contributes "12345".
                        lStrPattern = lStrPattern & Left(Format(CInt(lStrNrPart), "00000"), 5)
                    Else
                        lStrPattern = lStrPattern & "_____"
                    End If
                End If
            Next

            Return lStrPattern
        End Get
    End Property

    Public Overrides Function ToText() As String
        Dim lStrText As String = ""

        If [Is] Then
            lStrText = "Schemat konta: " & NrKonta
        End If
        Return lStrText
    End Function

    Friend Property NrKontaValueFieldName() As String
        Get
            Return mvarNrKontaValueFieldName
        End Get
        Set(ByVal value As String)
            mvarNrKontaValueFieldName = value
        End Set
    End Property
End Class
