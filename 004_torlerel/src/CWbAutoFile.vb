''' <summary>
''' Holds a file name and a bank file format, which defaults to Brak.
''' </summary>
Public Class CWbAutoFile

    Friend FileName As String = ""
    Friend FileType As CRachunekBankowy.eFormatPlikuWb = CRachunekBankowy.eFormatPlikuWb.Brak

End Class
