' Defines a reading record (COdczyt) and its stored rows, a collection of those rows, and a
' meter-type entry under a settlement (CTypMiernikaRozliczenia). Each persisted class does its
' mapping in three places: SetSqlFields lists the columns, SetSqlParams binds matching
' @-parameters for insert and update, and FillObjectFromDb reads the columns back. Child
' collections start unfilled and load from the database on first access through their properties.
' The parent row is saved first, and its children are saved afterwards in AfterUpdate, so the
' parent Id is set before the children write it. UpdateRozliczenie copies meter states from this
' record into a CRozliczenie's meter readings and records notes in InfoList.
Imports System.Collections.Specialized

Public Class COdczyt
     Inherits CBaseDbObjectItem

     ''' <summary>
     ''' These dates default to today at midnight (Now.Date) until FillObjectFromDb overwrites them
     ''' from the row.
     ''' </summary>
     Public DataOdczytu As Date = Now.Date
     Public DataOd As Date = Now.Date
     Public DataDo As Date = Now.Date
     Public Elvonix As CApp.YesNo = CApp.YesNo.No

     ''' <summary>
     ''' Both collections are created with Me as parent and start unfilled; TypyMiernikow and
     ''' Pozycje load them on first read.
     ''' </summary>
     Private mvarTypyMiernikow As New CTypyMiernikowOdczytu(Me)
     Private mvarPozycje As New CPozycjeOdczytu(Me)
     ''' <summary>
     ''' UpdateRozliczenie replaces InfoList with a new Collection at the start of each run, so it
     ''' holds only the messages from the latest run.
     ''' </summary>
     Public InfoList As New Collection

