''' <summary>
''' Holds one text line and its own copy of the field definitions, and fills each field's value from
''' the line. SetFileRow checks that fields exist and the line is not blank. FillValuesFromRow then
''' splits the line by the separator mode given at construction and gives each field the piece at
''' its PozIndex.
''' </summary>
Public Class CBaseTxtImportRow
    Inherits CObject

    Private mvarFileRow As String = ""
    Private mvarFields As New CBaseTxtImportFields
    Private mvarSeparator As CBaseTxtImportFile.eSeparatorPol = CBaseTxtImportFile.eSeparatorPol.Srednik

    Friend Sub New(lSeparator As CBaseTxtImportFile.eSeparatorPol)
        mvarSeparator = lSeparator
    End Sub

    Friend Sub New(lObjFields As CBaseTxtImportFields, lSeparator As CBaseTxtImportFile.eSeparatorPol)
        Me.New(lSeparator)
        SetFields(lObjFields)
    End Sub

    ''' <summary>
    ''' Each field is rebuilt from its five definition attributes, so filling this row leaves the
    ''' template collection and rows built from it untouched.
    ''' </summary>
    Private Sub SetFields(lObjFields As CBaseTxtImportFields)
        Dim lObjNewField As CBaseTxtImportField
        mvarFields = New CBaseTxtImportFields
        For Each lObjField As CBaseTxtImportField In lObjFields
            lObjNewField = New CBaseTxtImportField(lObjField.PozIndex, lObjField.Name, lObjField.FileFieldName, lObjField.FieldType, lObjField.DecimalFieldType)
            mvarFields.Add(lObjNewField)
        Next

    End Sub

    ''' <summary>
    ''' A line of only spaces counts as blank. If there are no fields and the line is also blank,
    ''' the blank-line message is returned because it is assigned last.
    ''' </summary>
    Friend Function SetFileRow(lStrFileRow As String) As CRet
        '***************************************
        Dim lRet As New CRet()
        '***************************************

        If (Me.Fields.Count > 0) And (Len(Trim(lStrFileRow)) > 0) Then
            mvarFileRow = lStrFileRow
            lRet = FillValuesFromRow()
        Else
            If Me.Fields.Count = 0 Then lRet = New CRet(False, "Brak definicji pól.")
            If Len(Trim(lStrFileRow)) = 0 Then lRet = New CRet(False, "Pusty wiersz.")
        End If

        Return lRet
    End Function

    Private Function FillValuesFromRow() As CRet
        '*****************************
        Dim lRet As New CRet
        Dim lArrValues() As String = Nothing
        '*****************************
        Dim lObjField As CBaseTxtImportField = Nothing


        Select Case mvarSeparator
            Case CBaseTxtImportFile.eSeparatorPol.Przecinek
                lArrValues = Split(mvarFileRow, ",")
            Case CBaseTxtImportFile.eSeparatorPol.Srednik
                lArrValues = Split(mvarFileRow, ";")
            Case CBaseTxtImportFile.eSeparatorPol.Tabulator
                lArrValues = Split(mvarFileRow, vbTab)
            Case CBaseTxtImportFile.eSeparatorPol.TabulatorOrSrednik
                ' A tab anywhere decides the mode for the whole line: "1<tab>2;3" splits into "1"
                ' and "2;3", while "1;2;3" splits into three values.
                If InStr(mvarFileRow, vbTab) > 0 Then
                    lArrValues = Split(mvarFileRow, vbTab)
                Else
                    lArrValues = Split(mvarFileRow, ";")
                End If
        End Select

        Try
            ' Needs at least as many values as fields: with 13 fields the upper bound must be 12
            ' or more, and extra values are ignored. A PozIndex beyond the values, or a failure in
            ' SetValueFromFileValue, lands in the same Catch, and fields filled before the failure
            ' keep their new values.
            If (Me.Fields.Count = 0) Or (Me.Fields.Count - 1 > lArrValues.GetUpperBound(0)) Then Throw New Exception("Lista nazw pól jest dłuższa niż lista wartości.")
            For Each lObjField In Me.Fields
                lObjField.FileValue = lArrValues(lObjField.PozIndex)
                lObjField.SetValueFromFileValue()
            Next

        Catch ex As Exception
            lRet = New CRet(False, "Błąd pobierania wiersza danych." & vbCrLf & ex.Message)
        End Try

        Return lRet
    End Function

    Friend ReadOnly Property FileRow As String
        Get
            Return mvarFileRow
        End Get
    End Property

    ''' <summary>
    ''' The setter stores the given collection as it is, without the copy the constructor makes.
    ''' </summary>
    Friend Property Fields As CBaseTxtImportFields
        Get
            Return mvarFields
        End Get
        Set(value As CBaseTxtImportFields)
            mvarFields = value
        End Set
    End Property

End Class
