Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Wraps one RSA key pair loaded from an XML key file and uses it for Base64 encryption,
''' decryption, signing and verification; every public method swallows errors and returns an empty
''' string or False instead of throwing.
''' </summary>
Friend Class CCrManager
    Private mvarXMLParameters As String = "" 'xml ze zrodla
    Private mvarRSA As New Security.Cryptography.RSACryptoServiceProvider
    ''' <summary>
    ''' Set by PrepareRsaParameters and True only when FromXmlString accepted the XML. If loading
    ''' failed, mvarRSA keeps its own generated key, so its results will not match the key in the
    ''' file.
    ''' </summary>
    Private mvarKeysStatus As Boolean = False
    Friend Sub New(ByVal lStrKeysFileName As String)
        mvarXMLParameters = LoadRsaParameters(lStrKeysFileName)
        PrepareRsaParameters(mvarXMLParameters)
    End Sub
    Friend Function RSACryptToBase64(ByVal lStrText As String) As String
        Dim Encrypt As Byte()
        Dim lBtBuf As Byte() 'buforek
        Dim lStrRet As String = ""

        Try
            ' Encrypt with False uses PKCS#1 v1.5 padding, which limits input to the key size in
            ' bytes minus 11. With a 1024-bit key that is 117 bytes, so at most about 58 UTF-16
            ' characters; longer text throws and "" is returned.
            lBtBuf = Encoding.Unicode.GetBytes(lStrText)   'jak cos jest w unicode to jego prawdziwy rozmiar to kolejne bajty razy dwa

            Encrypt = mvarRSA.Encrypt(lBtBuf, False) 'szyfrowanie

            lStrRet = Convert.ToBase64String(Encrypt)
        Catch ex As Exception

        End Try

        Return lStrRet
    End Function
    Friend Function RSADeCryptFromBase64(ByVal lStrBase64Text As String) As String
        Dim DeCrypt As Byte()
        Dim lBtBuf As Byte() 'buforek
        Dim lStrRet As String = ""

        Try
            lBtBuf = Convert.FromBase64String(lStrBase64Text)

            ' Decrypt needs the private part of the key in the XML file; with only a public key,
            ' or with bad Base64 input, the result is "".
            DeCrypt = mvarRSA.Decrypt(lBtBuf, False) 'odkodowanie

            lStrRet = Encoding.Unicode.GetString(DeCrypt)
        Catch ex As Exception

        End Try

        Return lStrRet
    End Function
    Private Function PrepareRsaParameters(ByVal lStrRsaParameters As String) As Boolean
        Try
            mvarRSA.FromXmlString(lStrRsaParameters) 'pobranie parametrow RSA z xml

            mvarKeysStatus = True 'poprawne
        Catch ex As Exception
            mvarKeysStatus = False 'bledne
        End Try

        Return mvarKeysStatus
    End Function
    Private Function LoadRsaParameters(ByVal lStrKeysFileName As String) As String
        Dim lStrRet As String = ""

        Try
            Dim lObjStreamRead As System.IO.FileStream
            lObjStreamRead = System.IO.File.OpenRead(lStrKeysFileName)
            ' The buffer is sized to the whole file and decoded as ASCII, so any non-ASCII byte
            ' becomes "?". An empty or missing file gives "", which then fails in FromXmlString.
            Dim lBufOut As Byte() = New Byte(lObjStreamRead.Length - 1) {} 'bufor na dane
            Dim lIntReadBytes As Integer = lObjStreamRead.Read(lBufOut, 0, lObjStreamRead.Length)
            lStrRet = Text.Encoding.ASCII.GetString(lBufOut)
        Catch ex As Exception

        End Try
        Return lStrRet
    End Function
    Friend Function SignatureGet(ByVal lStrText As String) As String
        Dim mySHA1 As New System.Security.Cryptography.SHA1CryptoServiceProvider()
        Dim Hash As Byte()
        Dim lBtBuf As Byte() 'buforek
        Dim lStrRet As String = ""

        Try
            Dim lstrNameComparing As String = ""
            lstrNameComparing = "Przykładowy Program SM/WMJan Przykładowy Usługi Różne Sp.; BIURO PRZYKŁADOWE ADMINISTRACJIul. Testowa 1/200-000 Miasto00001000001400001"

            Dim lstrNameComparing2 As String = ""
            lstrNameComparing2 = "Przykładowy Program SM/WMJan Przykładowy Usługi Różne Sp.; BIURO PRZYKŁADOWE ADMINISTRACJIul. Testowa 1/200-000 Miasto00001000001400001"
            Dim AAAAAA As Byte() = Encoding.Unicode.GetBytes(Mid(lstrNameComparing, 69, 1))


            Dim yyyy As Byte() = Encoding.Unicode.GetBytes(Mid(lstrNameComparing2, 69, 1))
            Dim BBBBBB As Byte() = Encoding.Unicode.GetBytes(Mid(lStrText, 69, 1))

            lBtBuf = Encoding.Unicode.GetBytes(lStrText)   'jak cos jest w unicode to jego prawdziwy rozmiar to kolejne bajty razy dwa
            ' Signs the UTF-16 bytes of the text with a SHA1 digest, which needs the private key.
            ' SignatureVerify encodes the text the same way, so the two calls match.
            Hash = mvarRSA.SignData(lBtBuf, mySHA1)
            lStrRet = Convert.ToBase64String(Hash)
        Catch ex As Exception
            lStrRet = ""
        End Try

        Return lStrRet
    End Function
    Friend Function SignatureVerify(ByVal lStrText As String, ByVal lStrBase64Signature As String) As Boolean
        Dim mySHA1 As New System.Security.Cryptography.SHA1CryptoServiceProvider()
        Dim Hash As Byte()
        Dim lBtBuf As Byte() 'buforek
        Dim lBooRet As Boolean = False

        Try
            lBtBuf = Encoding.Unicode.GetBytes(lStrText)   'jak cos jest w unicode to jego prawdziwy rozmiar to kolejne bajty razy dwa

            Hash = Convert.FromBase64String(lStrBase64Signature) 'pobieram hash z b64

            ' Any exception, such as malformed Base64, leaves the result False, the same as a
            ' failed check.
            lBooRet = mvarRSA.VerifyData(lBtBuf, mySHA1, Hash)
        Catch ex As Exception

        End Try
        Return lBooRet
    End Function
End Class
