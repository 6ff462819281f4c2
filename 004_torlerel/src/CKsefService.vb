''' <summary>
''' Keeps a lazily built list of three named service endpoints and offers lookup by name or address,
''' a text label, and filling of a combo box. Every shared member goes through Services, so all
''' callers share one list instance. The combo indices 0 to 2 rely on the insertion order of that
''' list.
''' </summary>
Public Class CKsefService

    Public ReadOnly Name As String
    Public ReadOnly Url As String
    Private Shared mvarServices As List(Of CKsefService) = Nothing

    ''' <summary>
    ''' Only the three known names reach GetKsefServiceByName, and each of them exists in Services,
    ''' so the lookup cannot return Nothing here unless the shared list was changed. Any other name
    ''' returns the fixed text "Brak".
    ''' </summary>
    Public Shared Function GetKsefServiceOpis(lName As String) As String
        Select Case lName
            Case "TEST"
                Return "Wersja testowa: " & GetKsefServiceByName(lName).Url
            Case "DEMO"
                Return "Wersja demonstracyjna (przedprodukcyjna): " & GetKsefServiceByName(lName).Url
            Case "KSEF"
                Return "Wersja produkcyjna: " & GetKsefServiceByName(lName).Url
            Case Else
                Return "Brak"
        End Select
    End Function

    ''' <summary>
    ''' This is a linear scan with exact, case-sensitive comparison. It returns the first match, or
    ''' Nothing when no name matches.
    ''' </summary>
    Public Shared Function GetKsefServiceByName(lName As String) As CKsefService
        For Each lService In Services
            If lService.Name = lName Then Return lService
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Matching uses exact string equality. The stored addresses differ in whether they end with a
    ''' slash, so the caller must pass an address exactly as it was stored.
    ''' </summary>
    Public Shared Function GetKsefServiceByUrl(lUrl As String) As CKsefService
        For Each lService In Services
            If lService.Url = lUrl Then Return lService
        Next
        Return Nothing
    End Function

    Public Shared Sub FillCboService(lObjCbo As ComboBox, lSelectedName As String)
        lObjCbo.Items.Clear()
        For Each lService In Services
            lObjCbo.Items.Add(New CListItem(0, lService.Name))
        Next
        ' The hard-coded indices match the order in which Services adds TEST, DEMO and KSEF. Any
        ' other name leaves the cleared combo box with no selection.
        Select Case lSelectedName
            Case "TEST"
                lObjCbo.SelectedIndex = 0
            Case "DEMO"
                lObjCbo.SelectedIndex = 1
            Case "KSEF"
                lObjCbo.SelectedIndex = 2
            Case Else
        End Select
    End Sub

    Public Shared ReadOnly Property Services As List(Of CKsefService)
        Get
            ' The list is built on first access only. Later callers get the same mutable instance,
            ' so changes made through it affect every lookup.
            If IsNothing(mvarServices) Then
                mvarServices = New List(Of CKsefService)
                mvarServices.Add(New CKsefService("TEST", "https://api-test.ksef.mf.gov.pl"))
                mvarServices.Add(New CKsefService("DEMO", "https://api-demo.ksef.mf.gov.pl/"))
                mvarServices.Add(New CKsefService("KSEF", "https://api.ksef.mf.gov.pl/"))
            End If
            Return mvarServices
        End Get
    End Property

    Public Sub New()
        MyBase.New
        Name = ""
        Url = ""
    End Sub

    Public Sub New(lName As String, lUrl As String)
        Me.New
        Me.Name = lName
        Me.Url = lUrl
    End Sub

End Class