#Region "CDbObject"
     Friend Sub New()
     End Sub

     ''' <summary>
     ''' Both collections are rebuilt after Db is assigned, replacing the ones made by the field
     ''' initializers.
     ''' </summary>
     Public Sub New(ByVal lObjDb As CDb)
          Me.New()
          Me.Db = lObjDb
          mvarTypyMiernikow = New CTypyMiernikowOdczytu(Me)
          mvarPozycje = New CPozycjeOdczytu(Me)
     End Sub

     ''' <summary>
     ''' An Id of zero or less leaves a new, unsaved object with default values; only a positive Id
     ''' loads a row through Fill.
     ''' </summary>
     Friend Sub New(ByVal lInt32Id As Int32)
          Me.New()
          If lInt32Id > 0 Then
               Me.Fill(lInt32Id)
          End If
     End Sub

     Protected Overrides Function TableName() As String
          TableName = "tbOdczyty"
     End Function

     Public Overrides Function FriendName() As String
          FriendName = "Notatnik odczytów"
     End Function

     ''' <summary>
     ''' The base class columns come first. Each name added here pairs with a parameter in
     ''' SetSqlParams and a read in FillObjectFromDb, so a new column has to be added in all three
     ''' places.
     ''' </summary>
     Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
          MyBase.SetSqlFields(lTbFields)
          lTbFields.Add("DataOdczytu")
          lTbFields.Add("DataOd")
          lTbFields.Add("DataDo")
          lTbFields.Add("Elvonix")
     End Sub

     ''' <summary>
     ''' After the row is read, both collections are replaced with fresh unfilled ones, so the lazy
     ''' getters reload the children for the Id just loaded instead of keeping earlier items.
     ''' </summary>
     Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
          MyBase.FillObjectFromDb(lObjRow)
          Me.DataOdczytu = lObjRow("DataOdczytu")
          Me.DataOd = lObjRow("DataOd")
          Me.DataDo = lObjRow("DataDo")
          Me.Elvonix = lObjRow("Elvonix")

          mvarTypyMiernikow = New CTypyMiernikowOdczytu(Me)
          mvarPozycje = New CPozycjeOdczytu(Me)
     End Sub

     ''' <summary>
     ''' Only insert and update get these parameters; other command types receive only what the base
     ''' class adds.
     ''' </summary>
     Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
          MyBase.SetSqlParams(lObjCmd, lCommandType)
          Select Case lCommandType
               Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataOdczytu", Me.DataOdczytu))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataOd", Me.DataOd))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDo", Me.DataDo))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Elvonix", Me.Elvonix))
          End Select
     End Sub

     ''' <summary>
     ''' On delete, both child collections are emptied and saved before the parent row goes. Reading
     ''' them through the properties loads the stored items first, so Clear acts on the full set.
     ''' The Pozycje step runs only if the TypyMiernikow save left BResult true, and the last CRet
     ''' is returned.
     ''' </summary>
     Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
          Dim lRet As New CRet
          Select Case e
               Case SqlCommandType.SqlCommandTypeDelete
                    If lRet.BResult Then
                         Me.TypyMiernikow.Clear()
                         lRet = Me.TypyMiernikow.Save()
                    End If
                    If lRet.BResult Then
                         Me.Pozycje.Clear()
                         lRet = Me.Pozycje.Save()
                    End If
          End Select
          Return lRet
     End Function

     Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
          Dim lRet As New CRet
          Select Case e
               Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                    If lRet.BResult Then
                         If Me.TypyMiernikow.Count > 0 Or Me.TypyMiernikow.DeletedItems.Count > 0 Then
                              Me.TypyMiernikow.Parent = Me
                              lRet = Me.TypyMiernikow.Save()
                         End If
                    End If

                    If lRet.BResult Then
                         If Me.Pozycje.Count > 0 Or Me.Pozycje.DeletedItems.Count > 0 Then
                              Me.Pozycje.Parent = Me
                              lRet = Me.Pozycje.Save()
                         End If
                    End If
          End Select
          Return lRet
     End Function

     Public Overrides Function ToText() As String
          Return Me.Nazwa
     End Function

     ''' <summary>
     ''' For every document of the settlement and each of its meter readings, this looks up the
     ''' Pozycja with the same Lokal, the document's PlatnikLokalu.Platnik and the same Miernik.
     ''' Readings with no match are left unchanged. Matched readings get warnings, a corrected
     ''' StanPoprzedni and the copied StanAktualny. The returned CRet is always a fresh one; results
     ''' are reported through InfoList.
     ''' </summary>
     Public Function UpdateRozliczenie(ByVal lObjRozliczenie As CRozliczenie) As CRet
          Dim lRet As New CRet
          Dim lObjDokument As CDokumentRozliczenia
          Dim lObjWskMiernika As CWskazanieMiernika
          Dim lObjPozycja As CPozycjaOdczytu
          ' i counts matched meter readings across all documents and feeds the summary message at
          ' the end.
          Dim i As Integer = 0
          Dim lIsUpd As Boolean = False

          Me.InfoList = New Collection

          For Each lObjDokument In lObjRozliczenie.Dokumenty
               ' lIsUpd is reset for each document, so RefreshPozycje runs only on documents that
               ' had at least one match.
               lIsUpd = False
               For Each lObjWskMiernika In lObjDokument.WskazaniaMiernikow
                    'tu znajdz podobna pozycje
                    lObjPozycja = Me.Pozycje.GetPozycja(lObjDokument.Lokal, lObjDokument.PlatnikLokalu.Platnik, lObjWskMiernika.Miernik)

                    If Not IsNothing(lObjPozycja) Then
                         ' Both warnings compare against the reading's StanPoprzedni before the
                         ' correction below. Example: StanAkt 120, reading StanPoprzedni 130,
                         ' StanPop 100 gives the lower-than warning, then StanPoprzedni becomes
                         ' 100 and StanAktualny becomes 120.
                         If lObjPozycja.StanAkt < lObjWskMiernika.StanPoprzedni Then
                              Me.InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Stan akualny miernika: " & lObjWskMiernika.Miernik.TypMiernika.Symbol & " " & lObjWskMiernika.Miernik.NrMiernika & " w lokalu nr: " & lObjDokument.Lokal.NrLokalu & " (" & lObjPozycja.Platnik.Nazwa & ") jest mniejszy niż stan poprzedni!"))
                         End If
                         If lObjPozycja.StanAkt = lObjWskMiernika.StanPoprzedni Then
                              Me.InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Stan akualny miernika: " & lObjWskMiernika.Miernik.TypMiernika.Symbol & " " & lObjWskMiernika.Miernik.NrMiernika & " w lokalu nr: " & lObjDokument.Lokal.NrLokalu & " (" & lObjPozycja.Platnik.Nazwa & ") jest taki sam jak stan poprzedni!"))
                         End If
                         '2.0.15
                         If lObjPozycja.StanPop <> lObjWskMiernika.StanPoprzedni Then
                              ' StanPop from this record wins over the reading's own previous
                              ' state, and the change is noted in InfoList.
                              lObjWskMiernika.StanPoprzedni = lObjPozycja.StanPop
                              Me.InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Poprawiono stan poprzedni miernika: " & lObjWskMiernika.Miernik.TypMiernika.Symbol & " " & lObjWskMiernika.Miernik.NrMiernika & " w lokalu nr: " & lObjDokument.Lokal.NrLokalu & " (" & lObjPozycja.Platnik.Nazwa & ")"))
                         End If
                         '/2.0.15

                         lObjWskMiernika.StanAktualny = lObjPozycja.StanAkt
                         i += 1
                         lIsUpd = True
                    End If
               Next
               ' Refreshed once per document, after all of its readings have been updated.
               If lIsUpd Then
                    lObjDokument.RefreshPozycje()
               End If
          Next

          ' The summary is added even when nothing matched, and then it reports 0.
          Me.InfoList.Add(New CInfoListItem(CInfoListItem.eInfoType.Uwaga, "Zaktualizowano stany " & i & " mierników."))

          Return lRet
     End Function

     ''' <summary>
     ''' Walks Pozycje in collection order and sums Ilosc of items with the same Lokal and Miernik
     ''' but a different Platnik. It stops at the first item for the given Platnik, so items after
     ''' it are not counted. Example: payers 3, 7 and 9 with Ilosc 5, 2 and 4; asking for payer 7
     ''' gives 5, and a payer not present gives 11. After loading from the database, the order
     ''' follows the OrderBy of CPozycjeOdczytu (IdLokalu, IdPlatnika, IdMiernika).
     ''' </summary>
     Public Function GetZuzycieWczesniejszychPlatnikow(ByVal lObjLokal As CLokal, ByVal lObjPlatnik As CPozycjaSlownika, ByVal lObjMiernik As CMiernik) As Decimal
          Dim lObjPozycja As CPozycjaOdczytu

          GetZuzycieWczesniejszychPlatnikow = 0

          For Each lObjPozycja In Me.Pozycje
               If lObjPozycja.Lokal.Id = lObjLokal.Id And lObjPozycja.Miernik.Id = lObjMiernik.Id Then
                    If lObjPlatnik.Id <> lObjPozycja.Platnik.Id Then
                         GetZuzycieWczesniejszychPlatnikow += lObjPozycja.Ilosc
                    Else
                         Exit For
                    End If
               End If
          Next
     End Function
#End Region

#Region "CDbCollection"
     ''' <summary>
     ''' The getter fills the collection on first read. The setter re-parents the assigned
     ''' collection to this object so its saves use this Id.
     ''' </summary>
     Friend Property TypyMiernikow() As CTypyMiernikowOdczytu
          Get
               If Not mvarTypyMiernikow.Filled Then
                    mvarTypyMiernikow.FillCollection(False)
               End If
               Return mvarTypyMiernikow
          End Get
          Set(ByVal Value As CTypyMiernikowOdczytu)
               mvarTypyMiernikow = Value
               mvarTypyMiernikow.Parent = Me
          End Set
     End Property

     ''' <summary>
     ''' Same lazy fill and re-parenting as TypyMiernikow, for the reading rows.
     ''' </summary>
     Friend Property Pozycje() As CPozycjeOdczytu
          Get
               If Not mvarPozycje.Filled Then
                    mvarPozycje.FillCollection(False)
               End If
               Return mvarPozycje
          End Get
          Set(ByVal Value As CPozycjeOdczytu)
               mvarPozycje = Value
               mvarPozycje.Parent = Me
          End Set
     End Property

