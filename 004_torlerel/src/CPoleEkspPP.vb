' Describes one field of a transfer-export format, with its settings loaded from and saved to
' table tbPolaEkspPP through the base class's overrides and its owning CFormatEkspPP kept in
' Parent. GetValueFromPrzelew turns one CPoleceniePrzelewu into this field's text. TypWartosci
' picks the source value, and TypPola decides whether text is cut into sub-fields. The parent
' format's text and field separators are stripped from free text, and ChkLenght finally pads or
' cuts fixed-length text fields. Values that depend on the transfer type are kept in one string
' per setting as segments of the form [type number:value], read and written by the Get/Set pairs.
' The combo-box helpers offer only the value kinds that suit a chosen field type.
Imports ksiegacommon

Public Class CPoleEkspPP
   Inherits CBaseDbItemSort
   ''' <summary>
   ''' Stored as its integer value in column TypPola. Brak is never offered in FillCboTypPola;
   ''' FillCboTypWartosci uses it to mean "no filter".
   ''' </summary>
   Public Enum eTypPola
     Brak = 0
     PodpolaTekst = 1
     Numeryczne = 2
     Tekst = 3
     Data = 4
   End Enum
   ''' <summary>
   ''' Stored as its integer value in column TypWartosci. GetValueFromPrzelew selects on it to
   ''' decide where the exported text comes from.
   ''' </summary>
   Public Enum eTypWartosci
     Stala = 0
     DataPrzelewu = 1
     Kwota = 2
     KwotaWGroszach = 3
     NrRozliczZlec = 4
     NrRozliczBenef = 5
     NrRachunkuZlec = 6
     NrRachunkuBenef = 7
     NazwaAdresZlec = 8
     NazwaZlec = 9
     AdresZlec = 10
     NazwaAdresBenef = 11
     NazwaBenef = 12
     AdresBenef = 13
     TytulPlatnosci = 14
     Waluta = 15
     KodKrajuZlec = 16
     KodKrajuBenef = 17
     TytulPlatnosciSplit = 18
     TytulPlatnosciPodatek = 19
     InfoDod = 20
     KwotaVat = 21
     KwotaVatWGroszach = 22
     DataBiezaca = 23
     StalaDlaTypuPrzelewu = 24
     FormulaDlaTypuPrzelewu = 25
   End Enum
   ''' <summary>
   ''' New fields start as plain text with a constant value; FillObjectFromDb overwrites every one
   ''' of these defaults when a row is loaded.
   ''' </summary>
   Public TypPola As eTypPola = eTypPola.Tekst
   Public TypWartosci As eTypWartosci = eTypWartosci.Stala
   ''' <summary>
   ''' Together with DlugoscPodpola, this is used only when TypPola is PodpolaTekst. The sub-field
   ''' count and width bound how much text survives: anything past IloscPodpol * DlugoscPodpola
   ''' characters is dropped.
   ''' </summary>
   Public IloscPodpol As System.Int16 = 0
   Public DlugoscPodpola As System.Int16 = 0
   ''' <summary>
   ''' Joins sub-fields and is also removed from the source text before cutting, so data can never
   ''' add an extra sub-field.
   ''' </summary>
   Public SeparatorPodpol As String = "|"
   ''' <summary>
   ''' Replaces the current culture's currency decimal separator in formatted amounts, both for the
   ''' Kwota value and the {Kwota}/{KwotaVat} formula placeholders.
   ''' </summary>
   Public SeparatorDziesietny As String = ","
   Public StalaWartosc As String = ""
   Public FormatString As String = ""
   ''' <summary>
   ''' The length limits are enforced only when both are equal and non-zero (see ChkLenght); 0/0
   ''' means no limit.
   ''' </summary>
   Public MinDlugosc As Integer = 0
   Public MaxDlugosc As Integer = 0
   ''' <summary>
   ''' Holds one segment per transfer type, e.g. "[1:ABC][2:XY]". It is read by GetStalaDlaTypu and
   ''' written by SetStalaDlaTypu; FormulaDlaTypuPrzelewu below uses the same layout.
   ''' </summary>
   Public StalaDlaTypuPrzelewu As String = ""
   Public FormulaDlaTypuPrzelewu As String = ""

   Friend Sub New()
     MyBase.New()
   End Sub
   Public Sub New(ByVal lObjDb As CDb)
     Me.New()
     Me.Db = lObjDb
   End Sub
   Friend Sub New(ByVal lObjParent As CBaseDbObject)
     Me.New()
     Parent = lObjParent
   End Sub
   ''' <summary>
   ''' Only a positive id triggers loading; 0 or a negative id leaves a blank object with the
   ''' defaults above.
   ''' </summary>
   Friend Sub New(ByVal lInt32Id As System.Int32)
     Me.New()
     If lInt32Id > 0 Then
       Fill(lInt32Id)
     End If
   End Sub
   ''' <summary>
   ''' Parent is assigned before Fill so that FillObjectFromDb finds it set and does not load a
   ''' second copy of the format from the database.
   ''' </summary>
   Friend Sub New(ByVal lInt32Id As System.Int32, ByVal lObjParent As CBaseDbObject)
     Me.New()
     Me.Parent = lObjParent
     If lInt32Id > 0 Then
       Fill(lInt32Id)
     End If
   End Sub

   Protected Overrides Function TableName() As String
     Return "tbPolaEkspPP"
   End Function

   ''' <summary>
   ''' These column names match the row columns read in FillObjectFromDb and the "@" parameters
   ''' added in SetSqlParams, so a new setting has to be added in all three places.
   ''' </summary>
   Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
     MyBase.SetSqlFields(lTbFields)
     lTbFields.Add("IdFormatuEkspPP")
     lTbFields.Add("TypPola")
     lTbFields.Add("TypWartosci")
     lTbFields.Add("IloscPodpol")
     lTbFields.Add("DlugoscPodpola")
     lTbFields.Add("SeparatorPodpol")
     lTbFields.Add("SeparatorDziesietny")
     lTbFields.Add("StalaWartosc")
     lTbFields.Add("FormatString")
     lTbFields.Add("MinDlugosc")
     lTbFields.Add("MaxDlugosc")
     lTbFields.Add("StalaDlaTypuPrzelewu")
     lTbFields.Add("FormulaDlaTypuPrzelewu")
   End Sub

   ''' <summary>
   ''' The conversions here do not handle DBNull, so every listed column is expected to hold a
   ''' value. TypPola and TypWartosci come back as integers and are turned into the enums by
   ''' implicit conversion.
   ''' </summary>
   Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
     MyBase.FillObjectFromDb(lObjRow)
     ' When no parent was supplied, the owning format is loaded from IdFormatuEkspPP using this
     ' object's Db. GetValueFromPrzelew and the sub-field helpers depend on Parent being a
     ' CFormatEkspPP.
     If IsNothing(Parent) Then
       Parent = New CFormatEkspPP(Db)
       Parent.Fill(CInt(lObjRow("IdFormatuEkspPP")))
     End If
     TypPola = CInt(lObjRow("TypPola"))
     TypWartosci = CInt(lObjRow("TypWartosci"))
     IloscPodpol = CShort(lObjRow("IloscPodpol"))
     DlugoscPodpola = CShort(lObjRow("DlugoscPodpola"))
     SeparatorPodpol = CStr(lObjRow("SeparatorPodpol"))
     SeparatorDziesietny = CStr(lObjRow("SeparatorDziesietny"))
     StalaWartosc = CStr(lObjRow("StalaWartosc"))
     FormatString = CStr(lObjRow("FormatString"))
     MinDlugosc = CInt(lObjRow("MinDlugosc"))
     MaxDlugosc = CInt(lObjRow("MaxDlugosc"))
     StalaDlaTypuPrzelewu = CStr(lObjRow("StalaDlaTypuPrzelewu"))
     FormulaDlaTypuPrzelewu = CStr(lObjRow("FormulaDlaTypuPrzelewu"))
   End Sub

   Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
     MyBase.SetSqlParams(lObjCmd, lCommandType)
     Select Case lCommandType
       Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
         lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdFormatuEkspPP", Parent.Id))
         lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypPola", TypPola))
         lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypWartosci", TypWartosci))
         lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IloscPodpol", IloscPodpol))
         lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DlugoscPodpola", DlugoscPodpola))
         lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SeparatorPodpol", SeparatorPodpol))
         lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SeparatorDziesietny", SeparatorDziesietny))
         lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StalaWartosc", StalaWartosc))
         lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@FormatString", FormatString))
         lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@MinDlugosc", MinDlugosc))
         lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@MaxDlugosc", MaxDlugosc))
         lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@StalaDlaTypuPrzelewu", StalaDlaTypuPrzelewu))
         lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@FormulaDlaTypuPrzelewu", FormulaDlaTypuPrzelewu))
     End Select
   End Sub

   ''' <summary>
   ''' Clears the list first, so repeated calls do not stack items. It then offers the four real
   ''' field types, leaving out Brak.
   ''' </summary>
   Friend Sub FillCboTypPola(ByVal lObjCbo As System.Windows.Forms.ComboBox, Optional ByVal lObjSelectedItem As CListItem = Nothing)
     lObjCbo.Items.Clear()
     lObjCbo.Items.Add(New CListItem(eTypPola.Data, TypPolaAsString(eTypPola.Data)))
     lObjCbo.Items.Add(New CListItem(eTypPola.Numeryczne, TypPolaAsString(eTypPola.Numeryczne)))
     lObjCbo.Items.Add(New CListItem(eTypPola.Tekst, TypPolaAsString(eTypPola.Tekst)))
     lObjCbo.Items.Add(New CListItem(eTypPola.PodpolaTekst, TypPolaAsString(eTypPola.PodpolaTekst)))

     ' The loop has no early exit, so with duplicate ids the last match wins. If no id matches,
     ' the freshly cleared box keeps no selection.
     If Not IsNothing(lObjSelectedItem) Then
       Dim lObjItem As CListItem
       For Each lObjItem In lObjCbo.Items
         If lObjItem.Id = lObjSelectedItem.Id Then
           lObjCbo.SelectedItem = lObjItem
         End If
       Next
     End If
   End Sub

   ''' <summary>
   ''' Gives the display label for a field type. Brak and any unknown value give an empty string.
   ''' </summary>
   Public Function TypPolaAsString(ByVal lTypPola As eTypPola) As String
     Select Case lTypPola
       Case eTypPola.Data
         Return "Data"
       Case eTypPola.Numeryczne
         Return "Numeryczne"
       Case eTypPola.Tekst
         Return "Tekstowe"
       Case eTypPola.PodpolaTekst
         Return "Tekstowe - podzielone na podpola"
     End Select
     Return ""
   End Function

   ''' <summary>
   ''' Offers only the value kinds that suit lTypPola. With the default Brak, every kind except
   ''' TytulPlatnosciSplit and TytulPlatnosciPodatek is listed. If TypWartosci is not in the
   ''' filtered list, the selection loop below finds nothing and the box stays unselected.
   ''' </summary>
   Friend Sub FillCboTypWartosci(ByVal lObjCbo As System.Windows.Forms.ComboBox, Optional ByVal lObjSelectedItem As CListItem = Nothing, Optional ByVal lTypPola As eTypPola = eTypPola.Brak)
     lObjCbo.Items.Clear()
     Select Case lTypPola
       Case eTypPola.Brak
         lObjCbo.Items.Add(New CListItem(eTypWartosci.Stala, TypWartosciAsString(eTypWartosci.Stala)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.DataPrzelewu, TypWartosciAsString(eTypWartosci.DataPrzelewu)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.DataBiezaca, TypWartosciAsString(eTypWartosci.DataBiezaca)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.Kwota, TypWartosciAsString(eTypWartosci.Kwota)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.KwotaWGroszach, TypWartosciAsString(eTypWartosci.KwotaWGroszach)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.KwotaVat, TypWartosciAsString(eTypWartosci.KwotaVat)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.KwotaVatWGroszach, TypWartosciAsString(eTypWartosci.KwotaVatWGroszach)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NrRozliczZlec, TypWartosciAsString(eTypWartosci.NrRozliczZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NrRozliczBenef, TypWartosciAsString(eTypWartosci.NrRozliczBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NrRachunkuZlec, TypWartosciAsString(eTypWartosci.NrRachunkuZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NrRachunkuBenef, TypWartosciAsString(eTypWartosci.NrRachunkuBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NazwaAdresZlec, TypWartosciAsString(eTypWartosci.NazwaAdresZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NazwaZlec, TypWartosciAsString(eTypWartosci.NazwaZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.AdresZlec, TypWartosciAsString(eTypWartosci.AdresZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NazwaAdresBenef, TypWartosciAsString(eTypWartosci.NazwaAdresBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NazwaBenef, TypWartosciAsString(eTypWartosci.NazwaBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.AdresBenef, TypWartosciAsString(eTypWartosci.AdresBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.TytulPlatnosci, TypWartosciAsString(eTypWartosci.TytulPlatnosci)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.Waluta, TypWartosciAsString(eTypWartosci.Waluta)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.KodKrajuZlec, TypWartosciAsString(eTypWartosci.KodKrajuZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.KodKrajuBenef, TypWartosciAsString(eTypWartosci.KodKrajuBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.InfoDod, TypWartosciAsString(eTypWartosci.InfoDod)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.StalaDlaTypuPrzelewu, TypWartosciAsString(eTypWartosci.StalaDlaTypuPrzelewu)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.FormulaDlaTypuPrzelewu, TypWartosciAsString(eTypWartosci.FormulaDlaTypuPrzelewu)))
       ' Date fields can only take the transfer date or the current date.
       Case eTypPola.Data
         lObjCbo.Items.Add(New CListItem(eTypWartosci.DataPrzelewu, TypWartosciAsString(eTypWartosci.DataPrzelewu)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.DataBiezaca, TypWartosciAsString(eTypWartosci.DataBiezaca)))
       ' Numeric fields get constants, amounts, bank numbers, account numbers and the per-type
       ' constant and formula, but no names, addresses or titles.
       Case eTypPola.Numeryczne
         lObjCbo.Items.Add(New CListItem(eTypWartosci.Stala, TypWartosciAsString(eTypWartosci.Stala)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.Kwota, TypWartosciAsString(eTypWartosci.Kwota)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.KwotaWGroszach, TypWartosciAsString(eTypWartosci.KwotaWGroszach)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.KwotaVat, TypWartosciAsString(eTypWartosci.KwotaVat)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.KwotaVatWGroszach, TypWartosciAsString(eTypWartosci.KwotaVatWGroszach)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NrRozliczZlec, TypWartosciAsString(eTypWartosci.NrRozliczZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NrRozliczBenef, TypWartosciAsString(eTypWartosci.NrRozliczBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NrRachunkuZlec, TypWartosciAsString(eTypWartosci.NrRachunkuZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NrRachunkuBenef, TypWartosciAsString(eTypWartosci.NrRachunkuBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.StalaDlaTypuPrzelewu, TypWartosciAsString(eTypWartosci.StalaDlaTypuPrzelewu)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.FormulaDlaTypuPrzelewu, TypWartosciAsString(eTypWartosci.FormulaDlaTypuPrzelewu)))
       Case eTypPola.Tekst
         lObjCbo.Items.Add(New CListItem(eTypWartosci.Stala, TypWartosciAsString(eTypWartosci.Stala)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NrRachunkuZlec, TypWartosciAsString(eTypWartosci.NrRachunkuZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NrRachunkuBenef, TypWartosciAsString(eTypWartosci.NrRachunkuBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NazwaAdresZlec, TypWartosciAsString(eTypWartosci.NazwaAdresZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NazwaZlec, TypWartosciAsString(eTypWartosci.NazwaZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.AdresZlec, TypWartosciAsString(eTypWartosci.AdresZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NazwaAdresBenef, TypWartosciAsString(eTypWartosci.NazwaAdresBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NazwaBenef, TypWartosciAsString(eTypWartosci.NazwaBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.AdresBenef, TypWartosciAsString(eTypWartosci.AdresBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.TytulPlatnosci, TypWartosciAsString(eTypWartosci.TytulPlatnosci)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.Waluta, TypWartosciAsString(eTypWartosci.Waluta)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.KodKrajuZlec, TypWartosciAsString(eTypWartosci.KodKrajuZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.KodKrajuBenef, TypWartosciAsString(eTypWartosci.KodKrajuBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.InfoDod, TypWartosciAsString(eTypWartosci.InfoDod)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.StalaDlaTypuPrzelewu, TypWartosciAsString(eTypWartosci.StalaDlaTypuPrzelewu)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.FormulaDlaTypuPrzelewu, TypWartosciAsString(eTypWartosci.FormulaDlaTypuPrzelewu)))
       ' Sub-field fields get only text that CreatePodpola or Create4PodpolaNazwaAdres can cut.
       ' Account numbers, currency and country codes are not offered here.
       Case eTypPola.PodpolaTekst
         lObjCbo.Items.Add(New CListItem(eTypWartosci.Stala, TypWartosciAsString(eTypWartosci.Stala)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NazwaAdresZlec, TypWartosciAsString(eTypWartosci.NazwaAdresZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NazwaZlec, TypWartosciAsString(eTypWartosci.NazwaZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.AdresZlec, TypWartosciAsString(eTypWartosci.AdresZlec)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NazwaAdresBenef, TypWartosciAsString(eTypWartosci.NazwaAdresBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.NazwaBenef, TypWartosciAsString(eTypWartosci.NazwaBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.AdresBenef, TypWartosciAsString(eTypWartosci.AdresBenef)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.TytulPlatnosci, TypWartosciAsString(eTypWartosci.TytulPlatnosci)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.InfoDod, TypWartosciAsString(eTypWartosci.InfoDod)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.StalaDlaTypuPrzelewu, TypWartosciAsString(eTypWartosci.StalaDlaTypuPrzelewu)))
         lObjCbo.Items.Add(New CListItem(eTypWartosci.FormulaDlaTypuPrzelewu, TypWartosciAsString(eTypWartosci.FormulaDlaTypuPrzelewu)))
     End Select

     If Not IsNothing(lObjSelectedItem) Then
       Dim lObjItem As CListItem
       For Each lObjItem In lObjCbo.Items
         If lObjItem.Id = lObjSelectedItem.Id Then
           lObjCbo.SelectedItem = lObjItem
         End If
       Next
     End If
   End Sub

   ''' <summary>
   ''' Gives the display label for a value kind, covering all 26 members; any other value gives an
   ''' empty string.
   ''' </summary>
   Public Function TypWartosciAsString(ByVal lTyp As eTypWartosci) As String
     Select Case lTyp
       Case eTypWartosci.Stala : Return "Stała wartość"
       Case eTypWartosci.DataPrzelewu : Return "Data przelewu"
       Case eTypWartosci.DataBiezaca : Return "Bieżąca data"
       Case eTypWartosci.Kwota : Return "Kwota przelewu w zł"
       Case eTypWartosci.KwotaWGroszach : Return "Kwota przelewu w groszach"
       Case eTypWartosci.KwotaVat : Return "Kwota vat w zł"
       Case eTypWartosci.KwotaVatWGroszach : Return "Kwota vat w groszach"
       Case eTypWartosci.NrRozliczZlec : Return "Nr rozliczeniowy banku zleceniodawcy"
       Case eTypWartosci.NrRozliczBenef : Return "Nr rozliczeniowy banku beneficjenta"
       Case eTypWartosci.NrRachunkuZlec : Return "Nr rachunku zleceniodawcy (NRB)"
       Case eTypWartosci.NrRachunkuBenef : Return "Nr rachunku beneficjenta (NRB)"
       Case eTypWartosci.NazwaAdresZlec : Return "Nazwa i adres zleceniodawcy"
       Case eTypWartosci.NazwaZlec : Return "Nazwa zleceniodawcy"
       Case eTypWartosci.AdresZlec : Return "Adres zleceniodawcy"
       Case eTypWartosci.NazwaAdresBenef : Return "Nazwa i adres beneficjenta"
       Case eTypWartosci.NazwaBenef : Return "Nazwa beneficjenta"
       Case eTypWartosci.AdresBenef : Return "Adres beneficjenta"
       Case eTypWartosci.TytulPlatnosci : Return "Tytuł płatności"
       Case eTypWartosci.Waluta : Return "Kod waluty (PLN)"
       Case eTypWartosci.KodKrajuZlec : Return "Kod kraju zleceniodawcy (PL)"
       Case eTypWartosci.KodKrajuBenef : Return "Kod kraju beneficjenta (PL)"
       Case eTypWartosci.TytulPlatnosciSplit : Return "Tytuł płatności (split p.)"
       Case eTypWartosci.TytulPlatnosciPodatek : Return "Tytuł płatności (podatek)"
       Case eTypWartosci.InfoDod : Return "Informacja dodatkowa"
       Case eTypWartosci.StalaDlaTypuPrzelewu : Return "Stała wartość zależna od typu przelewu"
       Case eTypWartosci.FormulaDlaTypuPrzelewu : Return "Formuła zależna od typu przelewu"
     End Select
     Return ""
   End Function

   ''' <summary>
   ''' Builds this field's exported text for one transfer. The Select picks and shapes the source
   ''' value, and every branch's result then goes through ChkLenght. Parent must be a CFormatEkspPP,
   ''' or the CType fails.
   ''' </summary>
   Public Function GetValueFromPrzelew(ByVal lObjPoleceniePrzelewu As CPoleceniePrzelewu) As String
     Dim lStrValue As String = ""
     Dim lObjFormat As CFormatEkspPP = CType(Me.Parent, CFormatEkspPP)
     'Sprawdzenie rodzaju wartości
     Select Case TypWartosci
       ' The configured constant loses the format's text and field separators, so it cannot break
       ' the record layout.
       Case eTypWartosci.Stala
         lStrValue = BezSeparatora(Me.StalaWartosc, lObjFormat.SeparatorTekstu)
         lStrValue = BezSeparatora(lStrValue, lObjFormat.SeparatorPol)
       Case eTypWartosci.DataPrzelewu
         ' Dates use this field's FormatString through VB Format. DataBiezaca below does the same
         ' with the moment of export instead of the transfer date.
         lStrValue = Format(lObjPoleceniePrzelewu.DataPrzelewu, Me.FormatString)
       Case eTypWartosci.DataBiezaca
         lStrValue = Format(Now, Me.FormatString)
       Case eTypWartosci.Kwota
         ' Example with a culture whose decimal separator is ",": FormatString "0.00" and Kwota
         ' 1234.5 give "1234,50". With SeparatorDziesietny "." this becomes "1234.50".
         lStrValue = Format(lObjPoleceniePrzelewu.Kwota, Me.FormatString).Replace(System.Windows.Forms.Application.CurrentCulture.NumberFormat.CurrencyDecimalSeparator, SeparatorDziesietny)
       Case eTypWartosci.KwotaWGroszach
         ' The amount is multiplied by 100 and formatted with no decimals, e.g. 1234.5 gives
         ' "123450". The culture separator and SeparatorDziesietny play no part here.
         lStrValue = Format(lObjPoleceniePrzelewu.Kwota * 100, "0")
       Case eTypWartosci.NrRozliczZlec
         ' Bank numbers, account numbers, currency and country codes are copied as they are,
         ' without removing any separators.
         lStrValue = lObjPoleceniePrzelewu.NrBankuZlec
       Case eTypWartosci.NrRozliczBenef
         lStrValue = lObjPoleceniePrzelewu.NrBankuBenef
       Case eTypWartosci.NrRachunkuZlec
         lStrValue = lObjPoleceniePrzelewu.NrRachunkuZlec
       Case eTypWartosci.NrRachunkuBenef
         lStrValue = lObjPoleceniePrzelewu.NrRachunkuBenef
       Case eTypWartosci.NazwaAdresZlec
         ' In sub-field mode with exactly four sub-fields, name and address are laid out
         ' separately, two sub-fields each. Any other count cuts the combined name-and-address
         ' text evenly.
         If Me.TypPola = eTypPola.PodpolaTekst Then
           If Me.IloscPodpol = 4 Then
             lStrValue = Create4PodpolaNazwaAdres(lObjPoleceniePrzelewu.NazwaZlec, lObjPoleceniePrzelewu.AdresZlec)
           Else
             lStrValue = CreatePodpola(lObjPoleceniePrzelewu.NazwaAdresZlec)
           End If
         Else
           ' Outside sub-field mode, free text only loses the format's text separator and then its
           ' field separator. The same two steps repeat in the branches below.
           lStrValue = BezSeparatora(lObjPoleceniePrzelewu.NazwaAdresZlec, lObjFormat.SeparatorTekstu)
           lStrValue = BezSeparatora(lStrValue, lObjFormat.SeparatorPol)
         End If
       Case eTypWartosci.NazwaZlec
         If Me.TypPola = eTypPola.PodpolaTekst Then
           lStrValue = CreatePodpola(lObjPoleceniePrzelewu.NazwaZlec)
         Else
           lStrValue = BezSeparatora(lObjPoleceniePrzelewu.NazwaZlec, lObjFormat.SeparatorTekstu)
           lStrValue = BezSeparatora(lStrValue, lObjFormat.SeparatorPol)
         End If
       Case eTypWartosci.AdresZlec
         If Me.TypPola = eTypPola.PodpolaTekst Then
           lStrValue = CreatePodpola(lObjPoleceniePrzelewu.AdresZlec)
         Else
           lStrValue = BezSeparatora(lObjPoleceniePrzelewu.AdresZlec, lObjFormat.SeparatorTekstu)
           lStrValue = BezSeparatora(lStrValue, lObjFormat.SeparatorPol)
         End If
       Case eTypWartosci.NazwaAdresBenef
         If Me.TypPola = eTypPola.PodpolaTekst Then
           If Me.IloscPodpol = 4 Then
             lStrValue = Create4PodpolaNazwaAdres(lObjPoleceniePrzelewu.NazwaBenef, lObjPoleceniePrzelewu.AdresBenef)
           Else
             lStrValue = CreatePodpola(lObjPoleceniePrzelewu.NazwaAdresBenef)
           End If
         Else
           lStrValue = BezSeparatora(lObjPoleceniePrzelewu.NazwaAdresBenef, lObjFormat.SeparatorTekstu)
           lStrValue = BezSeparatora(lStrValue, lObjFormat.SeparatorPol)
         End If
       Case eTypWartosci.NazwaBenef
         If Me.TypPola = eTypPola.PodpolaTekst Then
           lStrValue = CreatePodpola(lObjPoleceniePrzelewu.NazwaBenef)
         Else
           lStrValue = BezSeparatora(lObjPoleceniePrzelewu.NazwaBenef, lObjFormat.SeparatorTekstu)
           lStrValue = BezSeparatora(lStrValue, lObjFormat.SeparatorPol)
         End If
       Case eTypWartosci.AdresBenef
         If Me.TypPola = eTypPola.PodpolaTekst Then
           lStrValue = CreatePodpola(lObjPoleceniePrzelewu.AdresBenef)
         Else
           lStrValue = BezSeparatora(lObjPoleceniePrzelewu.AdresBenef, lObjFormat.SeparatorTekstu)
           lStrValue = BezSeparatora(lStrValue, lObjFormat.SeparatorPol)
         End If
       Case eTypWartosci.TytulPlatnosci
         If Me.TypPola = eTypPola.PodpolaTekst Then
           lStrValue = CreatePodpola(lObjPoleceniePrzelewu.TytulPlatnosci)
         Else
           lStrValue = BezSeparatora(lObjPoleceniePrzelewu.TytulPlatnosci, lObjFormat.SeparatorTekstu)
           lStrValue = BezSeparatora(lStrValue, lObjFormat.SeparatorPol)
         End If
       Case eTypWartosci.Waluta
         lStrValue = lObjPoleceniePrzelewu.Waluta
       Case eTypWartosci.KodKrajuZlec
         lStrValue = lObjPoleceniePrzelewu.KodKrajuZlec
       Case eTypWartosci.KodKrajuBenef
         lStrValue = lObjPoleceniePrzelewu.KodKrajuBenef
       Case eTypWartosci.TytulPlatnosciSplit
         'tylko przelewy split pay
       Case eTypWartosci.TytulPlatnosciPodatek
         'tylko przelewy pit i zus
       Case eTypWartosci.InfoDod
         If Me.TypPola = eTypPola.PodpolaTekst Then
           ' In sub-field mode the text is not cut into sub-fields, but it loses the format's
           ' text and field separators like any other text.
           lStrValue = BezSeparatora(BezSeparatora(lObjPoleceniePrzelewu.InfoDod, lObjFormat.SeparatorTekstu), lObjFormat.SeparatorPol)
         Else
           lStrValue = BezSeparatora(lObjPoleceniePrzelewu.InfoDod, lObjFormat.SeparatorTekstu)
           lStrValue = BezSeparatora(lStrValue, lObjFormat.SeparatorPol)
         End If
       ' Outside sub-field mode, only the text separator is removed from the per-type constant. In
       ' sub-field mode, CreatePodpola also strips the field and sub-field separators before
       ' cutting.
       Case eTypWartosci.StalaDlaTypuPrzelewu
         lStrValue = Me.GetStalaDlaTypu(lObjPoleceniePrzelewu.Typ)
         lStrValue = BezSeparatora(lStrValue, lObjFormat.SeparatorTekstu)
         If (Me.TypPola = eTypPola.PodpolaTekst) Then
           lStrValue = CreatePodpola(lStrValue)
         End If
       Case eTypWartosci.FormulaDlaTypuPrzelewu
         ' The formula result is shaped the same way as the per-type constant above.
         lStrValue = WyliczFormule(lObjPoleceniePrzelewu)
         lStrValue = BezSeparatora(lStrValue, lObjFormat.SeparatorTekstu)
         If (Me.TypPola = eTypPola.PodpolaTekst) Then
           lStrValue = CreatePodpola(lStrValue)
         End If
     End Select

     ' Applied to every branch. It only changes Tekst and PodpolaTekst fields, and only those with
     ' equal MinDlugosc and MaxDlugosc.
     lStrValue = ChkLenght(lStrValue)
     Return lStrValue
   End Function

   ''' <summary>
   ''' Takes the formula stored for this transfer's type and substitutes each {name} placeholder
   ''' with the transfer's data. Placeholders not listed stay as literal text, and a type with no
   ''' formula yields "".
   ''' </summary>
   Private Function WyliczFormule(ByVal lObjPoleceniePrzelewu As CPoleceniePrzelewu) As String
     Dim lStrValue As String = ""
     Dim lStrFormula As String = GetFormulaDlaTypu(lObjPoleceniePrzelewu.Typ)
     lStrValue = lStrFormula
     ' The date goes through CStr, so it follows the current culture's default date text rather
     ' than FormatString.
     lStrValue = lStrValue.Replace("{DataPrzelewu}", CStr(lObjPoleceniePrzelewu.DataPrzelewu))
     lStrValue = lStrValue.Replace("{NumerZlec}", lObjPoleceniePrzelewu.NumerZlec)
     lStrValue = lStrValue.Replace("{NazwaZlec}", lObjPoleceniePrzelewu.NazwaZlec)
     lStrValue = lStrValue.Replace("{AdresZlec}", lObjPoleceniePrzelewu.AdresZlec)
     lStrValue = lStrValue.Replace("{NrRachunkuZlec}", lObjPoleceniePrzelewu.NrRachunkuZlec)
     lStrValue = lStrValue.Replace("{NumerBenef}", lObjPoleceniePrzelewu.NumerBenef)
     lStrValue = lStrValue.Replace("{NazwaBenef}", lObjPoleceniePrzelewu.NazwaBenef)
     lStrValue = lStrValue.Replace("{AdresBenef}", lObjPoleceniePrzelewu.AdresBenef)
     lStrValue = lStrValue.Replace("{NrRachunkuBenef}", lObjPoleceniePrzelewu.NrRachunkuBenef)
     lStrValue = lStrValue.Replace("{TytulPlatnosci}", lObjPoleceniePrzelewu.TytulPlatnosci)
     ' Amounts in a formula reuse this field's FormatString and SeparatorDziesietny, just like the
     ' Kwota value kind.
     lStrValue = lStrValue.Replace("{Kwota}", Format(lObjPoleceniePrzelewu.Kwota, Me.FormatString).Replace(System.Windows.Forms.Application.CurrentCulture.NumberFormat.CurrencyDecimalSeparator, SeparatorDziesietny))
     lStrValue = lStrValue.Replace("{KwotaWGroszach}", Format(lObjPoleceniePrzelewu.Kwota * 100, "0"))
     lStrValue = lStrValue.Replace("{KwotaVat}", Format(lObjPoleceniePrzelewu.KwotaVat, Me.FormatString).Replace(System.Windows.Forms.Application.CurrentCulture.NumberFormat.CurrencyDecimalSeparator, SeparatorDziesietny))
     lStrValue = lStrValue.Replace("{KwotaVatWGroszach}", Format(lObjPoleceniePrzelewu.KwotaVat * 100, "0"))
     lStrValue = lStrValue.Replace("{NrDokumentu}", lObjPoleceniePrzelewu.NrDokumentu)
     Return lStrValue
   End Function

   ''' <summary>
   ''' Finds the segment "[n:" for n = CInt(lTyp) and returns the text up to the next "]". For
   ''' example, "[1:ABC][2:XY]" with type 2 gives start 7+3 = 10, end 12 and the result "XY". A
   ''' missing type or a missing "]" gives "".
   ''' </summary>
   Public Function GetFormulaDlaTypu(ByVal lTyp As CPoleceniePrzelewu.eTyp) As String
     Dim lStrValue As String = ""
     Dim lLngStartIdx As Integer = -1, lLngEndIdx As Integer = -1

     If Len(Me.FormulaDlaTypuPrzelewu) > 0 Then
       'prosta wartość tekstowa 
       lLngStartIdx = FormulaDlaTypuPrzelewu.IndexOf("[" & CInt(lTyp) & ":")
       If lLngStartIdx > -1 Then
         lLngStartIdx = lLngStartIdx + Len("[" & CInt(lTyp) & ":")
         lLngEndIdx = FormulaDlaTypuPrzelewu.IndexOf("]", lLngStartIdx)
         If lLngEndIdx >= lLngStartIdx Then
           lStrValue = FormulaDlaTypuPrzelewu.Substring(lLngStartIdx, lLngEndIdx - lLngStartIdx)
         End If
       End If
     End If
     Return lStrValue
   End Function

   ''' <summary>
   ''' Replaces the text of an existing segment, or appends a new one. For example, setting type 1
   ''' to "Q" in "[1:ABC][2:XY]" keeps the "]" and gives "[1:Q][2:XY]". A stored value must not
   ''' contain "]", or it is cut short when read back.
   ''' </summary>
   Public Sub SetFormulaDlaTypu(ByVal lTyp As CPoleceniePrzelewu.eTyp, ByVal lStrValue As String)
     Dim lLngStartIdx As Integer = -1, lLngEndIdx As Integer = -1

     lLngStartIdx = FormulaDlaTypuPrzelewu.IndexOf("[" & CInt(lTyp) & ":")
     If lLngStartIdx > -1 Then
       lLngStartIdx = lLngStartIdx + Len("[" & CInt(lTyp) & ":")
       lLngEndIdx = FormulaDlaTypuPrzelewu.IndexOf("]", lLngStartIdx)
       If lLngEndIdx >= lLngStartIdx Then
         ' If the segment's closing "]" is missing, nothing is changed.
         FormulaDlaTypuPrzelewu = FormulaDlaTypuPrzelewu.Substring(0, lLngStartIdx) & lStrValue & FormulaDlaTypuPrzelewu.Substring(lLngEndIdx)
       End If
     Else
       FormulaDlaTypuPrzelewu &= "[" & CInt(lTyp) & ":" & lStrValue & "]"
     End If
   End Sub

   ''' <summary>
   ''' Same lookup as GetFormulaDlaTypu, but reads StalaDlaTypuPrzelewu.
   ''' </summary>
   Public Function GetStalaDlaTypu(ByVal lTyp As CPoleceniePrzelewu.eTyp) As String
     Dim lStrValue As String = ""
     Dim lLngStartIdx As Integer = -1, lLngEndIdx As Integer = -1

     If Len(Me.StalaDlaTypuPrzelewu) > 0 Then
       'prosta wartość tekstowa 
       lLngStartIdx = StalaDlaTypuPrzelewu.IndexOf("[" & CInt(lTyp) & ":")
       If lLngStartIdx > -1 Then
         lLngStartIdx = lLngStartIdx + Len("[" & CInt(lTyp) & ":")
         lLngEndIdx = StalaDlaTypuPrzelewu.IndexOf("]", lLngStartIdx)
         If lLngEndIdx >= lLngStartIdx Then
           lStrValue = StalaDlaTypuPrzelewu.Substring(lLngStartIdx, lLngEndIdx - lLngStartIdx)
         End If
       End If
     End If
     Return lStrValue
   End Function

   ''' <summary>
   ''' Same update rules as SetFormulaDlaTypu, but on StalaDlaTypuPrzelewu.
   ''' </summary>
   Public Sub SetStalaDlaTypu(ByVal lTyp As CPoleceniePrzelewu.eTyp, ByVal lStrValue As String)
     Dim lLngStartIdx As Integer = -1, lLngEndIdx As Integer = -1

     lLngStartIdx = StalaDlaTypuPrzelewu.IndexOf("[" & CInt(lTyp) & ":")
     If lLngStartIdx > -1 Then
       lLngStartIdx = lLngStartIdx + Len("[" & CInt(lTyp) & ":")
       lLngEndIdx = StalaDlaTypuPrzelewu.IndexOf("]", lLngStartIdx)
       If lLngEndIdx >= lLngStartIdx Then
         StalaDlaTypuPrzelewu = StalaDlaTypuPrzelewu.Substring(0, lLngStartIdx) & lStrValue & StalaDlaTypuPrzelewu.Substring(lLngEndIdx)
       End If
     Else
       StalaDlaTypuPrzelewu &= "[" & CInt(lTyp) & ":" & lStrValue & "]"
     End If
   End Sub

   ''' <summary>
   ''' Makes exactly four sub-fields: name part 1, name part 2, address part 1 and address part 2,
   ''' each at most DlugoscPodpola long. With width 35 and a 50-character name, the name gives 35
   ''' and 15 characters. Text past twice the width is dropped, and empty input still gives "|||".
   ''' </summary>
   Private Function Create4PodpolaNazwaAdres(ByVal lStrNazwa As String, ByVal lStrAdres As String) As String
     Dim lStrValue As String = ""
     Dim lObjFormat As CFormatEkspPP = CType(Me.Parent, CFormatEkspPP)
     lStrNazwa = BezSeparatora(lStrNazwa, lObjFormat.SeparatorTekstu)
     lStrNazwa = BezSeparatora(lStrNazwa, lObjFormat.SeparatorPol)
     ' The format's separators and the sub-field separator are removed first, so data cannot shift
     ' the four sub-field boundaries.
     lStrNazwa = lStrNazwa.Replace(Me.SeparatorPodpol, "")
     lStrAdres = BezSeparatora(lStrAdres, lObjFormat.SeparatorTekstu)
     lStrAdres = BezSeparatora(lStrAdres, lObjFormat.SeparatorPol)
     lStrAdres = lStrAdres.Replace(Me.SeparatorPodpol, "")
     lStrValue = Mid(lStrNazwa, 1, Me.DlugoscPodpola)
     lStrValue &= Me.SeparatorPodpol & Mid(lStrNazwa, Me.DlugoscPodpola + 1, Me.DlugoscPodpola)
     lStrValue &= Me.SeparatorPodpol & Mid(lStrAdres, 1, Me.DlugoscPodpola)
     lStrValue &= Me.SeparatorPodpol & Mid(lStrAdres, Me.DlugoscPodpola + 1, Me.DlugoscPodpola)

     Return lStrValue
   End Function

   ''' <summary>
   ''' Cuts the cleaned text into IloscPodpol pieces of DlugoscPodpola characters, joined by
   ''' SeparatorPodpol. For example, 3 sub-fields of width 5 turn "ABCDEFGHIJKL" into
   ''' "ABCDE|FGHIJ|KL" and "ABC" into "ABC||". No space padding is added, and text beyond the last
   ''' sub-field is dropped.
   ''' </summary>
   Private Function CreatePodpola(ByVal lStr As String) As String
     Dim lStrValue As String = ""
     Dim lObjFormat As CFormatEkspPP = CType(Me.Parent, CFormatEkspPP)
     'Podział na podpola i odpowiednie dopełnienie spacjami
     Dim lLngI As Integer = 0
     Dim lLngDlugosc As Integer = 1
     'najpierw usunięcie separatorów
     lStr = BezSeparatora(lStr, lObjFormat.SeparatorTekstu)
     lStr = BezSeparatora(lStr, lObjFormat.SeparatorPol)
     ' Separators are removed before cutting, so a separator character in the data cannot add an
     ' extra field or sub-field or shift the boundaries.
     lStr = lStr.Replace(Me.SeparatorPodpol, "")
     'przeliczenie podpól
     For lLngI = 1 To Me.IloscPodpol
       ' The separator is added only after non-empty output, so empty input gives "" rather than a
       ' row of separators. IloscPodpol 0 also gives "".
       If lStrValue <> "" Then
         lStrValue = lStrValue & Me.SeparatorPodpol
       End If

       ' Mid past the end of the text returns "", so short text yields empty trailing sub-fields
       ' instead of an error.
       lStrValue = lStrValue & Mid(lStr, lLngDlugosc, Me.DlugoscPodpola)
       lLngDlugosc = lLngDlugosc + Me.DlugoscPodpola
     Next
     Return lStrValue
   End Function

   ''' <summary>
   ''' lStr without lStrSeparator. A format may leave its text or field separator empty, and an
   ''' empty string cannot be replaced, so lStr then comes back as it is.
   ''' </summary>
   Private Shared Function BezSeparatora(ByVal lStr As String, ByVal lStrSeparator As String) As String
     If lStrSeparator = "" Then Return lStr
     Return lStr.Replace(lStrSeparator, "")
   End Function

   ''' <summary>
   ''' Returns the value unchanged; the argument is never modified, despite ByRef.
   ''' </summary>
   Private Function ChkLenght(ByRef lStrValue As String) As String
     ' Not binds more loosely than =, so this reads as "neither Tekst nor PodpolaTekst". Date and
     ' numeric fields therefore skip every length rule.
     If Not Me.TypPola = eTypPola.Tekst And Not Me.TypPola = eTypPola.PodpolaTekst Then
       Return lStrValue
     ElseIf Me.MinDlugosc = 0 And Me.MaxDlugosc = 0 Then
       Return lStrValue
     ElseIf Me.MinDlugosc = Me.MaxDlugosc And Len(lStrValue) < Me.MaxDlugosc Then
       'pole stałej długości
       Return lStrValue.PadRight(Me.MinDlugosc)
     ElseIf Me.MinDlugosc = Me.MaxDlugosc And Len(lStrValue) > Me.MaxDlugosc Then
       Return Left(lStrValue, Me.MaxDlugosc)
     Else
       Return lStrValue
     End If
   End Function

 End Class
