''' <summary>
''' Holds the settings of one rent-document type: its symbol, linked document and VAT registers,
''' payment method and term, VAT and bookkeeping period rules, and KSeF flags. The inherited
''' persistence code drives it through the overrides here. SetSqlFields names the columns,
''' SetSqlParams supplies their values on insert and update, and FillObjectFromDb reads a row back.
''' SetXmlNode and FillObjectFromXml carry the same values through XML. Linked objects are stored
''' only by their Id: a missing link becomes DBNull or an empty element, and reading it back builds
''' a new object for that id. CreateDefaultValues seeds six types into an empty table, and the
''' remaining shared and instance helpers map the enums to combo-box entries and KSeF codes.
''' </summary>
Public Class CTypDokumentuCzynszowego
    Inherits CBaseDbItemSort
    ''' <summary>
    ''' These numbers are what the IdTypu column and the IdTypu XML element hold, and reading
    ''' converts the stored integer straight back to this enum, so renumbering a member changes the
    ''' meaning of saved rows.
    ''' </summary>
    Public Enum eTypDokumentuCzynszowego
        Naliczenie = 0
        Rozliczenie = 1
        FakturaVat = 2
        FakturaVatKorekta = 3
        Rachunek = 4
    End Enum

    ''' <summary>
    ''' With no explicit values the members number 0 to 3 in order, and these numbers are what the
    ''' VatOkres column stores; the field default OkresKsiegowy is therefore 1.
    ''' </summary>
    Public Enum eVatOkres
        TerminPlatnosci
        OkresKsiegowy
        DataDokumentu
        DataSprzedazy
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, so members that share a name with eVatOkres also share its number
    ''' (OkresKsiegowy 1, DataDokumentu 2, DataSprzedazy 3), and 0 is not a named value here.
    ''' </summary>
    Public Enum EKsiegiOkres
        OkresKsiegowy = 1
        DataDokumentu
        DataSprzedazy
    End Enum
    ''' <summary>
    ''' The initial values below are what a new, unfilled object persists; Fill replaces all of them
    ''' with the stored values.
    ''' </summary>
    Private mvarSymbol As String = ""
    Private mvarRejestrDokumentow As CRejestrDokumentow
    Private mvarRejestrVat As CRejestrVat
    Private mvarTypDokumentuCzynszowego As eTypDokumentuCzynszowego = eTypDokumentuCzynszowego.Naliczenie
    ''' <summary>
    ''' A new type defaults to a 30-day payment term, the same figure CreateDefaultValues gives
    ''' every seeded type.
    ''' </summary>
    Private mvarDniTerminuPlatnosci As Integer = 30
    Private mvarZaliczka As CApp.YesNo = CApp.YesNo.No
    Private mvarAutoNumer As CApp.YesNo = CApp.YesNo.Yes
    Private mvarSposobZaplaty As CSposobZaplaty
    Private mvarVatOd As CApp.eVatOd = CApp.eVatOd.Netto
    Private mvarTypDokumentuPozaksiegowego As CTypDokumentuPozaksiegowego
    Private mvarVatTerminPlatnosci As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' These public fields are persisted exactly like the private ones, in SetSqlParams,
    ''' FillObjectFromDb and both XML methods, but callers read and write them directly, with no
    ''' property in between.
    ''' </summary>
    Public SymbolRejestruEksport As String = ""
    Public Dopisek As String = ""
    Public JPK_TypDokumentu As String = ""
    Public ZnacznikKsef As CDokumentVat.EZnacznikKsef = CDokumentVat.EZnacznikKsef.Bfk
    Public Ksef As CApp.YesNo = CApp.YesNo.No
    Private mvarVatOkres As eVatOkres = eVatOkres.OkresKsiegowy
    Public KsiegiOkres As EKsiegiOkres = EKsiegiOkres.OkresKsiegowy
    ''' <summary>
    ''' Only defaults are set here; no database or parent is assigned.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' This form is used when the object is saved or filled through a given database;
    ''' CreateDefaultValues and FillObjectFromDb's linked objects are built this way.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        MyBase.New()
        Db = lObjDb
    End Sub
    ''' <summary>
    ''' An id of zero or less skips Fill and leaves an unsaved object with the field defaults.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        MyBase.New()
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill runs, so it is already in place while the row is loaded.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        MyBase.New()
        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub
    ''' <summary>
    ''' The same name is used in CreateDefaultValues to check whether the table is empty.
    ''' </summary>
    Protected Overrides Function TableName() As String
        TableName = "tbTypyDokumentowCzynszowych"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Typ dokumentu czynszowego"
    End Function
    ''' <summary>
    ''' Base columns come first; each name added here has a parameter with the same name prefixed by
    ''' @ in SetSqlParams.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add(("Symbol"))
        lTbFields.Add(("IdRejestruDokumentow"))
        lTbFields.Add(("IdRejestruVat"))
        lTbFields.Add(("DniTerminuPlatnosci"))
        lTbFields.Add(("Zaliczka"))
        lTbFields.Add(("IdTypu"))
        lTbFields.Add(("AutoNumer"))
        lTbFields.Add(("IdSposobuZaplaty"))
        lTbFields.Add(("VatOd"))
        lTbFields.Add(("IdTypuDokumentuPozaksiegowego"))
        lTbFields.Add(("VatTerminPlatnosci"))
        lTbFields.Add(("VatOkres"))
        lTbFields.Add(("SymbolRejestruEksport"))
        lTbFields.Add(("Dopisek"))
        lTbFields.Add(("JPK_TypDokumentu"))
        lTbFields.Add(("ZnacznikKsef"))
        lTbFields.Add(("Ksef"))
        lTbFields.Add(("KsiegiOkres"))
    End Sub
    ''' <summary>
    ''' Values are added only for insert and update; any other command type gets just the base
    ''' parameters. Enum and YesNo fields are passed as enum values.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@Symbol"), (mvarSymbol)))
                ' A missing linked object is sent as DBNull, so the column becomes NULL rather
                ' than 0, and FillObjectFromDb turns that NULL back into Nothing. The same rule
                ' holds for the other three links below.
                If Not IsNothing(mvarRejestrDokumentow) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@IdRejestruDokumentow"), (mvarRejestrDokumentow.Id)))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@IdRejestruDokumentow"), (System.DBNull.Value)))
                End If
                If Not IsNothing(mvarRejestrVat) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@IdRejestruVat"), (mvarRejestrVat.Id)))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@IdRejestruVat"), (System.DBNull.Value)))
                End If
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@DniTerminuPlatnosci"), (mvarDniTerminuPlatnosci)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@Zaliczka"), (mvarZaliczka)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@IdTypu"), (mvarTypDokumentuCzynszowego)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@AutoNumer"), (mvarAutoNumer)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@VatOd"), (mvarVatOd)))
                If Not IsNothing(mvarSposobZaplaty) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@IdSposobuZaplaty"), (mvarSposobZaplaty.Id)))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@IdSposobuZaplaty"), (System.DBNull.Value)))
                End If
                If Not IsNothing(mvarTypDokumentuPozaksiegowego) Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@IdTypuDokumentuPozaksiegowego"), (mvarTypDokumentuPozaksiegowego.Id)))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@IdTypuDokumentuPozaksiegowego"), (System.DBNull.Value)))
                End If

                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@VatTerminPlatnosci"), (mvarVatTerminPlatnosci)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@VatOkres"), (mvarVatOkres)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@SymbolRejestruEksport"), (SymbolRejestruEksport)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@Dopisek"), (Dopisek)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@JPK_TypDokumentu"), (JPK_TypDokumentu)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@ZnacznikKsef"), (ZnacznikKsef)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@Ksef"), (Ksef)))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(("@KsiegiOkres"), (KsiegiOkres)))
        End Select
    End Sub
    ''' <summary>
    ''' Only the four link-id columns are checked for DBNull; every other column is assigned
    ''' straight to a typed field, so each must hold a value convertible to that field's type.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarSymbol = lObjRow("Symbol")
        ' Each non-null id yields a new object on the same Db, filled from its own table, so
        ' loading one type also loads up to four linked records.
        If Not IsDBNull(lObjRow("IdRejestruDokumentow")) Then
            mvarRejestrDokumentow = New CRejestrDokumentow(Db)
            mvarRejestrDokumentow.Fill(lObjRow("IdRejestruDokumentow"))
        Else
            mvarRejestrDokumentow = Nothing
        End If
        If Not IsDBNull(lObjRow("IdRejestruVat")) Then
            mvarRejestrVat = New CRejestrVat(Db)
            mvarRejestrVat.Fill(lObjRow("IdRejestruVat"))
        Else
            mvarRejestrVat = Nothing
        End If
        mvarDniTerminuPlatnosci = lObjRow("DniTerminuPlatnosci")
        mvarZaliczka = lObjRow("Zaliczka")
        ' The stored integer is converted implicitly to the enum, so a number outside the defined
        ' members is accepted as is.
        mvarTypDokumentuCzynszowego = lObjRow("IdTypu")
        mvarAutoNumer = lObjRow("AutoNumer")
        mvarVatOd = lObjRow("VatOd")
        If Not IsDBNull(lObjRow("IdSposobuZaplaty")) Then
            mvarSposobZaplaty = New CSposobZaplaty(Db)
            mvarSposobZaplaty.Fill(lObjRow("IdSposobuZaplaty"))
        Else
            mvarSposobZaplaty = Nothing
        End If
        If Not IsDBNull(lObjRow("IdTypuDokumentuPozaksiegowego")) Then
            mvarTypDokumentuPozaksiegowego = New CTypDokumentuPozaksiegowego(Db)
            mvarTypDokumentuPozaksiegowego.Fill(lObjRow("IdTypuDokumentuPozaksiegowego"))
        Else
            mvarTypDokumentuPozaksiegowego = Nothing
        End If
        mvarVatTerminPlatnosci = lObjRow("VatTerminPlatnosci")
        mvarVatOkres = lObjRow("VatOkres")
        SymbolRejestruEksport = lObjRow("SymbolRejestruEksport")
        Dopisek = lObjRow("Dopisek")
        JPK_TypDokumentu = lObjRow("JPK_TypDokumentu")
        ZnacznikKsef = lObjRow("ZnacznikKsef")
        Ksef = lObjRow("Ksef")
        KsiegiOkres = lObjRow("KsiegiOkres")
    End Sub
    ''' <summary>
    ''' Every element read here up to IdTypuDokumentuPozaksiegowego must be present; the later
    ''' settings are read only when present. XmlElement's indexer returns Nothing for a missing
    ''' child, and .InnerText then throws. The elements read here are the ones SetXmlNode writes.
    ''' </summary>
    Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        mvarSymbol = lObjXmlElement("Symbol").InnerText
        ' SetXmlNode writes an empty element for a missing link, and IsNumeric of empty text is
        ' False, so that case yields Nothing. Unlike FillObjectFromDb, the link is built with the
        ' linked class's integer constructor, not with Db plus Fill.
        If IsNumeric(lObjXmlElement("IdRejestruDokumentow").InnerText) Then
            mvarRejestrDokumentow = New CRejestrDokumentow(CInt(lObjXmlElement("IdRejestruDokumentow").InnerText))
        Else
            mvarRejestrDokumentow = Nothing
        End If
        If IsNumeric(lObjXmlElement("IdRejestruVat").InnerText) Then
            mvarRejestrVat = New CRejestrVat(CInt(lObjXmlElement("IdRejestruVat").InnerText))
        Else
            mvarRejestrVat = Nothing
        End If
        ' The text is converted implicitly to Integer or to the enum type, so non-numeric text
        ' throws an InvalidCastException.
        mvarDniTerminuPlatnosci = lObjXmlElement("DniTerminuPlatnosci").InnerText
        mvarZaliczka = lObjXmlElement("Zaliczka").InnerText
        mvarTypDokumentuCzynszowego = lObjXmlElement("IdTypu").InnerText
        mvarAutoNumer = lObjXmlElement("AutoNumer").InnerText
        mvarVatOd = lObjXmlElement("VatOd").InnerText
        If IsNumeric(lObjXmlElement("IdSposobuZaplaty").InnerText) Then
            mvarSposobZaplaty = New CSposobZaplaty(CInt(lObjXmlElement("IdSposobuZaplaty").InnerText))
        Else
            mvarSposobZaplaty = Nothing
        End If
        If IsNumeric(lObjXmlElement("IdTypuDokumentuPozaksiegowego").InnerText) Then
            mvarTypDokumentuPozaksiegowego = New CTypDokumentuPozaksiegowego(CInt(lObjXmlElement("IdTypuDokumentuPozaksiegowego").InnerText))
        Else
            mvarTypDokumentuPozaksiegowego = Nothing
        End If
        ' When an optional element is absent, the field keeps its current value, the initializer
        ' default on a new object, so XML lacking these elements still loads.
        If Not IsNothing(lObjXmlElement("VatTerminPlatnosci")) Then mvarVatTerminPlatnosci = lObjXmlElement("VatTerminPlatnosci").InnerText
        If Not IsNothing(lObjXmlElement("VatOkres")) Then mvarVatOkres = lObjXmlElement("VatOkres").InnerText
        If Not IsNothing(lObjXmlElement("SymbolRejestruEksport")) Then SymbolRejestruEksport = lObjXmlElement("SymbolRejestruEksport").InnerText
        If Not IsNothing(lObjXmlElement("Dopisek")) Then Dopisek = lObjXmlElement("Dopisek").InnerText
        If Not IsNothing(lObjXmlElement("JPK_TypDokumentu")) Then JPK_TypDokumentu = lObjXmlElement("JPK_TypDokumentu").InnerText
        If Not IsNothing(lObjXmlElement("ZnacznikKsef")) Then ZnacznikKsef = lObjXmlElement("ZnacznikKsef").InnerText
        If Not IsNothing(lObjXmlElement("Ksef")) Then Ksef = lObjXmlElement("Ksef").InnerText
        If Not IsNothing(lObjXmlElement("KsiegiOkres")) Then KsiegiOkres = lObjXmlElement("KsiegiOkres").InnerText
    End Sub
    ''' <summary>
    ''' Every element is always written, the optional ones too. Enums are written as integer text,
    ''' so VatOkres DataSprzedazy becomes "3", and a missing link becomes an empty element that
    ''' FillObjectFromXml reads back as Nothing.
    ''' </summary>
    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As System.Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("Symbol"), mvarSymbol))
        If Not IsNothing(mvarRejestrDokumentow) Then
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("IdRejestruDokumentow"), CStr(mvarRejestrDokumentow.Id)))
        Else
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("IdRejestruDokumentow"), ""))
        End If
        If Not IsNothing(mvarRejestrVat) Then
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("IdRejestruVat"), CStr(mvarRejestrVat.Id)))
        Else
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("IdRejestruVat"), ""))
        End If
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("DniTerminuPlatnosci"), CStr(mvarDniTerminuPlatnosci)))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("Zaliczka"), CStr(CInt(mvarZaliczka))))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("IdTypu"), CStr(CInt(mvarTypDokumentuCzynszowego))))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("AutoNumer"), CStr(CInt(mvarAutoNumer))))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("VatOd"), CStr(CInt(mvarVatOd))))
        If Not IsNothing(mvarSposobZaplaty) Then
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("IdSposobuZaplaty"), CStr(mvarSposobZaplaty.Id)))
        Else
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("IdSposobuZaplaty"), ""))
        End If
        If Not IsNothing(mvarTypDokumentuPozaksiegowego) Then
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("IdTypuDokumentuPozaksiegowego"), CStr(mvarTypDokumentuPozaksiegowego.Id)))
        Else
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("IdTypuDokumentuPozaksiegowego"), ""))
        End If
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("VatTerminPlatnosci"), CStr(CInt(mvarVatTerminPlatnosci))))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("VatOkres"), CStr(CInt(mvarVatOkres))))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("SymbolRejestruEksport"), SymbolRejestruEksport))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("Dopisek"), Dopisek))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("JPK_TypDokumentu"), JPK_TypDokumentu))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("ZnacznikKsef"), CStr(CInt(ZnacznikKsef))))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("Ksef"), CStr(CInt(Ksef))))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, ("KsiegiOkres"), CStr(CInt(KsiegiOkres))))
    End Sub
    ''' <summary>
    ''' Seeds six types, but only when the table has no rows. Otherwise nothing is inserted and a
    ''' new, empty CRet is returned.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lItem As CTypDokumentuCzynszowego
        Dim lCol As New Collection
        Dim lArrTypes() As String
        CreateDefaultValues = New CRet
        Dim lTb As DataTable

        ' TOP 1 is enough because only whether any row exists matters.
        lTb = lObjDb.GetDataTableBySql(("SELECT TOP 1 * FROM " & TableName))
        If lTb.Rows.Count = 0 Then
            ' Fields per entry are Symbol;Name;Sort;Days;Zaliczka;Typ, split on ";" by
            ' PVToStrArray. This first entry gives symbol NC, Sort 1, a 30-day term, Zaliczka Yes
            ' and Typ Naliczenie (0).
            lCol.Add(PVToStrArray(("NC;Naliczenie czynszu;1;30;" & CApp.YesNo.Yes & ";" & eTypDokumentuCzynszowego.Naliczenie), ";"))
            lCol.Add(PVToStrArray(("FV;Faktura vat;2;30;" & CApp.YesNo.Yes & ";" & eTypDokumentuCzynszowego.FakturaVat), ";"))
            lCol.Add(PVToStrArray(("RZW;Rozliczenie zużycia wody;3;30;" & CApp.YesNo.No & ";" & eTypDokumentuCzynszowego.Rozliczenie), ";"))
            lCol.Add(PVToStrArray(("RCO;Rozliczenie CO;4;30;" & CApp.YesNo.No & ";" & eTypDokumentuCzynszowego.Rozliczenie), ";"))
            lCol.Add(PVToStrArray(("RR;Rozliczenie roczne;5;30;" & CApp.YesNo.No & ";" & eTypDokumentuCzynszowego.Rozliczenie), ";"))
            lCol.Add(PVToStrArray(("R;Rachunek;6;30;" & CApp.YesNo.Yes & ";" & eTypDokumentuCzynszowego.Rachunek), ";"))
            ' Payment methods are loaded once, before the loop, and shared by all six new types.
            Dim lObjCol As New CSposobyZaplaty(lObjDb)
            lObjCol.FillCollection(False)

            For Each lArrTypes In lCol
                lItem = New CTypDokumentuCzynszowego(lObjDb)
                lItem.Symbol = lArrTypes(0)
                lItem.Nazwa = lArrTypes(1)
                ' Array elements are strings, converted implicitly to the Sort, Integer and enum
                ' property types.
                lItem.Sort = lArrTypes(2)
                lItem.DniTerminuPlatnosci = lArrTypes(3)
                lItem.Zaliczka = lArrTypes(4)
                lItem.Typ = lArrTypes(5)
                ' AutoNumer is set to Yes for every seeded type; the strings carry no column for
                ' it.
                lItem.AutoNumer = CApp.YesNo.Yes

                ' A payment method named "Przelew" is preferred, and the collection's first item
                ' is used only when no method has that name.
                If Not IsNothing(lObjCol.ItemByName(("Przelew"))) Then
                    lItem.SposobZaplaty = lObjCol.ItemByName(("Przelew"))
                Else
                    lItem.SposobZaplaty = lObjCol.FirstItem
                End If

                ' Each Save overwrites the return value, so only the last save's CRet is returned,
                ' and a failed save does not stop the remaining inserts.
                CreateDefaultValues = lItem.Save()
            Next

        End If

        lItem = Nothing
        lTb = Nothing
    End Function
    ''' <summary>
    ''' Items are appended without clearing the list, so the combo should start empty. The
    ''' hard-coded SelectedIndex values match the order in which the items are added, and adding or
    ''' reordering items means changing both.
    ''' </summary>
    Friend Sub FillCboTyp(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelectedTyp As eTypDokumentuCzynszowego)
        lObjCbo.Items.Add((New CListItem(eTypDokumentuCzynszowego.Naliczenie, "Naliczenie opłat")))
        lObjCbo.Items.Add((New CListItem(eTypDokumentuCzynszowego.Rozliczenie, "Rozliczenie")))
        lObjCbo.Items.Add((New CListItem(eTypDokumentuCzynszowego.FakturaVat, "Faktura vat")))
        lObjCbo.Items.Add((New CListItem(eTypDokumentuCzynszowego.FakturaVatKorekta, "Faktura vat korygująca")))
        lObjCbo.Items.Add((New CListItem(eTypDokumentuCzynszowego.Rachunek, "Rachunek")))
        ' A value matching no case leaves the combo's selection unchanged.
        Select Case lSelectedTyp
            Case eTypDokumentuCzynszowego.Naliczenie
                lObjCbo.SelectedIndex = 0
            Case eTypDokumentuCzynszowego.Rozliczenie
                lObjCbo.SelectedIndex = 1
            Case eTypDokumentuCzynszowego.FakturaVat
                lObjCbo.SelectedIndex = 2
            Case eTypDokumentuCzynszowego.FakturaVatKorekta
                lObjCbo.SelectedIndex = 3
            Case eTypDokumentuCzynszowego.Rachunek
                lObjCbo.SelectedIndex = 4
        End Select
    End Sub
    ''' <summary>
    ''' Because eVatOkres numbers from 0, each index equals the enum value; DataDokumentu (2)
    ''' selects index 2.
    ''' </summary>
    Friend Sub FillCboVatOkres(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelectedVatOkres As eVatOkres)
        lObjCbo.Items.Add((New CListItem(eVatOkres.TerminPlatnosci, "Termin płatności")))
        lObjCbo.Items.Add((New CListItem(eVatOkres.OkresKsiegowy, "Okres księgowy")))
        lObjCbo.Items.Add((New CListItem(eVatOkres.DataDokumentu, "Data dokumentu")))
        lObjCbo.Items.Add((New CListItem(eVatOkres.DataSprzedazy, "Data sprzedaży")))
        Select Case lSelectedVatOkres
            Case eVatOkres.TerminPlatnosci
                lObjCbo.SelectedIndex = 0
            Case eVatOkres.OkresKsiegowy
                lObjCbo.SelectedIndex = 1
            Case eVatOkres.DataDokumentu
                lObjCbo.SelectedIndex = 2
            Case eVatOkres.DataSprzedazy
                lObjCbo.SelectedIndex = 3
        End Select
    End Sub
    ''' <summary>
    ''' Shared, so it can fill a combo without an instance. Since EKsiegiOkres starts at 1, the
    ''' index is the value minus one; DataSprzedazy (3) selects index 2.
    ''' </summary>
    Public Shared Sub FillCboKsiegiOkres(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelectedVatOkres As EKsiegiOkres)
        lObjCbo.Items.Add((New CListItem(EKsiegiOkres.OkresKsiegowy, "Okres księgowy")))
        lObjCbo.Items.Add((New CListItem(EKsiegiOkres.DataDokumentu, "Data dokumentu")))
        lObjCbo.Items.Add((New CListItem(EKsiegiOkres.DataSprzedazy, "Data sprzedaży")))
        Select Case lSelectedVatOkres
            Case EKsiegiOkres.OkresKsiegowy
                lObjCbo.SelectedIndex = 0
            Case EKsiegiOkres.DataDokumentu
                lObjCbo.SelectedIndex = 1
            Case EKsiegiOkres.DataSprzedazy
                lObjCbo.SelectedIndex = 2
        End Select
    End Sub
    ''' <summary>
    ''' Yields a code only when Ksef is Yes and Typ is one of the two invoice types. With Ksef Yes
    ''' and Typ Rachunek the result is empty, and with Ksef No it is empty for any Typ.
    ''' </summary>
    Public ReadOnly Property TypDokumentuKsef As String
        Get
            If Ksef = CApp.YesNo.No Then
                Return ""
            End If
            Select Case Typ
                Case eTypDokumentuCzynszowego.FakturaVat
                    Return "VAT"
                Case eTypDokumentuCzynszowego.FakturaVatKorekta
                    Return "KOR"
            End Select

            Return ""
        End Get

    End Property

    ''' <summary>
    ''' True exactly for the two types that TypDokumentuKsef maps to a code, so callers can check a
    ''' type before any instance exists.
    ''' </summary>
    Public Shared Function AllowKsef(lTyp As eTypDokumentuCzynszowego) As Boolean
        Select Case lTyp
            Case eTypDokumentuCzynszowego.FakturaVat
                Return True
            Case eTypDokumentuCzynszowego.FakturaVatKorekta
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Each description begins with the code TypDokumentuKsef returns for the same type; every
    ''' other type gets an empty string.
    ''' </summary>
    Public Shared Function TypDokumentuKsefOpis(lTyp As eTypDokumentuCzynszowego) As String
        Select Case lTyp
            Case eTypDokumentuCzynszowego.FakturaVat
                Return "VAT - Faktura podstawowa"
            Case eTypDokumentuCzynszowego.FakturaVatKorekta
                Return "KOR - Faktura korygująca"
        End Select
        Return ""
    End Function
    Friend Property Symbol() As String
        Get
            Symbol = mvarSymbol
        End Get
        Set(ByVal Value As String)
            mvarSymbol = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting this to Nothing stores NULL in IdRejestruDokumentow on the next save.
    ''' </summary>
    Friend Property RejestrDokumentow() As CRejestrDokumentow
        Get
            RejestrDokumentow = mvarRejestrDokumentow
        End Get
        Set(ByVal Value As CRejestrDokumentow)
            mvarRejestrDokumentow = Value
        End Set
    End Property
    Friend Property RejestrVat() As CRejestrVat
        Get
            RejestrVat = mvarRejestrVat
        End Get
        Set(ByVal Value As CRejestrVat)
            mvarRejestrVat = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored in the DniTerminuPlatnosci column; nothing here limits the range of the value.
    ''' </summary>
    Friend Property DniTerminuPlatnosci() As Integer
        Get
            DniTerminuPlatnosci = mvarDniTerminuPlatnosci
        End Get
        Set(ByVal Value As Integer)
            mvarDniTerminuPlatnosci = Value
        End Set
    End Property
    Friend Property Zaliczka() As CApp.YesNo
        Get
            Zaliczka = mvarZaliczka
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarZaliczka = Value
        End Set
    End Property
    Friend Property AutoNumer() As CApp.YesNo
        Get
            AutoNumer = mvarAutoNumer
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarAutoNumer = Value
        End Set
    End Property
    Friend Property VatOd() As CApp.eVatOd
        Get
            VatOd = mvarVatOd
        End Get
        Set(ByVal Value As CApp.eVatOd)
            mvarVatOd = Value
        End Set
    End Property
    ''' <summary>
    ''' Wraps mvarTypDokumentuCzynszowego, which is stored in the IdTypu column and the IdTypu
    ''' element, and which drives TypDokumentuKsef.
    ''' </summary>
    Friend Property Typ() As eTypDokumentuCzynszowego
        Get
            Typ = mvarTypDokumentuCzynszowego
        End Get
        Set(ByVal Value As eTypDokumentuCzynszowego)
            mvarTypDokumentuCzynszowego = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting this to Nothing stores NULL in IdSposobuZaplaty; CreateDefaultValues always assigns
    ''' a method from the loaded collection.
    ''' </summary>
    Friend Property SposobZaplaty() As CSposobZaplaty
        Get
            SposobZaplaty = mvarSposobZaplaty
        End Get
        Set(ByVal Value As CSposobZaplaty)
            mvarSposobZaplaty = Value
        End Set
    End Property
    Friend Property TypDokumentuPozaksiegowego() As CTypDokumentuPozaksiegowego
        Get
            TypDokumentuPozaksiegowego = mvarTypDokumentuPozaksiegowego
        End Get
        Set(ByVal Value As CTypDokumentuPozaksiegowego)
            mvarTypDokumentuPozaksiegowego = Value
        End Set
    End Property
    ''' <summary>
    ''' The only accessor of mvarVatTerminPlatnosci, which is persisted as the VatTerminPlatnosci
    ''' column and element.
    ''' </summary>
    Friend Property VatTerminPlatnosci_() As CApp.YesNo
        Get
            Return mvarVatTerminPlatnosci
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarVatTerminPlatnosci = Value
        End Set
    End Property

    ''' <summary>
    ''' Values follow eVatOkres numbering from 0, and FillCboVatOkres relies on the same order.
    ''' </summary>
    Friend Property VatOkres() As eVatOkres
        Get
            Return mvarVatOkres
        End Get
        Set(ByVal Value As eVatOkres)
            mvarVatOkres = Value
        End Set
    End Property

End Class