#End Region


#Region "Subclases"
     ''' <summary>
     ''' One stored row per Lokal, Platnik and Miernik within a reading, holding the previous and
     ''' current meter state.
     ''' </summary>
     Public Class CPozycjaOdczytu
          Inherits CBaseDbObject

          ''' <summary>
          ''' SetSqlParams reads Id from Lokal, Platnik and Miernik, so all three must be set before
          ''' a save.
          ''' </summary>
          Public Lokal As CLokal 'obligatoryjne 
          Public Platnik As CPozycjaSlownika 'obligatoryjne 
          Public Miernik As CMiernik 'obligatoryjne
          ''' <summary>
          ''' Unlike the parent's dates, this default keeps the time of day (Now, not Now.Date).
          ''' </summary>
          Public DataOdczytu As Date = Now
          Public StanPop As Decimal = 0
          Public StanAkt As Decimal = 0
          Public Elvonix As CApp.YesNo = CApp.YesNo.No
          Public ElvonixDataGodzina As Date = Now
          Public ElvonixIp As String = ""
          Public ElvonixKlient As String = ""

#Region "CDbObject"
          Friend Sub New()
          End Sub

          Friend Sub New(ByVal lObjParent As CBaseDbObject)
               Me.New()
               Me.Parent = lObjParent
          End Sub

          ''' <summary>
          ''' This constructor calls MyBase.New directly and sets no Parent. FillObjectFromDb then
          ''' loads the parent COdczyt from IdOdczytu.
          ''' </summary>
          Friend Sub New(ByVal lInt32Id As Int32)
               MyBase.New()
               If lInt32Id > 0 Then
                    Me.Fill(lInt32Id)
               End If
          End Sub

          Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
               Me.New()
               Me.Parent = lObjParent
               If lInt32Id > 0 Then
                    Me.Fill(lInt32Id)
               End If
          End Sub

          Protected Overrides Function TableName() As String
               TableName = "tbPozycjeOdczytow"
          End Function

          Public Overrides Function FriendName() As String
               FriendName = "Pozycja odczytu"
          End Function

          Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
               MyBase.SetSqlFields(lTbFields)
               lTbFields.Add("IdOdczytu")
               lTbFields.Add("IdLokalu")
               lTbFields.Add("IdPlatnika")
               lTbFields.Add("IdMiernika")
               lTbFields.Add("DataOdczytu")
               lTbFields.Add("StanPop")
               lTbFields.Add("StanAkt")
               lTbFields.Add("Elvonix")
               lTbFields.Add("ElvonixDataGodzina")
               lTbFields.Add("ElvonixIp")
               lTbFields.Add("ElvonixKlient")
          End Sub

          ''' <summary>
          ''' A parent COdczyt is loaded only when none was given. Lokal, Platnik and Miernik are
          ''' new objects built per item, so items are matched elsewhere by Id, not by reference.
          ''' </summary>
          Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
               MyBase.FillObjectFromDb(lObjRow)
               If IsNothing(Me.Parent) Then
                    Me.Parent = New COdczyt(CInt(lObjRow("IdOdczytu")))
               End If
               Me.Lokal = New CLokal(CInt(lObjRow("IdLokalu")))
               Me.Platnik = New CPozycjaSlownika(CInt(lObjRow("IdPlatnika")))
               Me.Miernik = New CMiernik(CInt(lObjRow("IdMiernika")))
               Me.DataOdczytu = lObjRow("DataOdczytu")
               Me.StanPop = lObjRow("StanPop")
               Me.StanAkt = lObjRow("StanAkt")
               Me.Elvonix = lObjRow("Elvonix")
               Me.ElvonixDataGodzina = lObjRow("ElvonixDataGodzina")
               Me.ElvonixIp = lObjRow("ElvonixIp")
               Me.ElvonixKlient = lObjRow("ElvonixKlient")
          End Sub

          Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
               MyBase.SetSqlParams(lObjCmd, lCommandType)
               Select Case lCommandType
                    Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                         ' @IdOdczytu comes from Parent.Id, so the parent must already be stored;
                         ' COdczyt saves Pozycje in AfterUpdate for this reason.
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdOdczytu", Me.Parent.Id))
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdLokalu", Me.Lokal.Id))
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPlatnika", Me.Platnik.Id))
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdMiernika", Me.Miernik.Id))
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataOdczytu", Me.DataOdczytu))
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@StanPop", Me.StanPop))
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@StanAkt", Me.StanAkt))
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Elvonix", Me.Elvonix))
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ElvonixDataGodzina", Me.ElvonixDataGodzina))
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ElvonixIp", Me.ElvonixIp))
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ElvonixKlient", Me.ElvonixKlient))
               End Select
          End Sub

          ''' <summary>
          ''' Returns the StanAktualny of the latest meter reading for this Miernik among settlement
          ''' documents whose DataDo is strictly before lDData; a document ending on lDData itself
          ''' is excluded. Sorting by DataDo DESC puts that reading in the first row. When there is
          ''' no row, or its value is NULL, the result falls back to
          ''' Miernik.StanPoczatkowy.StanAktualny.
          ''' </summary>
          Friend Function GetStanNaDzien(ByVal lDData As Date) As Decimal
               Dim lStrSQL As String
               Dim lObjDataTable As DataTable
               Dim lRow As DataRow

               GetStanNaDzien = 0
               lStrSQL = "SELECT tbWskazaniaMiernikow.StanAktualny AS Stan, tbDokumentyRozliczen.DataDo " & _
                         "FROM tbWskazaniaMiernikow INNER JOIN tbDokumentyRozliczen ON tbWskazaniaMiernikow.IdDokumentuRozliczenia = tbDokumentyRozliczen.Id " & _
                         "WHERE tbWskazaniaMiernikow.IdMiernika = " & Me.Miernik.Id & " AND (tbDokumentyRozliczen.DataDo < '" & Format(lDData, "yyyyMMdd") & "') " & _
                         "ORDER BY tbDokumentyRozliczen.DataDo DESC"
               ' The query runs on ObjApp.Db rather than on this object's Db.
               lObjDataTable = ObjApp.Db.GetDataTableBySql(lStrSQL)

               If lObjDataTable.Rows.Count > 0 Then
                    lRow = lObjDataTable.Rows(0)
                    If Not IsDBNull(lRow("Stan")) Then
                         GetStanNaDzien = lRow("Stan")
                    Else
                         GetStanNaDzien = Me.Miernik.StanPoczatkowy.StanAktualny
                    End If
               Else
                    GetStanNaDzien = Me.Miernik.StanPoczatkowy.StanAktualny
               End If
          End Function

