' Sends GET and POST requests through one shared HttpClient and wraps each outcome in
' CHttpClientRet, which holds either the response body or an error message. Every request first
' resets the client's default headers, then adds a fixed user agent and the caller's headers, so
' those headers travel with that request. PVChkUpdate builds an update-check request from the
' computer name, the terminal-session flag, the application version and the license owner's name.
' Each of these values is passed through CSimpleCr.EncryptString, and the request is sent via
' GetAsync. Only HttpRequestException is turned into an error result; other exceptions reach the
' caller.
Imports System.Collections.Specialized
Imports System.Net.Http
Imports System.Net.Http.Headers

Public Class CHttpClient

    ''' <summary>
    ''' Shared by all instances, so the default headers left by one call are what the next request
    ''' from any instance starts from.
    ''' </summary>
    Private Shared ReadOnly lObjHttpClient As New HttpClient

    Public Class CHttpClientRet

        Public Enum EStatus
            Brak = 0
            Ok = 200
            Blad = 900
        End Enum

        Public Status As EStatus = EStatus.Brak
        Public ErrMessage As String = ""
        Public StringValue As String = ""

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Ok puts lStr into StringValue and Blad puts it into ErrMessage; any other status, such
        ''' as Brak, leaves both empty.
        ''' </summary>
        Public Sub New(lStatus As EStatus, lStr As String)
            Me.New()
            Me.Status = lStatus
            Select Case lStatus
                Case EStatus.Ok
                    Me.StringValue = lStr
                Case EStatus.Blad
                    Me.ErrMessage = lStr
            End Select
        End Sub

    End Class

    Private Sub CreateStandardHeaders()
        ' Clearing first stops headers from an earlier call from piling up, because
        ' DefaultRequestHeaders persist on the shared client.
        CHttpClient.lObjHttpClient.DefaultRequestHeaders.Clear()
        lObjHttpClient.DefaultRequestHeaders.UserAgent.Add(New ProductInfoHeaderValue(New ProductHeaderValue("Mozilla", "112.1")))
    End Sub

    Public Async Function PVChkUpdate(ByVal lObjLicenseOwner As CLicenseOwner) As Threading.Tasks.Task(Of CHttpClientRet)
        Dim lStrUrl As String = "https://www.update-server.example/update/chkupdate.aspx"
        Dim lCollHeaders As New NameValueCollection
        Dim lObjScr As New CSimpleCr
        Dim Lh As String = lObjScr.EncryptString(My.Computer.Name) 'nazwa kompa
        Dim Lt As String = lObjScr.EncryptString(IIf(SystemInformation.TerminalServerSession = True, "1", "0"))   'ts
        Dim Lw As String = lObjScr.EncryptString(Application.ProductVersion)        'wersja
        Dim lLc As String = lObjScr.EncryptString(lObjLicenseOwner.Nazwa)   'Licencja - nazwa

        lCollHeaders.Add("H", Lh)  'Nazwa komputera
        lCollHeaders.Add("T", Lt) 'TS
        lCollHeaders.Add("W", Lw) 'Wersja
        lCollHeaders.Add("L", lLc) 'Licencja

        ' The encrypted computer name is sent twice, as header H and as query parameter H.
        lStrUrl = lStrUrl & "?H=" & Lh

        Dim lObjHttpClient As CHttpClientRet = Await Me.GetAsync(lStrUrl, lCollHeaders)
        Return lObjHttpClient
    End Function

    Public Async Function GetAsync(ByVal lStrUrl As String, ByVal lCollHeaders As NameValueCollection) As Threading.Tasks.Task(Of CHttpClientRet)

        ' Must run before the loop below, because it wipes whatever the previous call added.
        Me.CreateStandardHeaders() 'Dodaj standardowe najprostrze nagłówki.

        For Each lStrKey As String In lCollHeaders.AllKeys
            CHttpClient.lObjHttpClient.DefaultRequestHeaders.Add(lStrKey, lCollHeaders(lStrKey))
        Next

        Try
            Using lObjHttpResponseMessage As HttpResponseMessage = Await CHttpClient.lObjHttpClient.GetAsync(lStrUrl)
                ' A non-success status raises HttpRequestException here, so the caller gets Blad
                ' with the exception message instead of the body.
                lObjHttpResponseMessage.EnsureSuccessStatusCode()
                Dim lStr As String = Await lObjHttpResponseMessage.Content.ReadAsStringAsync()
                Return New CHttpClientRet(CHttpClientRet.EStatus.Ok, lStr)
            End Using
        Catch lObjHttpEx As HttpRequestException
            Return New CHttpClientRet(CHttpClientRet.EStatus.Blad, lObjHttpEx.Message)
        End Try

    End Function

    Public Async Function PostAsync(ByVal lStrUrl As String, ByVal lCollHeaders As NameValueCollection) As Threading.Tasks.Task(Of CHttpClientRet)

        Me.CreateStandardHeaders() 'Dodaj standardowe najprostrze nagłówki.

        ' Unlike GetAsync, a Nothing collection here is allowed and sends only the standard
        ' headers.
        If (IsNothing(lCollHeaders) = False) Then
            For Each lStrKey As String In lCollHeaders.AllKeys
                CHttpClient.lObjHttpClient.DefaultRequestHeaders.Add(lStrKey, lCollHeaders(lStrKey))
            Next
        End If

        ' The POST body is empty; all the data goes in the headers and the URL.
        Dim lObjHttpContent As New StringContent("")

        Try
            Using lObjHttpResponseMessage As HttpResponseMessage = Await CHttpClient.lObjHttpClient.PostAsync(lStrUrl, lObjHttpContent)
                lObjHttpResponseMessage.EnsureSuccessStatusCode()
                Dim lStr As String = Await lObjHttpResponseMessage.Content.ReadAsStringAsync()
                Return New CHttpClientRet(CHttpClientRet.EStatus.Ok, lStr)
            End Using
        Catch lObjHttpEx As HttpRequestException
            Return New CHttpClientRet(CHttpClientRet.EStatus.Blad, lObjHttpEx.Message)
        End Try

    End Function

End Class
