' Shared helpers: parsing user text into numbers, building start and end bounds for days and
' months, preparing text and dates for report formulas, and small string and control utilities.
' The functions keep no state and do not depend on each other. The parsers fail in different ways:
' PVToInt16 and PVToInt32 return 0, PVIsDecimal returns False, and PVToDecimal lets a failed CDec
' throw.
Option Explicit On

Imports System.Text

#Region " Modul mdlPvFunctions "

Module mdlPvFunctions

    Public Function PVTableContainsValue(ByRef lTable() As Integer, ByVal lValue As Integer) As Boolean
        ' Linear scan; the array is passed ByRef but never changed.
        For Each li As Integer In lTable
            If li = lValue Then
                Return True
            End If
        Next
        Return False
    End Function


    ''' <summary>
    ''' Depth-first search that checks the node itself before its children, in order, and returns
    ''' the first match. With no match the return value is never set, so Nothing comes back.
    ''' </summary>
    Public Function FindTreeNode(ByVal lNode As TreeNode, ByVal lTag As CTag) As TreeNode
        Dim lObjNode As TreeNode
        Try
            If FindTreeNodeChkTag(lNode, lTag) Then
                Return lNode
            Else
                For Each lObjNode In lNode.Nodes
                    FindTreeNode = FindTreeNode(lObjNode, lTag)
                    If Not IsNothing(FindTreeNode) Then
                        Exit Function
                    End If
                Next lObjNode
            End If
        Catch ex As Exception

        End Try
    End Function

    Private Function FindTreeNodeChkTag(ByVal lNode As TreeNode, ByVal lTag As CTag) As Boolean
        Try
            If Not IsNothing(lNode.Tag) Then
                ' Only nodes whose Tag has the runtime type name CTag are compared, and both Id
                ' and Key must match.
                If TypeName(lNode.Tag) = "CTag" Then
                    If CType(lNode.Tag, CTag).Id = lTag.Id And CType(lNode.Tag, CTag).Key = lTag.Key Then
                        Return True
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function

    Friend Function PVReplicateString(ByVal lStrString As String, ByVal lCount As Short) As String
        Dim lInt16I As Short
        Dim lStrRet As String

        lStrRet = ""
        ' A count of zero or less skips the loop; "ab" with a count of 3 gives "ababab".
        For lInt16I = 1 To lCount Step 1
            lStrRet &= lStrString
        Next
        Return lStrRet
    End Function

    Friend Function PVToStrArray(ByVal lStrValues As String, Optional ByVal lDelimiter As String = ";") As String()
        ' Trailing delimiters give empty elements, so "a;b;" yields three items with the last one
        ' empty.
        Return Split(lStrValues, lDelimiter)
    End Function

    Public Function PVToByteArray(ByVal lStrString As String) As Byte()
        Dim lUtf As New  _
           UTF8Encoding()
        Return lUtf.GetBytes(lStrString)
    End Function

    Public Function PVIsDecimal(ByVal lStrText As String) As Boolean
        Dim lBlnIsNUM As Boolean
        Dim lDecValue As Decimal
        '################################################################################################
        lBlnIsNUM = True
        Try
            ' Only spaces are removed. Unlike PVToDecimal, a dot is not turned into a comma, so
            ' the result depends on the current culture's decimal separator.
            lStrText = lStrText.Replace(" ", "")
            lDecValue = CDec(lStrText)
        Catch ex As Exception
            lBlnIsNUM = False
        End Try
        Return CBool(lBlnIsNUM)
    End Function

    Public Function PVToDecimal(ByVal lStrText As String, Optional ByVal lRoundDecimals As Integer = 2) As Decimal
        lStrText = lStrText.Replace(" ", "")
        ' Dots become commas, so "1 234.567" turns into "1234,567" before CDec, which reads it as
        ' 1234.567 under a culture with a comma decimal separator.
        lStrText = lStrText.Replace(".", ",")
        PVToDecimal = CDec(lStrText)
        If lRoundDecimals > -1 Then
            Try
                ' Rounds by formatting and parsing back. With 2 decimals the pattern is "0.00", so
                ' 1234.567 becomes "1234.57"; 0 gives the pattern "0", and -1 skips rounding.
                PVToDecimal = CDec((PVToDecimal.ToString("0" & IIf(lRoundDecimals > 0, ".".PadRight(lRoundDecimals + 1, "0"), ""))))
            Catch ex As Exception
                MsgBox("Błąd: PVToDecimal ")
            End Try
        End If
    End Function

    Public Function PVToInt16(ByVal lStrText As String) As Int16
        PVToInt16 = 0
        Try
            lStrText = lStrText.Replace(" ", "")
            ' Any failure, including a value outside the Int16 range such as 40000, leaves the
            ' result at 0.
            PVToInt16 = CShort(lStrText)
        Catch ex As Exception
        End Try
    End Function

    Public Function PVToInt32(ByVal lStrText As String) As Int32
        PVToInt32 = 0
        Try
            lStrText = lStrText.Replace(" ", "")
            PVToInt32 = CInt(lStrText)
        Catch ex As Exception
        End Try
    End Function

    Public Function PVDelNonPrnChars(ByVal lStrText As String) As String
        Dim lCharText() As Char
        Dim lCharC As Char
        '##################################################################
        PVDelNonPrnChars = ""
        lCharText = lStrText.ToCharArray
        For Each lCharC In lCharText
            ' Drops every control character, including tab, carriage return and line feed.
            If Not Char.IsControl(lCharC) Then
                PVDelNonPrnChars &= lCharC.ToString
            End If
        Next
    End Function

    ''' <summary>
    ''' Prepares text for a double-quoted formula literal. Control characters and double quotes are
    ''' cut out of the literal and added back as Chr calls, so a tab becomes " + Chr(9) + ".
    ''' </summary>
    Public Function PVCrpText(ByVal lStrText As String) As String
        Dim lCharText() As Char
        Dim lCharC As Char
        '##################################################################
        PVCrpText = ""
        lCharText = lStrText.ToCharArray
        For Each lCharC In lCharText
            If Char.IsControl(lCharC) Then
                Try
                    PVCrpText &= """ + Chr(" & CStr(AscW(lCharC)) & ") + """
                Catch ex As Exception
                End Try
            Else
                If CStr(lCharC) = """" Then
                    Try
                        PVCrpText &= """ + Chr(" & CStr(AscW(lCharC)) & ") + """
                    Catch ex As Exception
                    End Try
                Else
                    PVCrpText &= lCharC.ToString
                End If
            End If
        Next
    End Function

    Public Function PVMinDate(ByVal lDateTime As DateTime) As DateTime
        Return lDateTime.Date
    End Function

    Public Function PVMaxDate(ByVal lDateTime As DateTime) As DateTime
        Dim lDateTimeTmp As DateTime

        '#########################################
        lDateTimeTmp = lDateTime.Date
        lDateTimeTmp = lDateTimeTmp.AddDays(1)
        ' The start of the next day minus one second maps any time on a day to 23:59:59 of that
        ' day.
        Return lDateTimeTmp.AddSeconds(-1)
    End Function

    Public Function PVFirstDateOfMonth(ByVal lDateTime As DateTime) As DateTime
        Return New DateTime(lDateTime.Year, lDateTime.Month, 1, 0, 0, 0)
    End Function

    Public Function PVLastDateOfMonth(ByVal lDateTime As DateTime) As DateTime
        Dim lDateTimeFirstDateOfMonth As DateTime

        '######################################################################
        lDateTimeFirstDateOfMonth = New DateTime(lDateTime.Year, lDateTime.Month, 1, 0, 0, 0)
        ' The first of the next month minus one day gives the last day of the month, the 29th for
        ' February in a leap year; the time is then set to 23:59:59.
        lDateTimeFirstDateOfMonth = lDateTimeFirstDateOfMonth.AddMonths(1)
        lDateTimeFirstDateOfMonth = lDateTimeFirstDateOfMonth.AddDays(-1)
        Return New DateTime(lDateTimeFirstDateOfMonth.Year, lDateTimeFirstDateOfMonth.Month, lDateTimeFirstDateOfMonth.Day, 23, 59, 59)
    End Function

    Public Function PVCrpDateMinAsFormula(ByVal lDate As Date) As String
        ' Emits DateTime(year,month,day,0,0,0) as formula text for the start of the day; the Max
        ' variant ends the day at 23:59:59.
        Return "DateTime(" & Year(lDate) & "," & Month(lDate) & "," & DateAndTime.Day(lDate) & ",0,0,0)"
    End Function

    Public Function PVCrpDateMaxAsFormula(ByVal lDate As Date) As String
        Return "DateTime(" & Year(lDate) & "," & Month(lDate) & "," & DateAndTime.Day(lDate) & ",23,59,59)"
    End Function

    ' ###############################################################################################################

    Friend Function PVSlownie(ByVal lKwota As Decimal) As String
        Dim lObjKwota As New CToolsKwota
        PVSlownie = lObjKwota.GetSlownie(lKwota)
    End Function

    Friend Function GetIdFromCbo(ByVal lObjCbo As ComboBox) As Integer
        Dim lIntId As Integer
        lIntId = 0
        If Not IsNothing(lObjCbo.SelectedItem) Then
            ' Returns 0 when nothing is selected; a selected item must be a CListItem or the cast
            ' throws.
            lIntId = CType(lObjCbo.SelectedItem, CListItem).Id
        End If
        Return lIntId
    End Function

    Friend Function PVIsSimpleString(ByVal lStrTekst As String) As Boolean
        Dim lStrChar, lStrCharTmp As String
        Dim lIntI As Integer
        Dim lBlnRet As Boolean

        '########################################################################'
        lStrChar = ""
        lBlnRet = True

        ' Returns False at the first character that is outside A–Z and 0–9 after upper-casing. An
        ' empty string has no characters and gives True.
        For lIntI = 1 To Len(lStrTekst)
            lStrChar = Mid(lStrTekst, lIntI, 1)
            lStrCharTmp = UCase(lStrChar)

            If Not (lStrCharTmp >= "A" And lStrCharTmp <= "Z") Then
                If Not (lStrCharTmp >= "0" And lStrCharTmp <= "9") Then
                    lBlnRet = False
                    Exit For
                End If
            End If
        Next lIntI

        Return lBlnRet
    End Function

    'Zmiana tekstu na postaæ wyrazow zaczynaj¹cych siê Du¿¹ litera
    Friend Function PVToNormalCase(ByVal lStr As String) As String
        '##################################################################
        Dim lIntI As Integer
        Dim lStrTmp As String
        Dim lStrRet As String
        Dim lStrTablica() As String

        lStrRet = ""
        lStrTmp = Trim(lStr)

        ' Splitting on single spaces keeps empty parts, so inner double spaces survive; "aLA ma
        ' KOTA" becomes "Ala Ma Kota".
        lStrTablica = lStrTmp.Split(" ")
        For lIntI = lStrTablica.GetLowerBound(0) To lStrTablica.GetUpperBound(0)
            lStrTmp = lStrTablica(lIntI)
            lStrTmp = lStrTmp.ToLower()
            lStrTmp = UCase(Left(lStrTmp, 1)) & Mid(lStrTmp, 2)
            lStrRet &= " " & lStrTmp
        Next

        Return Trim(lStrRet)
    End Function

    Friend Function PVGetFileNameFromPatch(ByVal lStrPatch As String) As String
        Dim lStr, lInt As String

        lStr = ""
        lInt = ""
        ' Finds the last backslash by searching the reversed path. For "C:\dane\plik.txt" it is at
        ' position 9, and the last 8 characters give "plik.txt". A path with no backslash returns
        ' an empty string.
        lInt = InStr(StrReverse(lStrPatch), "\")
        If lInt > 0 Then
            lStr = Right(lStrPatch, lInt - 1)
        End If
        Return lStr
    End Function

    '#############################################################################################
    Friend Function PVInicjaly(ByVal lStrTekst As String) As String
        Dim lStrText As String
        Dim lStrTablica() As String
        Dim lIntI As Integer

        lStrText = ""
        lIntI = 0

        If Trim(lStrTekst) <> "" Then
            ' Splits on spaces. Runs of spaces give empty words, which add nothing, so "ala ma
            ' kota" gives "amk".
            lStrTablica = Split(Trim(lStrTekst))
            For lIntI = lStrTablica.GetLowerBound(0) To lStrTablica.GetUpperBound(0)
                lStrText &= Left(lStrTablica(lIntI), 1)
            Next lIntI
        End If

        Return lStrText
    End Function

End Module

#End Region