#End Region

          ''' <summary>
          ''' Consumption is StanAkt minus StanPop. Example: 120 - 100 = 20. The result is negative
          ''' when the current state is below the previous one.
          ''' </summary>
          Public ReadOnly Property Ilosc() As Decimal
               Get
                    Ilosc = Me.StanAkt - Me.StanPop '2.0.15
               End Get
          End Property
     End Class

     ''' <summary>
     ''' Links a reading to one CTypMiernika through IdTypuMiernika.
     ''' </summary>
     Public Class CTypMiernikaOdczytu
          Inherits CBaseDbObject

          Public TypMiernika As CTypMiernika 'obligatoryjne

#Region "CDbObject"
          Friend Sub New()
          End Sub

          Friend Sub New(ByVal lObjParent As CBaseDbObject)
               Me.New()
               Me.Parent = lObjParent
          End Sub

          Friend Sub New(ByVal lInt32Id As Int32)
               MyBase.New()
               If lInt32Id > 0 Then
                    Me.Fill(lInt32Id)
               End If
          End Sub

          Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
               Me.New()
               Me.Parent = lObjParent
               If lInt32Id > 0 Then
                    Me.Fill(lInt32Id)
               End If
          End Sub

          Protected Overrides Function TableName() As String
               TableName = "tbTypyMiernikowOdczytow"
          End Function

          Public Overrides Function FriendName() As String
               FriendName = "Typ miernika dla odczytu"
          End Function

          Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
               MyBase.SetSqlFields(lTbFields)
               lTbFields.Add("IdOdczytu")
               lTbFields.Add("IdTypuMiernika")
          End Sub

          Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
               MyBase.FillObjectFromDb(lObjRow)
               ' As in CPozycjaOdczytu, the parent reading is loaded from IdOdczytu only when none
               ' was supplied.
               If IsNothing(Me.Parent) Then
                    Me.Parent = New COdczyt(CInt(lObjRow("IdOdczytu")))
               End If
               Me.TypMiernika = New CTypMiernika(CInt(lObjRow("IdTypuMiernika")))
          End Sub

          Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
               MyBase.SetSqlParams(lObjCmd, lCommandType)
               Select Case lCommandType
                    Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                         ' Parent.Id must exist here, which is why COdczyt saves this collection
                         ' after its own insert or update.
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdOdczytu", Me.Parent.Id))
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuMiernika", Me.TypMiernika.Id))
               End Select
          End Sub

#End Region
     End Class
#End Region
End Class

''' <summary>
''' Holds the rows of one COdczyt, linked through IdOdczytu and loaded in lokal, payer, meter order.
''' </summary>
Public Class CPozycjeOdczytu
     Inherits CBaseDbCollection

     Friend Sub New(ByVal lObjParent As COdczyt)
          MyBase.New(lObjParent)
     End Sub

     Protected Overloads Overrides ReadOnly Property ParentFieldName() As String
          Get
               ParentFieldName = "IdOdczytu"
          End Get
     End Property

     Protected Overrides Function TableName() As String
          TableName = "tbPozycjeOdczytow"
     End Function

     Protected Overrides Function OrderBy() As String
          OrderBy = "ORDER BY IdLokalu, IdPlatnika, IdMiernika"
     End Function

     ''' <summary>
     ''' Both overloads build the item with the given parent, so the item's FillObjectFromDb does
     ''' not load a separate COdczyt.
     ''' </summary>
     Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
          GetDbObjectItem = New COdczyt.CPozycjaOdczytu(lObjParent)
          GetDbObjectItem.Fill(lIntId)
     End Function

     Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
          GetDbObjectItem = New COdczyt.CPozycjaOdczytu(lObjParent)
          GetDbObjectItem.FillObjectFromXml(lObjXmlElement)
     End Function

     ''' <summary>
     ''' Uses the same three-Id test as GetPozycja, so it is true exactly when GetPozycja would
     ''' return an item.
     ''' </summary>
     Public Function Exist(ByVal lObjLokal As CLokal, ByVal lObjPlatnik As CPozycjaSlownika, ByVal lObjMiernik As CMiernik) As Boolean
          Dim lObjPozycjaOdczytu As COdczyt.CPozycjaOdczytu

          Exist = False
          For Each lObjPozycjaOdczytu In Me
               With lObjPozycjaOdczytu
                    If .Lokal.Id = lObjLokal.Id And .Platnik.Id = lObjPlatnik.Id And .Miernik.Id = lObjMiernik.Id Then
                         Exist = True
                         Exit For
                    End If
               End With
          Next
     End Function

     ''' <summary>
     ''' Matches only Lokal and Platnik and ignores Miernik. It removes just the first match, so a
     ''' pair with several meters loses one row per call. Returning right after Remove means the
     ''' loop never continues over the changed collection.
     ''' </summary>
     Public Function RemovePozycja(ByVal lObjLokal As CLokal, ByVal lObjPlatnik As CPozycjaSlownika) As Boolean
          Dim lObjPozycjaOdczytu As COdczyt.CPozycjaOdczytu

          For Each lObjPozycjaOdczytu In Me
               With lObjPozycjaOdczytu
                    If .Lokal.Id = lObjLokal.Id And .Platnik.Id = lObjPlatnik.Id Then
                         Me.Remove(lObjPozycjaOdczytu)
                         Return True
                    End If
               End With
          Next

          Return False
     End Function

     ''' <summary>
     ''' Linear scan that returns the first item matching all three Ids, or Nothing;
     ''' UpdateRozliczenie relies on Nothing for readings that have no row here.
     ''' </summary>
     Public Function GetPozycja(ByVal lObjLokal As CLokal, ByVal lObjPlatnik As CPozycjaSlownika, ByVal lObjMiernik As CMiernik) As COdczyt.CPozycjaOdczytu
          Dim lObjPozycja As COdczyt.CPozycjaOdczytu = Nothing

          For Each lObjPozycja In Me
               With lObjPozycja
                    If .Lokal.Id = lObjLokal.Id And .Platnik.Id = lObjPlatnik.Id And .Miernik.Id = lObjMiernik.Id Then
                         Return lObjPozycja
                    End If
               End With
          Next
          Return Nothing
     End Function
End Class

''' <summary>
''' A meter type within a settlement. It has its own date range when InnaDataOdDo is Yes and
''' otherwise uses the range of the parent CRozliczenie. Changes to its settings are pushed to the
''' matching components of the parent.
''' </summary>
Public Class CTypMiernikaRozliczenia
     Inherits CBaseDbObject

