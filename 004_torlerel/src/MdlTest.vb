' Generates accounting documents in bulk. Each document is built in memory with its items and
' entries, then written with a single Save.
Option Explicit On

#Region " Module MdlTest "

Module MdlTest

    ''' <summary>
    ''' Saves 9999 test documents. Each has two items of ten entries: one debit of 90 and nine
    ''' credits of 10, so every item balances.
    ''' </summary>
    Public Sub TestDokKsiegowy()
        Dim lObjDok As CDokumentKsiegowy
        Dim lObjPoz As CPozycjaDokumentu
        Dim lObjZap As CZapisKsiegowy
        Dim lIntDok, lIntPoz, lIntZap As Integer

        For lIntDok = 1 To 9999
            lObjDok = New CDokumentKsiegowy

            lObjDok.DataWprowadzenia = ObjApp.DataSystemowa
            lObjDok.DataDokumentu = ObjApp.DataSystemowa
            lObjDok.DataZdarzenia = ObjApp.DataSystemowa
            lObjDok.TerminPlatnosci = ObjApp.DataSystemowa
            ' Every document goes to the register with id 1. Its number is built from that
            ' register's symbol, the document period's year and month, and the loop counter.
            lObjDok.RejestrDokumentow = New CRejestrDokumentow(1)
            lObjDok.NrDokumentu = lObjDok.RejestrDokumentow.Symbol & " " & lObjDok.Okres.Rok & "/" & lObjDok.Okres. _
                Miesiac & "/" & lIntDok
            lObjDok.Tresc = "Testowy dokument nr " & lObjDok.NrDokumentu

            For lIntPoz = 1 To 2
                lObjPoz = New CPozycjaDokumentu
                lObjPoz.Opis = "Testowa pozycja nr " & lIntPoz & " dokumentu " & lObjDok.NrDokumentu

                For lIntZap = 1 To 10
                    lObjZap = New CZapisKsiegowy

                    If lIntZap = 1 Then
                        ' The debit account's second argument follows the counter, so document 5
                        ' uses CKonto(23, 17). The credit entries use CKonto(28, 0) through
                        ' CKonto(36, 0).
                        lObjZap.Konto = New  _
                            CKonto(23, lIntDok + 12)
                        lObjZap.KwotaWn = 90
                        lObjZap.KwotaMa = 0
                    Else
                        lObjZap.Konto = New  _
                            CKonto(lIntZap + 26, 0)
                        lObjZap.KwotaWn = 0
                        lObjZap.KwotaMa = 10
                    End If

                    lObjPoz.Zapisy.Add(lObjZap)
                Next lIntZap

                lObjDok.Pozycje.Add(lObjPoz)
            Next lIntPoz

            Dim lObjRet As CRet
            lObjRet = lObjDok.Save()
            ' A failed save is shown in a message box, and the loop goes on to the next document.
            If Not lObjRet.BResult Then
                lObjRet.MessageBox("", MsgBoxStyle.Information)
            End If
        Next lIntDok
    End Sub

End Module

#End Region
