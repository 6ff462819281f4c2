''' <summary>
''' Holds one field of a text import record: its target name, its column name in the file, the
''' expected type and decimal format, and both the raw text from the file and the converted value.
''' Callers fill FileValue and then call SetValueFromFileValue. That method checks the text against
''' FieldType and DecimalFieldType, then either stores the typed result in Value or throws an
''' exception that names FileFieldName. PozIndex is kept for the caller and plays no part in the
''' conversion.
''' </summary>
Public Class CBaseTxtImportField
    Inherits CObject

    Private mvarName As String = ""
    Private mvarFileFieldName As String = ""
    Private mvarFieldType As CApp.eImportFieldType = CApp.eImportFieldType.eString
    Private mvarDecimalFieldType As CApp.eImportDecimalFieldType = CApp.eImportDecimalFieldType.Przecinek
    Private mvarValue As Object = Nothing
    Private mvarFileValue As String = ""
    Private mvarPozIndex As Integer = -1
    ''' <summary>
    ''' Leaves every field at its initializer: eString type, Przecinek decimal format, empty texts,
    ''' no value and PozIndex -1.
    ''' </summary>
    Friend Sub New()

    End Sub
    Friend Sub New(ByVal lIntPozIndex As Integer, ByVal lStrName As String, ByVal lStrFileFieldName As String, ByVal lFieldType As CApp.eImportFieldType, ByVal lDecimalFieldType As CApp.eImportDecimalFieldType)
        mvarPozIndex = lIntPozIndex
        mvarName = lStrName
        mvarFileFieldName = lStrFileFieldName
        mvarFieldType = lFieldType
        mvarDecimalFieldType = lDecimalFieldType
    End Sub
    ''' <summary>
    ''' Converts FileValue into Value according to FieldType. A failed check throws before Value is
    ''' assigned, so Value keeps what it held before. For a FieldType or DecimalFieldType that none
    ''' of the cases below matches, Value is also left unchanged.
    ''' </summary>
    Friend Sub SetValueFromFileValue()
        ' Only strings may be empty: an empty FileValue for any other type throws, while for
        ' eString it becomes an empty-string Value.
        If FieldType <> CApp.eImportFieldType.eString And FileValue = "" Then
            Throw New System.Exception("Brak wartości w polu '" & FileFieldName & "' !")
        End If

        Select Case FieldType
            Case CApp.eImportFieldType.eString
                Value = FileValue
            Case CApp.eImportFieldType.eDate
                If Not IsDate(FileValue) Then
                    Throw New System.Exception("Nieprawidłowa wartość pola '" & FileFieldName & "'! Oczekiwono wartości typu 'Data'.")
                End If
                Dim lDate As Date = CDate(FileValue)
                ' Only the calendar day is kept; any time of day in the text is dropped.
                Value = lDate.Date
            Case CApp.eImportFieldType.eInteger
                If Not IsNumeric(FileValue) Then
                    Throw New System.Exception("Nieprawidłowa wartość pola '" & FileFieldName & "'! Oczekiwono wartości typu 'Liczba całkowita'.")
                End If
                ' CInt rounds a fractional number and throws an OverflowException when the number
                ' lies outside the Integer range.
                Value = CInt(FileValue)
            Case CApp.eImportFieldType.eMoney
                Select Case DecimalFieldType
                    Case CApp.eImportDecimalFieldType.KwotaWGroszach
                        If Not IsNumeric(FileValue) Then
                            Throw New System.Exception("Nieprawidłowa wartość pola '" & FileFieldName & "'! Oczekiwono wartości typu 'Kwota w groszach'.")
                        End If
                        ' Amounts given in hundredths: the text 12345 becomes 123.45.
                        Value = CDec(FileValue) / 100
                    Case CApp.eImportDecimalFieldType.Przecinek
                        If Not IsNumeric(FileValue) Then
                            Throw New System.Exception("Nieprawidłowa wartość pola '" & FileFieldName & "'! Oczekiwono wartości typu 'Kwota z przecinkiem'.")
                        End If
                        Value = PVToDecimal(FileValue, 2)
                    Case CApp.eImportDecimalFieldType.Kropka
                        ' The check runs on the text with dots turned into commas, while
                        ' PVToDecimal receives FileValue unchanged.
                        If Not IsNumeric(FileValue.Replace(".", ",")) Then
                            Throw New System.Exception("Nieprawidłowa wartość pola '" & FileFieldName & "'! Oczekiwono wartości typu 'Kwota z kropką'.")
                        End If
                        Value = PVToDecimal(FileValue, 2)
                End Select
            ' Same three formats as eMoney, but the comma and dot texts go to PVToDecimal with 4
            ' instead of 2.
            Case CApp.eImportFieldType.eDecimal
                Select Case DecimalFieldType
                    Case CApp.eImportDecimalFieldType.KwotaWGroszach
                        If Not IsNumeric(FileValue) Then
                            Throw New System.Exception("Nieprawidłowa wartość pola '" & FileFieldName & "'! Oczekiwono wartości typu 'Liczba'.")
                        End If
                        ' Same hundredths scaling as for money: 250 becomes 2.5.
                        Value = CDec(FileValue) / 100
                    Case CApp.eImportDecimalFieldType.Przecinek
                        If Not IsNumeric(FileValue) Then
                            Throw New System.Exception("Nieprawidłowa wartość pola '" & FileFieldName & "'! Oczekiwono wartości typu 'Liczba z przecinkiem'.")
                        End If
                        Value = PVToDecimal(FileValue, 4)
                    Case CApp.eImportDecimalFieldType.Kropka
                        If Not IsNumeric(FileValue.Replace(".", ",")) Then
                            Throw New System.Exception("Nieprawidłowa wartość pola '" & FileFieldName & "'! Oczekiwono wartości typu 'Liczba z kropką'.")
                        End If
                        Value = PVToDecimal(FileValue, 4)
                End Select
        End Select

    End Sub
    Friend Property PozIndex As Integer
        Get
            PozIndex = mvarPozIndex
        End Get
        Set(ByVal Value As Integer)
            mvarPozIndex = Value
        End Set
    End Property
    Friend Property Name As String
        Get
            Name = mvarName
        End Get
        Set(ByVal Value As String)
            mvarName = Value
        End Set
    End Property
    Friend Property FileFieldName As String
        Get
            FileFieldName = mvarFileFieldName
        End Get
        Set(ByVal Value As String)
            mvarFileFieldName = Value
        End Set
    End Property
    Friend Property FieldType As CApp.eImportFieldType
        Get
            FieldType = mvarFieldType
        End Get
        Set(ByVal Value As CApp.eImportFieldType)
            mvarFieldType = Value
        End Set
    End Property
    Friend Property DecimalFieldType As CApp.eImportDecimalFieldType
        Get
            DecimalFieldType = mvarDecimalFieldType
        End Get
        Set(ByVal Value As CApp.eImportDecimalFieldType)
            mvarDecimalFieldType = Value
        End Set
    End Property
    Friend Property FileValue As String
        Get
            FileValue = mvarFileValue
        End Get
        Set(ByVal Value As String)
            mvarFileValue = Value
        End Set
    End Property
    Friend Property Value As Object
        Get
            Value = mvarValue
        End Get
        Set(ByVal Value As Object)
            mvarValue = Value
        End Set
    End Property
End Class
