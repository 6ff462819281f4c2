' Produces cryptographically random bytes, or a random string of Base64 characters, of a given
' length. Lengths of zero or less are rejected with an exception.
Imports System.Security.Cryptography

Public Class CRandom

    Public Shared Function GetRandomBytes(ByVal lLenght As Integer) As Byte()
        If (lLenght <= 0) Then
            Throw New Exception("Parametr lLength musi być większy od 0!")
        End If
        Dim lObjRandomProvider As RandomNumberGenerator = RandomNumberGenerator.Create
        Dim lData(lLenght - 1) As Byte
        lObjRandomProvider.GetBytes(lData)
        lObjRandomProvider.Dispose()
        GetRandomBytes = lData
    End Function

    Public Shared Function GetRandomString(ByVal lLenght As Integer) As String
        Dim lStr As String = ""
        If (lLenght <= 0) Then
            Throw New Exception("Parametr lLength musi być większy od 0!")
        End If
        Dim lObjRandomProvider As RandomNumberGenerator = RandomNumberGenerator.Create
        Dim lData(lLenght - 1) As Byte
        lObjRandomProvider.GetBytes(lData)
        lStr = Convert.ToBase64String(lData)
        lObjRandomProvider.Dispose()
        ' Base64 of n bytes has at least n characters before any padding, so this cut never
        ' includes '='. For example, 5 bytes give 8 characters, and the first 5 are kept.
        Return Left(lStr, lLenght)
    End Function

End Class
