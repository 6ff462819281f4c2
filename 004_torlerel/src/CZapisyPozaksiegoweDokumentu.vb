''' <summary>
''' Holds the entries of a CDokumentPozaksiegowy, read from tbZapisyPozaksiegowe by IdDokumentu and
''' built as CZapisPozaksiegowy from a row Id or an XML element. A typed indexer adopts items placed
''' in a slot. The four finders each scan in list order and return the first entry whose account has
''' an Id above 0 and is of the wanted kind. That kind is a Kontrahenci or Wlasciciele dictionary
''' item, the Przychody or Koszty account matching the document role, a Bank account, or a Koszty,
''' Przychody or Rozrachunki account. Each finder returns Nothing when no entry qualifies.
''' </summary>
Public Class CZapisyPozaksiegoweDokumentu
    Inherits CBaseDbCollection
    Friend Sub New(ByVal lObjParent As CDokumentPozaksiegowy)
        MyBase.New(lObjParent)
    End Sub
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdDokumentu"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbZapisyPozaksiegowe"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CZapisPozaksiegowy(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjZapis As CZapisPozaksiegowy = New CZapisPozaksiegowy(lObjParent)
        lObjZapis.FillObjectFromXml(lObjXmlElement)
        Return lObjZapis
    End Function
    ''' <summary>
    ''' The setter points the entry's Parent at this collection's owner and records the slot in
    ''' Index before storing it; Value must not be Nothing.
    ''' </summary>
    Public Overridable Default Shadows Property Item(ByVal Index As Integer) As CZapisPozaksiegowy
        Get
            Return DirectCast(List.Item(Index), CZapisPozaksiegowy)
        End Get
        Set(ByVal Value As CZapisPozaksiegowy)
            With Value
                .Parent = Parent
                Dim lObject As CBaseDbObject = DirectCast(Value, CBaseDbObject)
                lObject.Index = Index
            End With
            List.Item(Index) = Value
        End Set
    End Property
    ''' <summary>
    ''' Requires an account with Id above 0 that is flagged SlownikowePozycja and whose dictionary
    ''' Typ is Kontrahenci or Wlasciciele.
    ''' </summary>
    Friend Function GetZapisKontrahent() As CZapisPozaksiegowy
        For Each lZapis As CZapisPozaksiegowy In Me
            If lZapis.Konto.Id > 0 And lZapis.Konto.SlownikowePozycja Then
                If lZapis.Konto.Slownik.Typ = CSlownik.eTypSlownika.Kontrahenci Or _
                lZapis.Konto.Slownik.Typ = CSlownik.eTypSlownika.Wlasciciele Then
                Return lZapis
                End If
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Derives the wanted account type from the role of the owning document's type: Przychody maps
    ''' to Przychody and Koszty to Koszty, while any other role returns Nothing without scanning the
    ''' entries.
    ''' </summary>
    Friend Function GetZapisP() As CZapisPozaksiegowy
        Dim lTypKonta As CTypKontaPoza.eTypPozaksiegowy
        Select Case CType(Parent, CDokumentPozaksiegowy).TypDokumentu.Rola
            Case CTypDokumentuPozaksiegowego.eRole.Przychody
                lTypKonta = CTypKontaPoza.eTypPozaksiegowy.Przychody
            Case CTypDokumentuPozaksiegowego.eRole.Koszty
                lTypKonta = CTypKontaPoza.eTypPozaksiegowy.Koszty
            Case Else : Return Nothing
        End Select
        For Each lZapis As CZapisPozaksiegowy In Me
            ' Only accounts of type Zwykle are cast to CKontoPozaksiegowe and compared with the
            ' mapped type; a Koszty document, for example, yields its first entry on a Koszty
            ' account.
            If lZapis.Konto.Id > 0 And lZapis.Konto.TypKonta = CBaseKonto.eTypKonta.Zwykle Then
                If DirectCast(lZapis.Konto, CKontoPozaksiegowe).Typ.Typ = lTypKonta Then
                    Return lZapis
                End If
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns the first entry on a Zwykle account whose off-ledger type is Bank.
    ''' </summary>
    Friend Function GetZapisWbRachunek() As CZapisPozaksiegowy
        For Each lZapis As CZapisPozaksiegowy In Me
            If lZapis.Konto.Id > 0 And lZapis.Konto.TypKonta = CBaseKonto.eTypKonta.Zwykle Then
                If DirectCast(lZapis.Konto, CKontoPozaksiegowe).Typ.Typ = CTypKontaPoza.eTypPozaksiegowy.Bank Then
                    Return lZapis
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Skips Bank accounts and returns the first entry in the list whose account type is Koszty,
    ''' Przychody or Rozrachunki; entries of any other type are passed over.
    ''' </summary>
    Friend Function GetZapisWbP() As CZapisPozaksiegowy
        For Each lZapis As CZapisPozaksiegowy In Me
            If lZapis.Konto.Id > 0 And Not DirectCast(lZapis.Konto, CKontoPozaksiegowe).Typ.Typ = CTypKontaPoza.eTypPozaksiegowy.Bank Then
                If DirectCast(lZapis.Konto, CKontoPozaksiegowe).Typ.Typ = CTypKontaPoza.eTypPozaksiegowy.Koszty Then
                    Return lZapis
                ElseIf DirectCast(lZapis.Konto, CKontoPozaksiegowe).Typ.Typ = CTypKontaPoza.eTypPozaksiegowy.Przychody Then
                    Return lZapis
                ElseIf DirectCast(lZapis.Konto, CKontoPozaksiegowe).Typ.Typ = CTypKontaPoza.eTypPozaksiegowy.Rozrachunki Then
                    Return lZapis
                End If
            End If
        Next
        Return Nothing
    End Function
End Class
