Imports System.Text.RegularExpressions

''' <summary>
''' Deutsche Bank Polska statement in the MT940 layout. :25: names the account. Each :61: is a
''' booking: value date YYMMDD, optional entry date MMDD, the mark C or D (RC, RD for reversals),
''' an optional funds code and the amount with a decimal comma. The :86: after it, continued on the
''' following lines, describes the booking: a 3-digit transaction code, then subfields, each led by
''' a separator character and a 2-digit number (20-25 and 60-63 the title, 27-29 and 32-33 the
''' counterparty, 31 or 38 its account). The counterparty's account is the identifier.
''' </summary>
Public Class CImportWbFileDeutscheBank
    Inherits CImportWbFile

    Public Sub New(ByVal lObjImportWb As CImportWb)
        MyBase.New(lObjImportWb)
    End Sub

    Protected Overrides Function CreateZapisy(ByVal lFileRows() As String) As CRet
        Dim lObjResult As New CRet
        Dim lStrRow As String = ""
        Dim lStrTag As String = ""
        Dim lStr86 As String = ""
        Dim lStrNrRachunkuGlownego As String = ""
        Dim lObjWbFileRow As CImportWbFileRow = Nothing
        Dim lObjMatch As Match
        Dim lIntRow As Integer

        Try
            mvarFileRows = New Collection

            ' The pass after the last row closes the last booking.
            For lIntRow = lFileRows.GetLowerBound(0) To lFileRows.GetUpperBound(0) + 1
                If lIntRow > lFileRows.GetUpperBound(0) Then lStrRow = "-" Else lStrRow = lFileRows(lIntRow).TrimEnd()

                lObjMatch = Regex.Match(lStrRow, "^:(\w+):(.*)$")
                If lObjMatch.Success OrElse lStrRow.StartsWith("-") Then
                    ' A new field, or "-" ending the statement, closes the booking before it,
                    ' unless it is that booking's description.
                    If Not IsNothing(lObjWbFileRow) AndAlso lObjMatch.Groups(1).Value <> "86" Then
                        Me.AddFileRow(lObjWbFileRow, lStr86, lIntRow)
                        lObjWbFileRow = Nothing
                    End If

                    lStrTag = lObjMatch.Groups(1).Value
                    Select Case lStrTag
                        Case "25"
                            lStrNrRachunkuGlownego = Right(Regex.Replace(lObjMatch.Groups(2).Value, "[^0-9]", ""), 26)
                        Case "61"
                            Dim lObjMatch61 As Match = Regex.Match(lObjMatch.Groups(2).Value, "^(\d{6})(\d{4})?(R?[CD])[A-Z]?(\d+,\d*)")
                            If Not lObjMatch61.Success Then Throw New Exception("Wiersz " & lIntRow + 1 & ". Błędny opis operacji w polu :61:!")

                            lObjWbFileRow = New CImportWbFileRow
                            lObjWbFileRow.DataDokumentu = CDate("20" & Mid(lObjMatch61.Groups(1).Value, 1, 2) & "-" & Mid(lObjMatch61.Groups(1).Value, 3, 2) & "-" & Mid(lObjMatch61.Groups(1).Value, 5, 2))
                            ' C credits the account, D debits it; R reverses the opposite entry.
                            If lObjMatch61.Groups(3).Value = "C" OrElse lObjMatch61.Groups(3).Value = "RD" Then
                                lObjWbFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wplata
                            Else
                                lObjWbFileRow.TypOperacji = CImportWbFileRow.eTypOperacji.Wyplata
                            End If
                            lObjWbFileRow.Kwota = PVToDecimal(lObjMatch61.Groups(4).Value, 2)
                            lObjWbFileRow.NrRachunkuGlownego = lStrNrRachunkuGlownego
                            ' The statement takes the date of its last booking.
                            mvarData = lObjWbFileRow.DataDokumentu
                            lStr86 = ""
                        Case "86"
                            lStr86 = lObjMatch.Groups(2).Value
                    End Select

                ElseIf lStrTag = "86" Then
                    ' The description goes on over the following lines.
                    lStr86 = lStr86 & lStrRow
                End If
            Next

            If mvarData = Date.MinValue Then Throw New Exception("Brak operacji w wyciągu!")

        Catch ex As Exception
            lObjResult = New CRet(False, ex.Message)
        End Try

        Return lObjResult
    End Function

    ''' <summary>
    ''' Takes counterparty, account and title from the :86: text and adds the booking, or lists it
    ''' when it is not valid.
    ''' </summary>
    Private Sub AddFileRow(ByVal lObjWbFileRow As CImportWbFileRow, ByVal lStr86 As String, ByVal lIntRow As Integer)
        Dim lStrTytul As String = ""
        Dim lStrNazwa As String = ""
        Dim lStrRachunek As String = ""
        Dim lStrPole As String

        ' A structured description has its subfield separator right after the 3-digit code.
        If Len(lStr86) > 4 AndAlso Not Char.IsLetterOrDigit(lStr86(3)) AndAlso lStr86(3) <> " "c Then
            For Each lStrPole In Split(Mid(lStr86, 5), lStr86(3))
                Select Case Left(lStrPole, 2)
                    Case "20" To "25", "60" To "63"
                        lStrTytul = lStrTytul & Mid(lStrPole, 3)
                    Case "27" To "29", "32", "33"
                        ' Name and address come as lines, the title as one text cut into pieces.
                        lStrNazwa = lStrNazwa & " " & Mid(lStrPole, 3)
                    Case "31", "38"
                        If Regex.Replace(Mid(lStrPole, 3), "[^0-9]", "") <> "" Then lStrRachunek = Right(Regex.Replace(Mid(lStrPole, 3), "[^0-9]", ""), 26)
                End Select
            Next
        Else
            lStrTytul = lStr86
        End If

        lObjWbFileRow.NrRachunkuWplacajacego = lStrRachunek
        lObjWbFileRow.Identyfikator = lStrRachunek
        lObjWbFileRow.Wplacajacy = Trim(lStrNazwa)
        lObjWbFileRow.Opis = Left(Trim(lStrNazwa) & "; " & Trim(lStrTytul), 150)

        If IsValidFileRow(lObjWbFileRow).BResult Then
            mvarFileRows.Add(lObjWbFileRow)
        Else
            InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Wiersz=" & lIntRow & "; Kwota=" & lObjWbFileRow.Kwota & "; Nr rach. głównego=" & lObjWbFileRow.NrRachunkuGlownego & "; Opis=" & lObjWbFileRow.Opis))
        End If
    End Sub

    Protected Overrides Function IsValidFileRow(ByVal lObjFileRow As CImportWbFileRow) As CRet
        Dim lBResult As Boolean = True

        ' MT940 amounts carry no sign; the mark went into TypOperacji.
        If lObjFileRow.Kwota <= 0 Then lBResult = False

        Return New CRet(lBResult)
    End Function

End Class
