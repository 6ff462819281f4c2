' Shared helper routines for CApp: Base64 of UTF-8 text, QR code images and bank-transfer QR text,
' file-name checks, reading embedded resources, month and year date bounds, Polish NIP and
' account-number checksums, and splitting and joining string lists. QrCodePayString produces a
' pipe-separated payload, and QrCodeBitmap turns any text into BMP bytes, so the two can be
' chained. ValidateIDWew builds on ValidateNip, and SredniaIloscDniNaMiesiac builds on
' MinDateOfMonth and MaxDateOfMonth. Several helpers catch every exception and return an empty
' string, False or Nothing instead of throwing, so callers must test the result rather than rely
' on exceptions.
Imports System.IO
Imports System.Text
Imports Net.Codecrete.QrCodeGenerator
Partial Public Class CApp

    ''' <summary>
    ''' The numeric values are never passed to the library; QrCodeBitmap maps each member to the
    ''' library's Ecc level by name.
    ''' </summary>
    Enum EQrCodeErrorCorrection
        L = 7
        M = 15
        Q = 25
        H = 30
    End Enum

    Public Shared Function ToBase64StringUTF8(ByVal lValue As String) As String
        Dim lBytes() As Byte = Encoding.UTF8.GetBytes(lValue)
        Return Convert.ToBase64String(lBytes)
    End Function

    ''' <summary>
    ''' Any invalid Base64 input, including Nothing, ends in the catch and yields an empty string,
    ''' so an empty result cannot tell bad input apart from encoded empty text.
    ''' </summary>
    Public Shared Function FromBase64StringUTF8(ByVal lBase64String As String) As String
        Try
            Dim lBytes() As Byte = Convert.FromBase64String(lBase64String)
            Return Encoding.UTF8.GetString(lBytes)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Funkcja tworzy plik obrazu kodu QR
    ''' </summary>
    ''' <param name="lText"></param>
    ''' <param name="lScale"></param>
    ''' <returns></returns>
    Public Shared Function QrCodeBitmap(ByVal lText As String, Optional ByVal lBorder As Integer = 0, Optional ByVal lScale As Integer = 3, Optional lQrCodeErrorCorrection As EQrCodeErrorCorrection = EQrCodeErrorCorrection.L) As Byte()
        Dim lImageBytes() As Byte = Nothing
        Dim lQrCodeErrorCorrectionLevel As QrCode.Ecc
        Select Case lQrCodeErrorCorrection
            Case EQrCodeErrorCorrection.L
                lQrCodeErrorCorrectionLevel = QrCode.Ecc.Low
            Case EQrCodeErrorCorrection.M
                lQrCodeErrorCorrectionLevel = QrCode.Ecc.Medium
            Case EQrCodeErrorCorrection.Q
                lQrCodeErrorCorrectionLevel = QrCode.Ecc.Quartile
            Case EQrCodeErrorCorrection.H
                lQrCodeErrorCorrectionLevel = QrCode.Ecc.High
            ' Any value other than the four members, for example an integer cast to the enum,
            ' falls back to Low.
            Case Else
                lQrCodeErrorCorrectionLevel = QrCode.Ecc.Low
        End Select
        ' Encoding failures, such as text that does not fit in a QR code at the chosen level,
        ' return Nothing instead of raising.
        Try
            Dim qr As QrCode = QrCode.EncodeText(lText, lQrCodeErrorCorrectionLevel)
            ' lBorder is the quiet-zone width in modules and lScale the pixels per module, so the
            ' default 3 draws each module as a 3×3 pixel square.
            lImageBytes = qr.ToBmpBitmap(lBorder, lScale)
        Catch ex As Exception
            Return lImageBytes
        End Try
        QrCodeBitmap = lImageBytes
    End Function


    ''' <summary>
    ''' Builds a pipe-separated string in this order: NIP, country code, account number, amount,
    ''' recipient name, title, then three empty fields. The amount is the absolute value times 100
    ''' in six digits, so -123.45 gives '012345'. The name loses double quotes and is cut to 20
    ''' characters; a blank title becomes 'Opłaty', and titles are cut to 32. Any exception, such as
    ''' a Nothing name reaching Replace, returns an empty string.
    ''' </summary>
    Public Shared Function QrCodePayString(ByVal lNip As String, ByVal lNrRachunkuOdbiorcy As String, ByVal lKwota As Decimal, ByVal lNazwaOdbiorcy As String, ByVal lTytulPlatnosci As String, Optional ByVal lKodKraju As String = "PL") As String
        Try
            Dim lIDPrzelewu As String = ""
            lIDPrzelewu &= lNip
            lIDPrzelewu &= "|" & lKodKraju
            lIDPrzelewu &= "|" & lNrRachunkuOdbiorcy
            lIDPrzelewu &= "|" & Format(Math.Abs(lKwota) * 100, "000000")
            lIDPrzelewu &= "|" & Left(lNazwaOdbiorcy.Replace("""", ""), 20)
            If Not Trim(lTytulPlatnosci) = "" Then
                lIDPrzelewu &= "|" & Left(lTytulPlatnosci, 32)
            Else
                lIDPrzelewu &= "|" & Left("Opłaty", 32)
            End If
            lIDPrzelewu &= "|||"
            Return lIDPrzelewu
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Empty or blank names are rejected. Path.GetInvalidFileNameChars is checked, so directory
    ''' separators such as \ are rejected as well.
    ''' </summary>
    Public Shared Function ValidFileName(ByVal lFileName As String) As Boolean
        Dim lCharArr() As Char
        Dim lChar As Char
        ' Starts as True and turns False on the first invalid character found; InStr is 1-based,
        ' so any result above 0 means the character is present.
        ValidFileName = True
        If Trim(lFileName) = "" Then
            ValidFileName = False
            Exit Function
        End If
        lCharArr = Path.GetInvalidFileNameChars
        For Each lChar In lCharArr
            If InStr(lFileName, lChar) > 0 Then
                ValidFileName = False
                Exit For
            End If
        Next lChar
    End Function


    ''' <summary>
    ''' Saves the event immediately and returns the CRet from Save, so a failure to store it reaches
    ''' the caller.
    ''' </summary>
    Public Function AddGlobalEvent(ByVal lType As CGlobalEvent.eType, ByVal lPriority As CGlobalEvent.ePriority, ByVal lStrDescription As String) As CRet
        Dim lObjGlobalEvent As New CGlobalEvent(lType, lPriority, lStrDescription)
        AddGlobalEvent = lObjGlobalEvent.Save
    End Function

    Public Function WebServiceRegonLogin() As String
        Dim lSimpleCr As New CSimpleCr
        Const lStrCrEnc As String = "<ENCRYPTED_REGON_LOGIN>"
        Return lSimpleCr.DecryptString(lStrCrEnc)
    End Function

    ''' <summary>
    ''' Looks in the resource set named '&lt;assembly name&gt;.Icons'. An unknown name gives
    ''' Nothing, and ToBitmap on it throws; a resource that is not an Icon fails the cast. The catch
    ''' turns both cases into Nothing.
    ''' </summary>
    Public Shared Function GetResIcon(ByVal lStrResourceName As String) As System.Drawing.Image

        Dim oObject As Object = Nothing
        Try
            Dim lAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            Dim lStrAssemblyName As String = lAssembly.GetName().Name
            Dim lResourceManager As New Resources.ResourceManager(lStrAssemblyName & ".Icons", lAssembly)
            oObject = lResourceManager.GetObject(lStrResourceName)
            GetResIcon = CType(oObject, Icon).ToBitmap()
        Catch ex As Exception

            GetResIcon = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Same lookup with a caller-chosen resource file. GetString returns Nothing for an unknown
    ''' name, while a missing resource file throws and becomes an empty string.
    ''' </summary>
    Public Function GetResourceString(ByVal lResFileName As String, ByVal lResourceName As String) As String
        Try
            Dim lAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            Dim lStrAssemblyName As String = lAssembly.GetName().Name
            Dim lResourceManager As New Resources.ResourceManager(lStrAssemblyName & "." & lResFileName, lAssembly)
            GetResourceString = lResourceManager.GetString(lResourceName)
        Catch ex As Exception
            GetResourceString = ""
        End Try
    End Function


    ''' <summary> Metoda zwraca zasób jako niesformatowany strumień znaków
    ''' </summary>
    ''' <param name="lStrResourceFileName">Pełna nazwa pliku zasobu</param>
    ''' <returns></returns>
    Shared Function GetResourceFileStream(ByVal lStrResourceFileName As String) As Stream
        ' The manifest name is the assembly name, a dot and the file name, so
        ' 'Templates.mail.html' is looked up as '<assembly>.Templates.mail.html'. The result is
        ' Nothing when no such resource is embedded, and the caller owns the returned stream and
        ' must dispose it.
        Dim lAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim lStrAssemblyName As String = My.Application.Info.AssemblyName
        Dim lResStream As Stream = lAssembly.GetManifestResourceStream(lStrAssemblyName & "." & lStrResourceFileName)
        Return lResStream
    End Function

    ''' <summary>
    ''' Funkcja zwraca plik z zasobów aplikacji
    ''' </summary>
    ''' <param name="lStrResourceFileName">Pełna nazwa pliku zasobu</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Shared Function GetResourceFileAsString(ByVal lStrResourceFileName As String, ByVal lEncoding As System.Text.Encoding) As String
        Dim lAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim lStrAssemblyName As String = My.Application.Info.AssemblyName
        ' Reads the whole resource in one Read call into a buffer sized from Length, then decodes
        ' it with the given encoding. There is no Try here, so a missing resource raises an
        ' exception from the Nothing stream instead of returning an empty string.
        Using lResStream As Stream = lAssembly.GetManifestResourceStream(lStrAssemblyName & "." & lStrResourceFileName)
            Dim lByteArr(CType(lResStream.Length - 1, Integer)) As Byte
            Dim lInt As Integer = lResStream.Read(lByteArr, 0, CType(lResStream.Length, Integer))
            Return lEncoding.GetString(lByteArr)
        End Using
    End Function
    Shared Function GetResourceFileAsString(ByVal lStrResourceFileName As String) As String
        Return GetResourceFileAsString(lStrResourceFileName, Encoding.UTF8)
    End Function

    ''' <summary>
    ''' Divides the days from the first day of lMiesiacOd's month to the end of lMiesiacDo's month
    ''' by the number of calendar months covered; January to March 2023 gives 90 days over 3 months
    ''' = 30. The day parts of the inputs do not affect either count.
    ''' </summary>
    Shared Function SredniaIloscDniNaMiesiac(ByVal lMiesiacOd As Date, ByVal lMiesiacDo As Date) As Integer
        Dim lIloscDni As Integer = 0
        Dim lIloscMiesiecy As Integer = 0
        ' MaxDateOfMonth ends at 23:59:59, so DateDiff counts whole days one short, and the +1
        ' adds the last day back: 1 Jan 00:00 to 31 Mar 23:59:59 is 89 whole days, plus 1 gives
        ' 90.
        lIloscDni = DateDiff(DateInterval.Day, MinDateOfMonth(lMiesiacOd), MaxDateOfMonth(lMiesiacDo)) + 1
        lIloscMiesiecy = DateDiff(DateInterval.Month, lMiesiacOd, lMiesiacDo) + 1
        ' The division is floating-point, and the result is converted to Integer on return;
        ' January to February 2023 gives 59 / 2 = 29.5 before conversion.
        SredniaIloscDniNaMiesiac = lIloscDni / lIloscMiesiecy
    End Function

    ''' <summary>
    ''' Both functions compare and return date parts only, so any time of day is dropped from the
    ''' result.
    ''' </summary>
    Shared Function PVDataMniejsza(ByVal lData1 As Date, ByVal lData2 As Date) As Date
        If lData1.Date < lData2.Date Then
            Return lData1.Date
        Else
            Return lData2.Date
        End If
    End Function

    Shared Function PVDataWieksza(ByVal lData1 As Date, ByVal lData2 As Date) As Date
        If lData1.Date > lData2.Date Then
            Return lData1.Date
        Else
            Return lData2.Date
        End If
    End Function

    Public Shared Function MinDateOfMonth(ByVal lData As Date) As Date
        Dim lRet As New Date(lData.Year, lData.Month, 1)
        Return lRet
    End Function

    ''' <summary>
    ''' Returns the last second of the month, not midnight: 15 Feb 2024 gives 29 Feb 2024 23:59:59,
    ''' reached by stepping to the next month's first day and back one second.
    ''' </summary>
    Public Shared Function MaxDateOfMonth(ByVal lData As Date) As Date
        Dim lRet As New Date(lData.Year, lData.Month, 1)
        lRet = lRet.AddMonths(1)
        lRet = lRet.AddSeconds(-1)
        Return lRet
    End Function

    Public Shared Function MinDateOfYear(ByVal lData As Date) As Date
        Dim lRet As New Date(lData.Year, 1, 1)
        Return lRet
    End Function

    ''' <summary>
    ''' Returns 31 December at midnight, without the 23:59:59 time that MaxDateOfMonth uses.
    ''' </summary>
    Public Shared Function MaxDateOfYear(ByVal lData As Date) As Date
        Dim lRet As New Date(lData.Year, 12, 31)
        Return lRet
    End Function

    ''' <summary>
    ''' Splits the trimmed text on single spaces and returns the last piece, so 'ul. Długa 5' gives
    ''' '5'; empty text yields an empty string.
    ''' </summary>
    Public Shared Function OstatnieSlowo(ByVal lTekst As String) As String
        Dim lSlowa() As String = Split(Trim(lTekst), " ")
        If Not UBound(lSlowa) < 0 Then
            Return lSlowa(UBound(lSlowa))
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Requires length 10, no spaces and IsNumeric. It then multiplies the first nine digits by the
    ''' weights and compares the sum mod 11 with the tenth digit as text. For '1234563218' the sum
    ''' is 118 and 118 mod 11 = 8, which matches, so it passes. A remainder of 10 can never equal
    ''' one digit, so such numbers fail. Signs or separators that IsNumeric accepts make CInt throw,
    ''' and the catch returns False.
    ''' </summary>
    Public Shared Function ValidateNip(ByVal lNip As String) As Boolean
        If Not lNip.Length = 10 Then
            Return False
        ElseIf lNip.Contains(" ") Then
            Return False
        ElseIf Not IsNumeric(lNip) Then
            Return False
        Else
            Dim lWagi() As Integer = {6, 5, 7, 2, 3, 4, 5, 6, 7}
            Dim lSuma As Integer = 0
            Try
                For lIdx As Integer = 0 To 8
                    lSuma += CInt(lNip.Substring(lIdx, 1)) * lWagi(lIdx)
                Next
                Return CStr(lSuma Mod 11) = lNip.Substring(9, 1)
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Expects 16 characters: a valid NIP, a hyphen at position 11 and five numeric characters, as
    ''' in '1234563218-00001'.
    ''' </summary>
    Public Shared Function ValidateIDWew(ByVal lIdWew As String) As Boolean
        If Not Len(lIdWew) = 16 Then
            Return False
        ElseIf Mid(lIdWew, 11, 1) <> "-" Then
            Return False
        ElseIf Not IsNumeric(Right(lIdWew, 5)) Then
            Return False
        ElseIf Not ValidateNip(Left(lIdWew, 10)) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Accepts only 26 characters. It appends the fixed six-digit suffix to characters 3 to 26 and
    ''' forms a weighted sum over those 30 digits. It then checks that 98 minus (sum Mod 97) equals
    ''' the first two characters written as two digits; Mod binds before the subtraction. A
    ''' non-digit anywhere makes CInt throw and the result False.
    ''' </summary>
    Public Shared Function ValidateRachunekBankowyIBAN(ByVal lNrRachunkuBankowego As String) As Boolean
        If Not lNrRachunkuBankowego.Length = 26 Then
            Return False
        Else
            Dim lNr As String = ""
            Dim lSuma As Integer = 0
            Dim lIdx As Short = 0
            Dim lWagi() As Integer = {57, 93, 19, 31, 71, 75, 56, 25, 51, 73, 17, 89, 38, 62, 45, 53, 15, 50, 5, 49, 34, 81, 76, 27, 90, 9, 30, 3, 10, 1}
            Try
                lNr = Mid(lNrRachunkuBankowego, 3) & "252100"
                For lIdx = LBound(lWagi) To UBound(lWagi)
                    lSuma += lWagi(lIdx) * CInt(Mid(lNr, lIdx + 1, 1))
                Next
                lSuma = 98 - lSuma Mod 97
                Return Left(lNrRachunkuBankowego, 2) = Format(lSuma, "00")
            Catch ex As Exception
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' An empty string gives an empty list, while any other text keeps every split piece, so a
    ''' trailing delimiter adds a final empty entry: 'a' &amp; vbCrLf &amp; 'b' &amp; vbCrLf gives
    ''' 'a', 'b' and ''.
    ''' </summary>
    Public Shared Function ListOfString(ByVal lText As String, Optional ByVal lDelimiter As String = vbCrLf) As List(Of String)
        Dim lList As New List(Of String)
        Dim lTextArr() As String
        If lText = "" Then
            Return lList
        Else
            lTextArr = Split(lText, lDelimiter)
            For Each lStr As String In lTextArr
                lList.Add(lStr)
            Next
            Return lList
        End If
    End Function

    ''' <summary>
    ''' Joins the items with the delimiter between them, so {'a','b'} gives 'a' &amp; vbCrLf &amp;
    ''' 'b'; an empty list gives an empty string.
    ''' </summary>
    Public Shared Function ListOfStringToText(ByVal lLIst As List(Of String), Optional ByVal lDelimiter As String = vbCrLf) As String
        Dim lText As String
        If lLIst.Count = 0 Then
            Return ""
        Else
            lText = ""
            For Each lStr In lLIst
                If lText = "" Then
                    lText &= lStr
                Else
                    lText &= lDelimiter & lStr
                End If
            Next
            Return lText
        End If
    End Function

End Class
