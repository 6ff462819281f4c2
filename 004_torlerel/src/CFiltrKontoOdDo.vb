''' <summary>
''' Restricts rows to a range of account numbers by comparing prefixes of a caller-named column with
''' the number values of two accounts. It also describes the range as text.
''' </summary>
Public Class CFiltrKontoOdDo
    Inherits CBaseFiltr

    ''' <summary>
    ''' These default instances are replaced by the constructor's arguments.
    ''' </summary>
    Private mvarKontoOd As New CKonto
    Private mvarKontoDo As New CKonto
    Private mvarNrKontaValueFieldName As String = ""

    ''' <summary>
    ''' The constructor does not set Is, so whether the filter contributes depends on the base class
    ''' default or on a caller setting Is.
    ''' </summary>
    Sub New(lObjKontoOd As CKonto, lObjKontoDo As CKonto, lStrNrKontaValueFieldName As String)
        MyBase.New()
        mvarKontoOd = lObjKontoOd
        mvarKontoDo = lObjKontoDo
        mvarNrKontaValueFieldName = lStrNrKontaValueFieldName
    End Sub

    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)
        If Me.Is Then
            ' Each bound is cut to its own length. For example, from "200" and to "29" give
            ' LEFT(column,3) >= "200" and LEFT(column,2) <= "29", so a value starting "2995" still
            ' passes the upper bound.
            lObjSqlCommand.WhereItems.Add("LEFT(" & mvarNrKontaValueFieldName & "," & Len(mvarKontoOd.NrKontaValue) & ") >= @NrKontaOdValue")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaOdValue", mvarKontoOd.NrKontaValue))
            lObjSqlCommand.WhereItems.Add("LEFT(" & mvarNrKontaValueFieldName & "," & Len(mvarKontoDo.NrKontaValue) & ") <= @NrKontaDoValue")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@NrKontaDoValue", mvarKontoDo.NrKontaValue))
        End If
    End Sub

    Friend Property KontoOd() As CKonto
        Get
            KontoOd = mvarKontoOd
        End Get
        Set(Value As CKonto)
            mvarKontoOd = Value
        End Set
    End Property
    Friend Property KontoDo() As CKonto
        Get
            KontoDo = mvarKontoDo
        End Get
        Set(Value As CKonto)
            mvarKontoDo = Value
        End Set
    End Property

    Public Overrides Function ToText() As String

        Dim lStrT = ""

        If Me.Is Then
            lStrT = "Od konta: " & mvarKontoOd.NrKonta & " Do konta:  " & mvarKontoDo.NrKonta
        End If

        Return lStrT
    End Function

    Friend Property NrKontaValueFieldName() As String
        Get
            NrKontaValueFieldName = mvarNrKontaValueFieldName
        End Get
        Set(Value As String)
            mvarNrKontaValueFieldName = Value
        End Set
    End Property

End Class
