''' <summary>
''' Posting template stored in tbWzorceKs with NazwaKwoty and Typ, owning a CPozycjeWzorcaKs
''' collection of positions, each with its own Zapisy. Pozycje fills itself lazily on first read.
''' Before a delete the collection is cleared and saved; after an insert or update it is saved only
''' if it has items or pending deletions, with Parent re-pointed to this object.
''' CreatePozycjeDokumentu adds one CPozycjaDokumentu per position that has entries, with one
''' CZapisKsiegowy per entry on Wn or Ma. For Wskazniki the amount is lDecKwota × Wskaznik (200 ×
''' 0.23 = 46); for Kwoty it is the entry's fixed Kwota.
''' </summary>
Public Class CWzorzecKs
    Inherits CBaseDbObjectItem

    Friend Sub New()
        mvarPozycje = New CPozycjeWzorcaKs(Me)
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        mvarPozycje = New CPozycjeWzorcaKs(Me)
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbWzorceKs"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CWzorzecKs"
    End Function

    Public Overrides Function FriendName() As String
        Return "Wzorzec księgowania"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("NazwaKwoty")
        lTbFields.Add("Typ")
    End Sub

    Public Enum ETyp
        Wskazniki = 1
        Kwoty = 2
    End Enum

    Private mvarNazwaKwoty As String = "Kwota"
    Private mvarTyp As ETyp = ETyp.Wskazniki

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarNazwaKwoty = lObjRow("NazwaKwoty")
        mvarTyp = lObjRow("Typ")
        mvarPozycje = New CPozycjeWzorcaKs(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NazwaKwoty", mvarNazwaKwoty))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Typ", mvarTyp))
        End Select
    End Sub

    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    Pozycje.Clear()
                    lRet = Pozycje.Save
                End If
        End Select
        Return lRet
    End Function

    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    If Pozycje.Count > 0 Or Pozycje.DeletedItems.Count > 0 Then
                        Pozycje.Parent = Me
                        lRet = Pozycje.Save
                    End If
                End If
        End Select
        Return lRet
    End Function

    Friend Sub FillCboTypy(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelectedItem As ETyp)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(ETyp.Wskazniki, "Wskaźniki"))
        lObjCbo.Items.Add(New CListItem(ETyp.Kwoty, "Kwoty"))
        Select Case lSelectedItem
            Case ETyp.Wskazniki
                lObjCbo.SelectedIndex = 0
            Case ETyp.Kwoty
                lObjCbo.SelectedIndex = 1
        End Select
    End Sub

    Friend Property NazwaKwoty() As String
        Get
            Return mvarNazwaKwoty
        End Get
        Set(ByVal Value As String)
            mvarNazwaKwoty = Value
        End Set
    End Property

    Friend Property Typ() As ETyp
        Get
            Return mvarTyp
        End Get
        Set(ByVal Value As ETyp)
            mvarTyp = Value
        End Set
    End Property

    Private mvarPozycje As CPozycjeWzorcaKs

    Friend Property Pozycje() As CPozycjeWzorcaKs
        Get
            If Not mvarPozycje.Filled Then mvarPozycje.FillCollection(False)
            Return mvarPozycje
        End Get
        Set(ByVal Value As CPozycjeWzorcaKs)
            mvarPozycje = Value
            mvarPozycje.Parent = Me
        End Set
    End Property

    Friend Sub CreatePozycjeDokumentu(ByVal lObjDokument As CDokumentKsiegowy, ByVal lDecKwota As Decimal)
        Dim lObjPozycjaWzorca As CPozycjaWzorcaKs
        Dim lObjPozycja As CPozycjaDokumentu = Nothing
        Dim lObjZapis As CZapisKsiegowy
        For Each lObjPozycjaWzorca In Pozycje

            lObjPozycja = Nothing

            lObjPozycja = New CPozycjaDokumentu(lObjDokument)
            lObjPozycja.Opis = lObjPozycjaWzorca.Nazwa

            Dim lObjZapisWzorca As CZapisWzorcaKs
            For Each lObjZapisWzorca In lObjPozycjaWzorca.Zapisy
                lObjZapis = Nothing
                lObjZapis = New CZapisKsiegowy(lObjPozycja)
                lObjZapis.Konto = New CKonto(lObjZapisWzorca.NrKonta, "")

                Select Case lObjZapisWzorca.Strona

                    Case CApp.WnMa.Wn
                        Select Case Typ
                            Case ETyp.Wskazniki
                                lObjZapis.KwotaWn = lDecKwota * lObjZapisWzorca.Wskaznik
                            Case ETyp.Kwoty
                                lObjZapis.KwotaWn = lObjZapisWzorca.Kwota
                        End Select
                    Case CApp.WnMa.Ma
                        Select Case Typ
                            Case ETyp.Wskazniki
                                lObjZapis.KwotaMa = lDecKwota * lObjZapisWzorca.Wskaznik
                            Case ETyp.Kwoty
                                lObjZapis.KwotaMa = lObjZapisWzorca.Kwota
                        End Select
                End Select

                lObjPozycja.Zapisy.Add(lObjZapis)

            Next

            If lObjPozycja.Zapisy.Count > 0 Then
                lObjDokument.Pozycje.Add(lObjPozycja)
            End If

        Next

    End Sub

End Class
