Imports System.ServiceModel
Imports System.Runtime.Serialization

' Client of the public REGON search service (BIR 1.1, UslugaBIRzewnPubl): the service contract as
' its WSDL declares it, with the operations CWebServiceRegon calls.
Namespace RegonUslugaBIRPubl

    ''' <summary>
    ''' ConfigurationName is the key by which an endpoint in application configuration finds this
    ''' contract, and Namespace sets the XML namespace of its SOAP messages.
    ''' </summary>
    <ServiceContract([Namespace]:="http://CIS/BIR/PUBL/2014/07", ConfigurationName:="RegonUslugaBIRPubl.IUslugaBIRzewnPubl")>
    Public Interface IUslugaBIRzewnPubl

        ''' <summary>
        ''' Each Action and ReplyAction string must match the service exactly, since WCF uses them
        ''' to route the request and to match its reply.
        ''' </summary>
        <OperationContract(Action:="http://CIS/BIR/PUBL/2014/07/IUslugaBIRzewnPubl/Zaloguj", ReplyAction:="http://CIS/BIR/PUBL/2014/07/IUslugaBIRzewnPubl/ZalogujResponse")>
        Function Zaloguj(ByVal pKluczUzytkownika As String) As String

        ''' <summary>
        ''' The search result arrives as one plain string rather than a typed object, so the caller
        ''' has to parse it.
        ''' </summary>
        <OperationContract(Action:="http://CIS/BIR/PUBL/2014/07/IUslugaBIRzewnPubl/DaneSzukajPodmioty", ReplyAction:="http://CIS/BIR/PUBL/2014/07/IUslugaBIRzewnPubl/DaneSzukajPodmiotyResponse")>
        Function DaneSzukajPodmioty(ByVal pParametryWyszukiwania As ParametryWyszukiwania) As String

        <OperationContract(Action:="http://CIS/BIR/PUBL/2014/07/IUslugaBIRzewnPubl/Wyloguj", ReplyAction:="http://CIS/BIR/PUBL/2014/07/IUslugaBIRzewnPubl/WylogujResponse")>
        Function Wyloguj(ByVal pIdentyfikatorSesji As String) As Boolean

    End Interface

    ''' <summary>
    ''' Search criteria; only the NIP is set by the program, the criteria left empty are not sent.
    ''' </summary>
    <DataContract(Name:="ParametryWyszukiwania", [Namespace]:="http://CIS/BIR/PUBL/2014/07/DataContract")>
    Public Class ParametryWyszukiwania
        ''' <summary>
        ''' With EmitDefaultValue False, a Nip left as Nothing is omitted from the message instead
        ''' of being sent as a nil element.
        ''' </summary>
        <DataMember(EmitDefaultValue:=False)>
        Public Nip As String
    End Class

    Public Class UslugaBIRzewnPublClient
        Inherits ClientBase(Of IUslugaBIRzewnPubl)
        Implements IUslugaBIRzewnPubl

        ''' <summary>
        ''' Binding and address are passed in code, so this constructor needs no endpoint entry in
        ''' configuration.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        Public Function Zaloguj(ByVal pKluczUzytkownika As String) As String Implements IUslugaBIRzewnPubl.Zaloguj
            ' Each method only forwards to Channel, so faults and communication errors reach the
            ' caller as exceptions.
            Return Channel.Zaloguj(pKluczUzytkownika)
        End Function

        Public Function DaneSzukajPodmioty(ByVal pParametryWyszukiwania As ParametryWyszukiwania) As String Implements IUslugaBIRzewnPubl.DaneSzukajPodmioty
            Return Channel.DaneSzukajPodmioty(pParametryWyszukiwania)
        End Function

        Public Function Wyloguj(ByVal pIdentyfikatorSesji As String) As Boolean Implements IUslugaBIRzewnPubl.Wyloguj
            Return Channel.Wyloguj(pIdentyfikatorSesji)
        End Function

    End Class

End Namespace
