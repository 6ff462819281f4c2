''' <summary>
''' Builds a 26-character bank account number from a base number and a four-digit contractor number,
''' with two check digits in front. LiczbaKontrolna joins the trimmed base number, the contractor
''' number and the fixed suffix 252100 into 30 digits. It multiplies each digit by the weight at the
''' same position in lTbWaga and returns 98 minus the sum mod 97 as two digits. NrRachunku puts that
''' result in front; GetLiczbaKontrolna does the same calculation for any 24-digit string passed in.
''' </summary>
Public Class CBaseRachunekWirtualny
    Private mvarBazowyNrKonta As String = ""
    Private mvarNrKontrahenta As String = ""
    Private lTbWaga() As Integer = {57, 93, 19, 31, 71, 75, 56, 25, 51, 73, 17, 89, 38, 62, 45, 53, 15, 50, 5, 49, 34, 81, 76, 27, 90, 9, 30, 3, 10, 1}
    Friend Sub New(ByVal lStrBazowyNrKonta As String, ByVal lIntNrKontrahenta As Short)
        MyBase.New()
        mvarBazowyNrKonta = lStrBazowyNrKonta
        ' Keeps only the last four digits: 7 becomes 0007, and 12345 becomes 2345.
        mvarNrKontrahenta = Right(Format(lIntNrKontrahenta, "0000"), 4)
    End Sub
    Friend Sub New()

    End Sub
    ''' <summary>
    ''' Empty unless the whole number is 26 characters; a failed check-digit calculation also ends
    ''' up here as empty.
    ''' </summary>
    Friend ReadOnly Property NrRachunku() As String
        Get
            Dim lStrRet As String = ""
            lStrRet = LiczbaKontrolna() & BazowyNrKonta & NrKontrahenta
            If Len(lStrRet) = 26 Then
                Return lStrRet
            End If
            Return ""
        End Get
    End Property
    Friend Property BazowyNrKonta() As String
        Get
            Return mvarBazowyNrKonta
        End Get
        Set(ByVal Value As String)
            mvarBazowyNrKonta = Value
        End Set
    End Property
    Friend ReadOnly Property NrKontrahenta() As String
        Get
            Return mvarNrKontrahenta
        End Get
    End Property

    Friend Function LiczbaKontrolna() As String
        Dim lStrRet As String = ""
        Dim lStrNr As String = ""
        Dim lIntSum As Integer = 0
        Dim lInd As Short

        Try
            lStrNr = Trim(BazowyNrKonta) & Trim(NrKontrahenta) & "252100"
            ' The trimmed base number must be 20 characters (4 for the contractor, 6 for the
            ' suffix). A non-digit makes CInt throw, and every failure returns an empty string.
            If Len(lStrNr) <> 30 Then Throw New Exception("")
            For lInd = lTbWaga.GetLowerBound(0) To lTbWaga.GetUpperBound(0)
                lIntSum = lIntSum + lTbWaga(lInd) * CInt(Mid(lStrNr, lInd + 1, 1))
            Next
            ' The result ranges from 02 to 98: remainder 0 gives 98, and remainder 96 gives 02.
            lIntSum = 98 - (lIntSum Mod 97)
            lStrRet = Format(lIntSum, "00")
        Catch lObjException As Exception
            lStrRet = ""
        End Try

        Return lStrRet
    End Function

    Friend Function GetLiczbaKontrolna(ByVal lStrNrRachunkuBezCyfryKontrolnej As String) As String
        Dim lStrRet As String = ""
        Dim lStrNr As String = ""
        Dim lIntSum As Integer = 0
        Dim lInd As Short

        Try
            lStrNr = lStrNrRachunkuBezCyfryKontrolnej & "252100"
            If Len(lStrNr) <> 30 Then Throw New Exception("Błędna długość rachunku! (<> 24)")
            For lInd = lTbWaga.GetLowerBound(0) To lTbWaga.GetUpperBound(0)
                lIntSum = lIntSum + lTbWaga(lInd) * CInt(Mid(lStrNr, lInd + 1, 1))
            Next
            lIntSum = 98 - (lIntSum Mod 97)
            lStrRet = Format(lIntSum, "00")
        Catch lObjException As Exception
            lStrRet = ""
        End Try

        Return lStrRet
    End Function


End Class
