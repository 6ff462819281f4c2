' Looks up X.509 certificates in the Windows certificate stores and keeps only those whose
' validity period covers the current time. Both functions open the store read-only and close it in
' a Finally block, so the store is released even when a search throws.
Option Explicit On

Imports System.Security.Cryptography.X509Certificates

Public Class CCertTools

    Public Shared Function GetCertificateFromStore(ByVal certName As String) As X509Certificate2

        ' Passing only a location opens that location's personal (My) store.
        Dim store As New X509Store(StoreLocation.CurrentUser)
        Try
            store.Open(OpenFlags.ReadOnly)

            Dim certCol As X509Certificate2Collection = store.Certificates

            Dim currentCerts = certCol.Find(X509FindType.FindByTimeValid, DateTime.Now, False)
            ' Exact match on the full subject distinguished name; if several time-valid
            ' certificates match, the first one is returned.
            Dim signingCert As X509Certificate2Collection = currentCerts.Find(X509FindType.FindBySubjectDistinguishedName, certName, False)

            If signingCert.Count = 0 Then Return Nothing

            Return signingCert(0)
        Finally
            store.Close()
        End Try

    End Function

    Public Shared Function GetCertificatesFromStore(ByVal lStoreLocation As StoreLocation, Optional ByVal lCertName As String = "") As X509Certificate2Collection

        Dim store As New X509Store(lStoreLocation)
        Try
            store.Open(OpenFlags.ReadOnly)

            Dim certCol As X509Certificate2Collection = store.Certificates

            Dim currentCerts = certCol.Find(X509FindType.FindByTimeValid, DateTime.Now, False)
            Dim lCoreCol As X509Certificate2Collection
            If lCertName = "" Then
                lCoreCol = currentCerts
            Else
                lCoreCol = currentCerts.Find(X509FindType.FindBySubjectName, lCertName, False)
            End If

            ' Callers get Nothing, not an empty collection, when no certificate is valid now or
            ' none matches the name.
            If lCoreCol.Count = 0 Then Return Nothing

            Return lCoreCol
        Finally
            store.Close()
        End Try

    End Function

End Class