#Region "Properties"
     Public TypMiernika As New CTypMiernika

     Private mvarInnaDataOdDo As CApp.YesNo = CApp.YesNo.No
     Private mvarDataOd As Date = Now.Date
     Private mvarDataDo As Date = Now.Date

     ''' <summary>
     ''' Created with Me as parent and filled lazily by Skladniki.
     ''' </summary>
     Private mvarSkladniki As New CSkladnikiTypuMiernikaRozliczenia(Me)
#End Region

#Region "CDbObject"
     Friend Sub New()
     End Sub

     Public Sub New(ByVal lObjDb As CDb)
          Me.New()
          Me.Db = lObjDb
          mvarSkladniki = New CSkladnikiTypuMiernikaRozliczenia(Me)
     End Sub

     Friend Sub New(ByVal lObjParent As CBaseDbObject)
          Me.New()
          Me.Parent = lObjParent
     End Sub

     Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
          Me.New()
          Me.Parent = lObjParent
          If lInt32Id > 0 Then Me.Fill(lInt32Id)
     End Sub

     Protected Overrides Function TableName() As String
          TableName = "tbTypyMiernikowRozliczen"
     End Function

     Public Overrides Function FriendName() As String
          FriendName = "Typ miernika do rozliczenia"
     End Function

     Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
          MyBase.SetSqlFields(lTbFields)
          lTbFields.Add("IdRozliczenia")
          lTbFields.Add("IdTypuMiernika")
          lTbFields.Add("InnaDataOdDo")
          lTbFields.Add("DataOd")
          lTbFields.Add("DataDo")
     End Sub

     ''' <summary>
     ''' When InnaDataOdDo is No, the saved dates are taken from the parent CRozliczenie, not from
     ''' this object's fields. Parent must be a CRozliczenie, or the CType conversion throws.
     ''' </summary>
     Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
          MyBase.SetSqlParams(lObjCmd, lCommandType)
          Select Case lCommandType
               Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRozliczenia", Me.Parent.Id))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuMiernika", Me.TypMiernika.Id))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@InnaDataOdDo", Me.InnaDataOdDo))
                    If Me.InnaDataOdDo = CApp.YesNo.Yes Then
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataOd", Me.DataOd))
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDo", Me.DataDo))
                    Else
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataOd", CType(Me.Parent, CRozliczenie).DataOd))
                         lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataDo", CType(Me.Parent, CRozliczenie).DataDo))
                    End If
          End Select
     End Sub

     ''' <summary>
     ''' A missing parent is created as a CRozliczenie on this Db and filled from IdRozliczenia.
     ''' InnaDataOdDo is assigned before the dates, so it decides where they come from. Assigning
     ''' through the properties runs their setters, which read Skladniki and the parent's Skladniki,
     ''' loading them if needed.
     ''' </summary>
     Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
          MyBase.FillObjectFromDb(lObjRow)
          If IsNothing(Me.Parent) Then
               Me.Parent = New CRozliczenie(Me.Db)
               Me.Parent.Fill(CInt(lObjRow("IdRozliczenia")))
          End If
          Me.TypMiernika = New CTypMiernika(Me.Db)
          Me.TypMiernika.Fill(CInt(lObjRow("IdTypuMiernika")))
          Me.InnaDataOdDo = lObjRow("InnaDataOdDo")
          If Me.InnaDataOdDo = CApp.YesNo.Yes Then
               Me.DataOd = lObjRow("DataOd")
               Me.DataDo = lObjRow("DataDo")
          Else
               Me.DataOd = CType(Me.Parent, CRozliczenie).DataOd
               Me.DataDo = CType(Me.Parent, CRozliczenie).DataDo
          End If

          ' The component collection is replaced after loading, so the lazy getter reloads
          ' components for this Id.
          mvarSkladniki = New CSkladnikiTypuMiernikaRozliczenia(Me)
     End Sub

     ''' <summary>
     ''' The base result is checked first. Components are cleared and saved, which removes their
     ''' rows, only if that result has BResult true.
     ''' </summary>
     Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
          Dim lRet As CRet = MyBase.BeforeUpdate(e)
          Select Case e
               Case SqlCommandType.SqlCommandTypeDelete
                    If lRet.BResult Then
                         Me.Skladniki.Clear()
                         lRet = Me.Skladniki.Save()
                    End If
          End Select
          BeforeUpdate = lRet
     End Function

     ''' <summary>
     ''' Runs after the base AfterUpdate and saves components only when that result succeeded and
     ''' there are items or pending deletions.
     ''' </summary>
     Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
          Dim lRet As CRet = MyBase.AfterUpdate(e)
          Select Case e
               Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                    If lRet.BResult Then
                         If Me.Skladniki.Count > 0 Or Me.Skladniki.DeletedItems.Count > 0 Then
                              Me.Skladniki.Parent = Me
                              lRet = Me.Skladniki.Save()
                         End If
                    End If
          End Select
          AfterUpdate = lRet
     End Function
#End Region

#Region "Collections"
     Friend ReadOnly Property Skladniki() As CSkladnikiTypuMiernikaRozliczenia
          Get
               If Not Me.mvarSkladniki.Filled Then
                    Me.mvarSkladniki.FillCollection(False)
               End If
               Return Me.mvarSkladniki
          End Get
     End Property
#End Region


#Region "Backtracting - zwracam dane do rodzica"
     ''' <summary>
     ''' The setter stores the value, then copies it to every CSkladnikRozliczenia of the parent
     ''' whose Skladnik.Id equals that of one of this object's components. Components of other meter
     ''' types are left untouched. This needs Parent to be a CRozliczenie.
     ''' </summary>
     Public Property InnaDataOdDo() As CApp.YesNo
          Get
               InnaDataOdDo = Me.mvarInnaDataOdDo
          End Get
          Set(ByVal Value As CApp.YesNo)
               Me.mvarInnaDataOdDo = Value
               Dim lObjSkIP As CSkladnikTypuMiernikaRozliczenia
               Dim lObjSkRP As CSkladnikRozliczenia
               For Each lObjSkIP In Me.Skladniki
                    For Each lObjSkRP In CType(Me.Parent, CRozliczenie).Skladniki
                         If lObjSkIP.Skladnik.Id = lObjSkRP.Skladnik.Id Then
                              lObjSkRP.InnaDataOdDo = Value
                         End If
                    Next
               Next
          End Set
     End Property
     ''' <summary>
     ''' Propagates the same way as InnaDataOdDo. Example: with components 4 and 9 here and
     ''' components 4, 5 and 9 on the settlement, only 4 and 9 get the new DataOd.
     ''' </summary>
     Public Property DataOd() As Date
          Get
               DataOd = Me.mvarDataOd
          End Get
          Set(ByVal Value As Date)
               Me.mvarDataOd = Value
               Dim lObjSkIP As CSkladnikTypuMiernikaRozliczenia
               Dim lObjSkRP As CSkladnikRozliczenia
               For Each lObjSkIP In Me.Skladniki
                    For Each lObjSkRP In CType(Me.Parent, CRozliczenie).Skladniki
                         If lObjSkIP.Skladnik.Id = lObjSkRP.Skladnik.Id Then
                              lObjSkRP.DataOd = Value
                         End If
                    Next
               Next
          End Set
     End Property
     ''' <summary>
     ''' Same propagation as DataOd, applied to DataDo of the matching settlement components.
     ''' </summary>
     Public Property DataDo() As Date
          Get
               DataDo = Me.mvarDataDo
          End Get
          Set(ByVal Value As Date)
               Me.mvarDataDo = Value
               Dim lObjSkIP As CSkladnikTypuMiernikaRozliczenia
               Dim lObjSkRP As CSkladnikRozliczenia
               For Each lObjSkIP In Me.Skladniki
                    For Each lObjSkRP In CType(Me.Parent, CRozliczenie).Skladniki
                         If lObjSkIP.Skladnik.Id = lObjSkRP.Skladnik.Id Then
                              lObjSkRP.DataDo = Value
                         End If
                    Next
               Next
          End Set
     End Property
#End Region
End Class


