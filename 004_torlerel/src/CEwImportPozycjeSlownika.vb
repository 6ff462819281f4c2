' Copies the entries of one source dictionary, the tbPozycjeSlownikow rows whose IdSlownika equals
' the id given to the constructor, into CPozycjaSlownika objects attached to a given destination
' CSlownik. CEwImportSlowniki creates one instance per imported dictionary, passing the source id
' and the new dictionary object. BeforeImport prepares the country shared by all entries,
' GetNewDbObject sets the parent, FillDbObject copies the columns, and AfterAddItem records old
' and new ids under "CPozycjaSlownika". Bank account references are translated through
' "CRachunekBankowy" entries, so CEwImportRachunkiBankowe has to have run first.
Imports System.Data
Imports System.Linq

Public Class CEwImportPozycjeSlownika
  Inherits CBaseEwImport
  Private mvarSrcIdSlownika As Integer
  ''' <summary>
  ''' Destination dictionary that GetNewDbObject sets as Parent of every created entry.
  ''' </summary>
  Private mvarSlownik As CSlownik
  Private mvarKraj As CKraj
  Public Sub New(ByVal lObjDstDb As CDb, ByVal lObjSrcDb As CDb, ByVal lObjOldNewItems As COldNewItemsCollection, ByVal lSrcIdSlownika As Integer, ByVal lObjSlownik As CSlownik)
    MyBase.New(lObjDstDb, lObjSrcDb, lObjOldNewItems)
    mvarSrcIdSlownika = lSrcIdSlownika
    mvarSlownik = lObjSlownik
    mvarTyp = eTyp.PozycjeSlownika
  End Sub
  Protected Overrides Function BeforeImport() As CRet
    Dim lRet As New CRet

    ' Looks up the country named "Polska" in the destination and creates and saves it when the
    ' lookup leaves Id at zero or below; every entry of this run then gets this one object.
    mvarKraj = New CKraj(mvarDstDb)
    mvarKraj.FillByField("Nazwa", "Polska")
    If mvarKraj.Id <= 0 Then
      mvarKraj = New CKraj(mvarDstDb)
      mvarKraj.Nazwa = "Polska"
      mvarKraj.Save()
    End If

    Return lRet
  End Function
  Protected Overrides Function FillDbObject(ByVal lObjItem As CBaseDbObject, ByVal lObjRow As DataRow) As CRet
    Dim lRet As New CRet

    Try
      With DirectCast(lObjItem, CPozycjaSlownika)
        Dim lObjRachunekBankowyZ As CRachunekBankowy
        If Not IsDBNull(lObjRow("IdRachunkuBankowegoZ")) Then
          lObjRachunekBankowyZ = New CRachunekBankowy(mvarDstDb)
          lObjRachunekBankowyZ.Fill(mvarOldNewItems.GetItemByOldId("CRachunekBankowy", lObjRow("IdRachunkuBankowegoZ")).NewId)
        Else
          lObjRachunekBankowyZ = Nothing
        End If
        .Akt = lObjRow("Akt")
        .Email = lObjRow("Email")
        .Fax = lObjRow("Fax")
        ' Internet access fields are not read from the source: every imported entry starts with
        ' INet set to No and an empty user name and password.
        .INet = CApp.YesNo.No
        .INetPwd = ""
        .INetUserName = ""
        .Kraj = mvarKraj
        .Miejscowosc = lObjRow("Miejscowosc")
        .Nazwa = lObjRow("Nazwa")
        .NazwaBanku = lObjRow("NazwaBanku")
        .Nip = lObjRow("Nip")
        .NrKontaBankowego = lObjRow("NrKontaBankowego")
        .NrWSlowniku = lObjRow("NrWSlowniku")
        .Opis = lObjRow("Opis")
        .Poczta = lObjRow("Poczta")
        .RachunekBankowyZ = lObjRachunekBankowyZ
        .Telefon = lObjRow("Telefon")
        .Ulica = lObjRow("Ulica")
        .Vat = lObjRow("Vat")

        'nowe pola
        .TelefonKomorkowySms = lObjRow("TelefonKomorkowySms")

      End With
    Catch ex As Exception
      lRet = New CRet(False, ex.Message)
    End Try


    Return lRet
  End Function
  Protected Overrides Function AfterAddItem(ByVal lObjItem As CBaseDbObject, ByVal lObjSrcRow As DataRow) As CRet
    Dim lRet As New CRet

    mvarOldNewItems.AddItem("CPozycjaSlownika", lObjSrcRow("Id"), lObjItem.Id)


    Return lRet
  End Function
  Protected Overrides Function GetNewDbObject() As CBaseDbObject
    Dim lNewDbObj = New CPozycjaSlownika(mvarDstDb)
    lNewDbObj.Parent = mvarSlownik

    Return lNewDbObj
  End Function
  Protected Overrides Function SrcSqlCommand() As CSqlCommand
    Dim lCmd = New CSqlCommand()
    lCmd.Command = "SELECT *"
    lCmd.From = "FROM tbPozycjeSlownikow"
    lCmd.OrderBy = "ORDER BY NrWSlowniku"
    ' The integer is concatenated straight into the condition, so source id 7 gives IdSlownika =
    ' 7.
    lCmd.WhereItems.Add("IdSlownika = " & mvarSrcIdSlownika)

    Return lCmd
  End Function
End Class
