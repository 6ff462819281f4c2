''' <summary>
''' Computes and checks the two-digit control number of a 26-character bank account number, and
''' formats such numbers for display. The control function appends a fixed six-character suffix to
''' the 24-character body. It then weights all 30 digits and takes 98 minus the sum mod 97.
''' ChkNrRachunku compares that result with the number's first two characters.
''' </summary>
Public Class CToolsBank

  ''' <summary>
  ''' Holds one weight per character of the 30-character string, applied from left to right.
  ''' </summary>
  Private Shared lTbWaga As Integer() = {57, 93, 19, 31, 71, 75, 56, 25, 51, 73, 17, 89, 38, 62, 45, 53, 15, 50, 5, 49, 34, 81, 76, 27, 90, 9, 30, 3, 10, 1}

  Public Shared Function GetLiczbaCtrlRachBank(ByVal lStrNrRachunkuBezCyfryKontrolnej As String) As String
    Dim lRet As String = ""
    Dim lAccountNo As String = ""
    Dim lCtrlNo As Integer = 0
    Dim i As Int16 = 0

    Try
      ' dopełnienie: kod kraju + dwa zera
      lAccountNo = lStrNrRachunkuBezCyfryKontrolnej & "252100"
      ' Any failure makes the function return an empty string. This covers a wrong length and a
      ' non-digit character rejected by CInt.
      If Len(lAccountNo) <> 30 Then Throw New Exception("Błędna długość rachunku! (<> 24)")

      For i = lTbWaga.GetLowerBound(0) To lTbWaga.GetUpperBound(0)
        lCtrlNo = lCtrlNo + lTbWaga(i) * CInt(Mid$(lAccountNo, i + 1, 1))
      Next i
      ' The result falls between 1 and 98, and Format pads it to two digits. For example, a sum
      ' mod 97 of 93 gives 5, which becomes "05".
      lCtrlNo = 98 - (lCtrlNo Mod 97)

      lRet = Format(lCtrlNo, "00")

    Catch ex As Exception
      lRet = ""

    End Try

    Return lRet

  End Function

  Public Shared Function ChkNrRachunku(ByVal lStrNrRachunkuBankowego26 As String) As Boolean
    If Len(lStrNrRachunkuBankowego26) <> 26 Then Return False
    ' The last 24 characters form the body, and the first two characters must equal the control
    ' number computed from that body.
    If Left(lStrNrRachunkuBankowego26, 2) <> GetLiczbaCtrlRachBank(Right(lStrNrRachunkuBankowego26, 24)) Then Return False
    Return True
  End Function

  ''' <summary>
  ''' Groups the number as 2 characters followed by six blocks of 4. Blank input returns an empty
  ''' string. Shorter input gives short or empty groups, because Mid accepts a start position past
  ''' the end.
  ''' </summary>
  Public Shared Function FormatNrRachunku(ByVal lStrNumerRachunkuBankowego26 As String) As String
    Dim lRet As String = ""
    If Trim(lStrNumerRachunkuBankowego26) = "" Then Return ""
    lRet += Mid(lStrNumerRachunkuBankowego26, 1, 2)
    lRet += " " & Mid(lStrNumerRachunkuBankowego26, 3, 4)
    lRet += " " & Mid(lStrNumerRachunkuBankowego26, 7, 4)
    lRet += " " & Mid(lStrNumerRachunkuBankowego26, 11, 4)
    lRet += " " & Mid(lStrNumerRachunkuBankowego26, 15, 4)
    lRet += " " & Mid(lStrNumerRachunkuBankowego26, 19, 4)
    lRet += " " & Mid(lStrNumerRachunkuBankowego26, 23, 4)
    Return lRet
  End Function

End Class
