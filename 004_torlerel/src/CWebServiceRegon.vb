' Looks up a company by NIP in the public REGON registry service over HTTPS and copies the found
' record's name and address into a plain data class. Each call opens a WCF client and logs in with
' the stored key to get a session id. It sends that id as an HTTP "sid" header on the search call
' inside an operation context scope, then logs out. Login failure, an empty reply, an error reply
' and exceptions all come back as a failed CRet. lRetDaneFirmy is replaced on every call and stays
' empty when nothing is read.
Imports System.ServiceModel
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates
Imports torlerel.RegonUslugaBIRPubl

Public Class CWebServiceRegon
    ''' <summary>
    ''' Fixed service endpoint, exposed read-only through WebAddress.
    ''' </summary>
    Private mvarStrWebAddress As String = "https://wyszukiwarkaregon.stat.gov.pl/wsBIR/UslugaBIRzewnPubl.svc"
    Private mvarLogin As String


    Public Sub New(ByVal lStrLogin As String)
        Me.mvarLogin = lStrLogin
    End Sub

    Public Class CWebServiceRegonDaneFirmy
        Public Nazwa As String = ""
        Public Miejscowosc As String = ""
        Public Ulica As String = ""
        Public NrDomu As String = ""
        Public NrLokalu As String = ""
        Public KodPocztowy As String = ""
        Public Poczta As String = ""
        Public Nip As String = ""
        Public Regon As String = ""
    End Class

    Public Function PobierzDaneFirmy(ByVal lStrNip As String, ByRef lRetDaneFirmy As CWebServiceRegonDaneFirmy) As CRet
        Dim lObjRet As New CRet
        Dim lStrResultOld As String
        Dim lObjWSHttpBinding As New WSHttpBinding

        ' HTTPS transport security with no client credentials: the service is authorised only by
        ' the session id header, not at the transport level.
        lObjWSHttpBinding.Security.Mode = SecurityMode.Transport
        lObjWSHttpBinding.Security.Transport.ClientCredentialType = HttpClientCredentialType.None
        lObjWSHttpBinding.MessageEncoding = WSMessageEncoding.Mtom

        Dim lObjWebServiceAddress As EndpointAddress = New EndpointAddress(Me.mvarStrWebAddress)

        Dim uslugaClient As UslugaBIRzewnPublClient = New UslugaBIRzewnPublClient(CType(lObjWSHttpBinding, System.ServiceModel.Channels.Binding), lObjWebServiceAddress)

        lRetDaneFirmy = New CWebServiceRegonDaneFirmy

        Try
            uslugaClient.Open()

            Dim SID As String = uslugaClient.Zaloguj(Me.mvarLogin)

            If Len(SID) = 20 Then      'Jeżeli logowanie się powiedzie otrzymujemy ciąg 20 znaków, który traktujemy jako SID 

                ' The scope makes OperationContext.Current refer to this client's channel, so the
                ' header property set below is attached to the outgoing DaneSzukajPodmioty
                ' request.
                Using (New OperationContextScope(uslugaClient.InnerChannel))

                    Dim requestMessage As New System.ServiceModel.Channels.HttpRequestMessageProperty()

                    requestMessage.Headers("sid") = SID
                    OperationContext.Current.OutgoingMessageProperties(System.ServiceModel.Channels.HttpRequestMessageProperty.Name) = requestMessage

                    '----- Pobieramy dane z bazy REGON za pomocą Sid

                    Dim lObjParams As ParametryWyszukiwania = New ParametryWyszukiwania
                    lObjParams.Nip = lStrNip
                    lStrResultOld = uslugaClient.DaneSzukajPodmioty(lObjParams)

                    If lStrResultOld <> "" Then
                        Dim lObjXmlDoc As New XmlDocument()
                        Dim lObjXmlReader As XmlNode
                        lObjXmlDoc.LoadXml(lStrResultOld)
                        ' The reply is classified by substring: error content is checked first,
                        ' then a Nazwa element. A reply with neither is returned as success with
                        ' all fields left empty.
                        If lStrResultOld.Contains("<ErrorCode>") Then
                            lObjXmlReader = lObjXmlDoc.DocumentElement.FirstChild
                            Dim ErrorCode As String = GetXmlStringValue(lObjXmlReader, "ErrorCode")
                            Dim ErrorMessagePl As String = GetXmlStringValue(lObjXmlReader, "ErrorMessagePl")
                            lObjRet = New CRet(False, "Kod błędu: " & GetXmlStringValue(lObjXmlReader, "ErrorCode") & ", Komunikat: " & GetXmlStringValue(lObjXmlReader, "ErrorMessagePl"))
                        ElseIf lStrResultOld.Contains("<Nazwa>") Then
                            ' Only the first child of the root is read, so when several entities
                            ' match the NIP, only the first one's data is returned.
                            lObjXmlReader = lObjXmlDoc.DocumentElement.FirstChild
                            lRetDaneFirmy.Nazwa = GetXmlStringValue(lObjXmlReader, "Nazwa")
                            lRetDaneFirmy.Miejscowosc = GetXmlStringValue(lObjXmlReader, "Miejscowosc")
                            lRetDaneFirmy.Ulica = GetXmlStringValue(lObjXmlReader, "Ulica")
                            lRetDaneFirmy.NrDomu = GetXmlStringValue(lObjXmlReader, "NrNieruchomosci")
                            lRetDaneFirmy.NrLokalu = GetXmlStringValue(lObjXmlReader, "NrLokalu")
                            lRetDaneFirmy.KodPocztowy = GetXmlStringValue(lObjXmlReader, "KodPocztowy")
                            lRetDaneFirmy.Poczta = GetXmlStringValue(lObjXmlReader, "MiejscowoscPoczty")
                            lRetDaneFirmy.Nip = GetXmlStringValue(lObjXmlReader, "Nip")
                            lRetDaneFirmy.Regon = GetXmlStringValue(lObjXmlReader, "Regon")
                            ' When the service gives no post town, the locality is used as the
                            ' post town.
                            If lRetDaneFirmy.Poczta = "" And lRetDaneFirmy.Miejscowosc <> "" Then
                                lRetDaneFirmy.Poczta = lRetDaneFirmy.Miejscowosc
                            End If
                        End If
                    Else
                        lObjRet = New CRet(False, "Metoda (DaneSzukajPodmioty) zwróciła pusty ciąg.")
                    End If
                    ' Logout happens inside the scope on every path that obtained a session id;
                    ' the reply is discarded.
                    lStrResultOld = CStr(uslugaClient.Wyloguj(SID))
                End Using

            Else
                lObjRet = New CRet(False, "Metoda (Zaloguj) zwróciła pusty ciąg. Prawdopodobnie identyfikator logowania jest nieprawidłowy.")
            End If
        Catch ex As Exception
            lObjRet = New CRet(False, ex.Message)
        Finally
            ' A faulted channel is aborted, because Close on a faulted WCF client throws;
            ' otherwise it is closed normally.
            If uslugaClient.State = CommunicationState.Faulted Then
                uslugaClient.Abort()
            Else
                uslugaClient.Close()
            End If
        End Try

        Return lObjRet
    End Function

    ReadOnly Property WebAddress() As String
        Get
            Return Me.mvarStrWebAddress
        End Get
    End Property

    ''' <summary>
    ''' Returns the InnerText of the first direct child whose name matches exactly, case-sensitive,
    ''' or an empty string when there is none.
    ''' </summary>
    Private Function GetXmlStringValue(ByVal lObjParentNode As XmlNode, ByVal lStrName As String) As String
        Dim Obj As XmlNode
        GetXmlStringValue = ""
        For Each Obj In lObjParentNode.ChildNodes
            If Obj.Name = lStrName Then
                Return Obj.InnerText
            End If
        Next
    End Function

End Class
