' Holds one bank statement import's settings: file format, path, period, document register and CSV
' format.
Imports System.Data.SqlClient


Public Class CImportWb
    Public FormatPliku As CRachunekBankowy.eFormatPlikuWb = CRachunekBankowy.eFormatPlikuWb.Brak
    Public File As String = ""
    Public Okres As New COkres
    Public Rejestr As New CRejestrDokumentow
    Public FormatWbCsv As CFormatWbCsv
End Class
