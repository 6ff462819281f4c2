''' <summary>
''' Holds the settings that describe how a delimited bank-statement text file is laid out: its code
''' page, line ending, date pattern, field, multi-text and decimal separators, header and footer
''' flags, and the field number from which each value is read. The object is persisted through
''' base-class hooks. SetSqlFields lists the columns of tbFormatyWbCsv, SetSqlParams binds the same
''' settings for insert and update, and FillObjectFromDb reads them back. SetXmlNode and
''' FillObjectFromXml export and import the settings as XML. The FillCbo methods fill editing combo
''' boxes and preselect the stored value, and LineEndChars turns the stored line-ending choice into
''' actual characters.
''' </summary>
Public Class CFormatWbCsv
    Inherits CBaseDbObjectItem

#Region "Enums"

    ''' <summary>
    ''' Stored by its numeric code. LineEndChars maps CRLF to vbCrLf and LF to vbLf, and treats any
    ''' other number as CRLF.
    ''' </summary>
    Public Enum ELineEndType
        CRLF = 1
        LF = 2
    End Enum

    ''' <summary>
    ''' Each value equals the standard code page identifier of the encoding it names, and that
    ''' number is what gets stored. Renumbering a member would change how existing rows and exports
    ''' are read.
    ''' </summary>
    Public Enum ECodePage
        WIN_1250 = 1250
        ISO_8859_2 = 28592
        UTF_8 = 65001
    End Enum

    ''' <summary>
    ''' Four modes, stored as 1 to 4. NrPolaKodRodzajuOperacji and the two code-list strings are
    ''' saved and loaded by this class whichever mode is chosen.
    ''' </summary>
    Public Enum ETypRodzajuOperacji
        Minus_Wyplata_Plus_Wplata = 1
        Minus_Wplata_Plus_Wyplata = 2
        KodWPolu = 3
        PolozenieRachGl = 4
    End Enum

    ''' <summary>
    ''' The codes are 0, 1, 2 and 4 rather than consecutive, so a new member must not reuse a stored
    ''' number. Brak is the zero member, yet the field RachunekGl defaults to Pole.
    ''' </summary>
    Public Enum ERachunekGl
        Brak = 0
        Pole = 1
        WierszNaglowka = 2
        ZRachWirtualnego = 4
    End Enum

    ''' <summary>
    ''' Same two-value shape as ERachunekWirt and EKosztyPrzychody: Brak is 0 and Pole is 1.
    ''' </summary>
    Public Enum ERachunekKontrah
        Brak = 0
        Pole = 1
    End Enum

    ''' <summary>
    ''' Brak is the default for RachunekWirt, so a new format has no virtual-account field until it
    ''' is switched to Pole.
    ''' </summary>
    Public Enum ERachunekWirt
        Brak = 0
        Pole = 1
    End Enum

    ''' <summary>
    ''' Brak is the default for KosztyPrzychody. Pole pairs with NrPolaKosztyPrzychody and the two
    ''' code strings further down.
    ''' </summary>
    Public Enum EKosztyPrzychody
        Brak = 0
        Pole = 1
    End Enum

#End Region

#Region "Public Fields"

    ''' <summary>
    ''' Defaults to the Windows 1250 code page. FillCboCodePage offers only the three ECodePage
    ''' members.
    ''' </summary>
    Public CodePage As ECodePage = ECodePage.WIN_1250
    ''' <summary>
    ''' Backing store for the LineEndType property. LineEndChars reads it directly, while the SQL,
    ''' DataRow and XML code go through the property, which adds no validation.
    ''' </summary>
    Private mvarLineEndType As ELineEndType = ELineEndType.CRLF
    ''' <summary>
    ''' One of the six patterns listed by FillCboDateFormat. The string is not a .NET custom date
    ''' format, where mm would mean minutes and r is no token, so it must be interpreted as a
    ''' pattern in its own notation.
    ''' </summary>
    Public DateFormat As String = "rrrr-mm-dd"
    ''' <summary>
    ''' Each separator is a whole string, not a single character. The defaults are comma for fields,
    ''' vertical bar for multi-text fields, and dot for decimals.
    ''' </summary>
    Public SepField As String = ","
    Public SepMultiTextField As String = "|"
    Public SepDec As String = "."
    ''' <summary>
    ''' HeaderRow and FooterRow use CApp.YesNo rather than Boolean. They are stored and exported in
    ''' that form, like every other yes/no setting here.
    ''' </summary>
    Public HeaderRow As CApp.YesNo = CApp.YesNo.No
    Public FooterRow As CApp.YesNo = CApp.YesNo.No

    ''' <summary>
    ''' Every NrPola field defaults to 1. Each is saved, loaded and exported as a plain integer with
    ''' no range check in this class, so a number beyond a real file's columns is accepted here.
    ''' </summary>
    Public NrPolaDataOperacji As Integer = 1

    Public NrPolaKwotaOperacji As Integer = 1
    ''' <summary>
    ''' A yes/no flag saved next to the amount's field number. This class records it only and does
    ''' no conversion itself.
    ''' </summary>
    Public KwotaWGroszach As CApp.YesNo = CApp.YesNo.No

    ''' <summary>
    ''' Defaults to mode 1. NrPolaKodRodzajuOperacji and the two code strings below keep whatever
    ''' values they had when the mode changes.
    ''' </summary>
    Public TypRodzajuOperacji As ETypRodzajuOperacji = ETypRodzajuOperacji.Minus_Wyplata_Plus_Wplata

    Public NrPolaKodRodzajuOperacji As Integer = 1
    ''' <summary>
    ''' Both code lists default to empty and are persisted verbatim. No splitting or trimming
    ''' happens in this class.
    ''' </summary>
    Public TypRodzajuOperacjiKodyWplat As String = ""
    Public TypRodzajuOperacjiKodyWyplat As String = ""

    ''' <summary>
    ''' Defaults to Pole. The three field numbers below cover the Wplata, Wyplata and Naglowek
    ''' variants.
    ''' </summary>
    Public RachunekGl As ERachunekGl = ERachunekGl.Pole

    Public NrPolaRachunekGlWplata As Integer = 1
    Public NrPolaRachunekGlWyplata As Integer = 1
    Public NrPolaRachunekGlNaglowek As Integer = 1

    Public RachunekKontrah As ERachunekKontrah = ERachunekKontrah.Pole

    ''' <summary>
    ''' Two field numbers, one per direction, used when RachunekKontrah is Pole. They are stored
    ''' even when it is Brak.
    ''' </summary>
    Public NrPolaRachunekKontrahWplata As Integer = 1
    Public NrPolaRachunekKontrahWyplata As Integer = 1

    ''' <summary>
    ''' Info01 has no enable flag, while Info02 to Info04 are each gated by a KontrahInfo flag
    ''' below. This gives four field numbers per direction.
    ''' </summary>
    Public NrPolaKontrahInfo01Wplata As Integer = 1
    Public NrPolaKontrahInfo02Wplata As Integer = 1
    Public NrPolaKontrahInfo03Wplata As Integer = 1
    Public NrPolaKontrahInfo04Wplata As Integer = 1

    Public NrPolaKontrahInfo01Wyplata As Integer = 1
    Public NrPolaKontrahInfo02Wyplata As Integer = 1
    Public NrPolaKontrahInfo03Wyplata As Integer = 1
    Public NrPolaKontrahInfo04Wyplata As Integer = 1

    ''' <summary>
    ''' These flags cover only slots 02 to 04. A slot's field numbers stay stored when its flag is
    ''' No, so switching it back on restores the earlier numbers.
    ''' </summary>
    Public KontrahInfo02 As CApp.YesNo = CApp.YesNo.No
    Public KontrahInfo03 As CApp.YesNo = CApp.YesNo.No
    Public KontrahInfo04 As CApp.YesNo = CApp.YesNo.No

    ''' <summary>
    ''' Four content field numbers, shared by both directions, unlike the KontrahInfo fields, which
    ''' have separate Wplata and Wyplata numbers.
    ''' </summary>
    Public NrPolaTresc01 As Integer = 1
    Public NrPolaTresc02 As Integer = 1
    Public NrPolaTresc03 As Integer = 1
    Public NrPolaTresc04 As Integer = 1

    ''' <summary>
    ''' Like the KontrahInfo flags, these enable only slots 02 to 04, and slot 01 has no flag.
    ''' </summary>
    Public Tresc02 As CApp.YesNo = CApp.YesNo.No
    Public Tresc03 As CApp.YesNo = CApp.YesNo.No
    Public Tresc04 As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' The only setting whose XML import is guarded. An export lacking this element leaves the
    ''' current value, normally the default No, instead of overwriting it.
    ''' </summary>
    Public TrescDolaczKontrah As CApp.YesNo = CApp.YesNo.No

    ''' <summary>
    ''' RachunekWirt defaults to Brak, unlike RachunekGl and RachunekKontrah, which default to Pole.
    ''' </summary>
    Public RachunekWirt As ERachunekWirt = ERachunekWirt.Brak
    Public NrPolaRachunekWirt As Integer = 1
    Public RachunekWirtPoprzFraza As CApp.YesNo = CApp.YesNo.No
    Public RachunekWirtFraza As String = ""
    ''' <summary>
    ''' Stored and exported as a plain integer with a default of 26. No check ties it to the length
    ''' of RachunekWirtFraza.
    ''' </summary>
    Public RachunekWirtIloscZnakow As Integer = 26

    ''' <summary>
    ''' Defaults to Brak. The field number and both code strings are persisted regardless of the
    ''' mode.
    ''' </summary>
    Public KosztyPrzychody As EKosztyPrzychody = EKosztyPrzychody.Brak
    Public NrPolaKosztyPrzychody As Integer = 1
    Public KosztyKody As String = ""
    Public PrzychodyKody As String = ""

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Friend, so code outside the assembly must pass a CDb or an id. Field initializers still run,
    ''' so every setting starts at its declared default.
    ''' </summary>
    Friend Sub New()
    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor first so the defaults are in place, then attaches
    ''' the database object the base class works with.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)

        Call Me.New()

        Me.Db = lObjDb

    End Sub

    ''' <summary>
    ''' An id of 0 or less gives a fresh object with default settings. A positive id loads the
    ''' stored row through the base Fill, which ends in FillObjectFromDb.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)

        Call Me.New()

        If lInt32Id > 0 Then Call Me.Fill(lInt32Id)

    End Sub

#End Region

#Region "Metody abstrakcyjne i wirtualne"

    ''' <summary>
    ''' The base class builds its SQL against this table. Its columns must carry exactly the names
    ''' added in SetSqlFields.
    ''' </summary>
    Protected Overrides Function TableName() As String

        TableName = "tbFormatyWbCsv"

    End Function

    ''' <summary>
    ''' Human-readable name the base class can show in place of the class name.
    ''' </summary>
    Public Overrides Function FriendName() As String

        FriendName = "Format pliku importu wyciągów bankowych"

    End Function

    ''' <summary>
    ''' Column list for the base class's SQL. Each name here must match a key read in
    ''' FillObjectFromDb and, with an @ prefix, a parameter in SetSqlParams, so a new setting needs
    ''' an entry in all three and in both XML methods.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)

        ' Base columns are added first so the inherited columns, presumably including the id and
        ' Nazwa, come before this format's own.
        Call MyBase.SetSqlFields(lTbFields)

        Call lTbFields.Add("CodePage")
        Call lTbFields.Add("LineEndType")
        Call lTbFields.Add("DateFormat")
        Call lTbFields.Add("SepField")
        Call lTbFields.Add("SepMultiTextField")
        Call lTbFields.Add("SepDec")
        Call lTbFields.Add("HeaderRow")
        Call lTbFields.Add("FooterRow")
        Call lTbFields.Add("NrPolaDataOperacji")
        Call lTbFields.Add("NrPolaKwotaOperacji")
        Call lTbFields.Add("KwotaWGroszach")
        Call lTbFields.Add("TypRodzajuOperacji")
        Call lTbFields.Add("NrPolaKodRodzajuOperacji")
        Call lTbFields.Add("TypRodzajuOperacjiKodyWplat")
        Call lTbFields.Add("TypRodzajuOperacjiKodyWyplat")

        ' The group order here differs from the field declarations and from the XML methods. That
        ' does no harm because every other method matches by name, not by position.
        Call lTbFields.Add("KosztyPrzychody")
        Call lTbFields.Add("NrPolaKosztyPrzychody")
        Call lTbFields.Add("KosztyKody")
        Call lTbFields.Add("PrzychodyKody")

        Call lTbFields.Add("RachunekGl")
        Call lTbFields.Add("NrPolaRachunekGlWplata")
        Call lTbFields.Add("NrPolaRachunekGlWyplata")
        Call lTbFields.Add("NrPolaRachunekGlNaglowek")

        Call lTbFields.Add("RachunekKontrah")
        Call lTbFields.Add("NrPolaRachunekKontrahWplata")
        Call lTbFields.Add("NrPolaRachunekKontrahWyplata")

        Call lTbFields.Add("NrPolaKontrahInfo01Wplata")
        Call lTbFields.Add("NrPolaKontrahInfo02Wplata")
        Call lTbFields.Add("NrPolaKontrahInfo03Wplata")
        Call lTbFields.Add("NrPolaKontrahInfo04Wplata")

        Call lTbFields.Add("NrPolaKontrahInfo01Wyplata")
        Call lTbFields.Add("NrPolaKontrahInfo02Wyplata")
        Call lTbFields.Add("NrPolaKontrahInfo03Wyplata")
        Call lTbFields.Add("NrPolaKontrahInfo04Wyplata")

        Call lTbFields.Add("KontrahInfo02")
        Call lTbFields.Add("KontrahInfo03")
        Call lTbFields.Add("KontrahInfo04")

        Call lTbFields.Add("NrPolaTresc01")
        Call lTbFields.Add("NrPolaTresc02")
        Call lTbFields.Add("NrPolaTresc03")
        Call lTbFields.Add("NrPolaTresc04")

        Call lTbFields.Add("Tresc02")
        Call lTbFields.Add("Tresc03")
        Call lTbFields.Add("Tresc04")
        Call lTbFields.Add("TrescDolaczKontrah")

        Call lTbFields.Add("RachunekWirt")
        Call lTbFields.Add("NrPolaRachunekWirt")
        Call lTbFields.Add("RachunekWirtPoprzFraza")
        Call lTbFields.Add("RachunekWirtFraza")
        Call lTbFields.Add("RachunekWirtIloscZnakow")

    End Sub

    ''' <summary>
    ''' Binds one parameter per column listed in SetSqlFields, using the same name with an @ prefix.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)

        Call MyBase.SetSqlParams(lObjCmd, lCommandType)

        ' Only insert and update receive these parameters. Any other command type gets just what
        ' the base call added.
        Select Case lCommandType

            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate

                ' Enum fields are passed as values, so SqlParameter infers the type from the
                ' enum's underlying Integer. For example, ECodePage.UTF_8 is sent as 65001.
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CodePage", CodePage))
                ' Goes through the LineEndType property rather than reading mvarLineEndType, like
                ' the other persistence methods.
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@LineEndType", LineEndType))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DateFormat", DateFormat))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SepField", SepField))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SepMultiTextField", SepMultiTextField))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SepDec", SepDec))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@HeaderRow", HeaderRow))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@FooterRow", FooterRow))

                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaDataOperacji", NrPolaDataOperacji))

                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaKwotaOperacji", NrPolaKwotaOperacji))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KwotaWGroszach", KwotaWGroszach))

                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypRodzajuOperacji", TypRodzajuOperacji))

                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaKodRodzajuOperacji", NrPolaKodRodzajuOperacji))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypRodzajuOperacjiKodyWplat", TypRodzajuOperacjiKodyWplat))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypRodzajuOperacjiKodyWyplat", TypRodzajuOperacjiKodyWyplat))

                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KosztyPrzychody", KosztyPrzychody))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaKosztyPrzychody", NrPolaKosztyPrzychody))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KosztyKody", KosztyKody))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@PrzychodyKody", PrzychodyKody))

                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RachunekGl", RachunekGl))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaRachunekGlWplata", NrPolaRachunekGlWplata))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaRachunekGlWyplata", NrPolaRachunekGlWyplata))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaRachunekGlNaglowek", NrPolaRachunekGlNaglowek))

                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RachunekKontrah", RachunekKontrah))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaRachunekKontrahWplata", NrPolaRachunekKontrahWplata))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaRachunekKontrahWyplata", NrPolaRachunekKontrahWyplata))

                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaKontrahInfo01Wplata", NrPolaKontrahInfo01Wplata))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaKontrahInfo02Wplata", NrPolaKontrahInfo02Wplata))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaKontrahInfo03Wplata", NrPolaKontrahInfo03Wplata))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaKontrahInfo04Wplata", NrPolaKontrahInfo04Wplata))

                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaKontrahInfo01Wyplata", NrPolaKontrahInfo01Wyplata))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaKontrahInfo02Wyplata", NrPolaKontrahInfo02Wyplata))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaKontrahInfo03Wyplata", NrPolaKontrahInfo03Wyplata))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaKontrahInfo04Wyplata", NrPolaKontrahInfo04Wyplata))

                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KontrahInfo02", KontrahInfo02))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KontrahInfo03", KontrahInfo03))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@KontrahInfo04", KontrahInfo04))

                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaTresc01", NrPolaTresc01))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaTresc02", NrPolaTresc02))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaTresc03", NrPolaTresc03))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaTresc04", NrPolaTresc04))

                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Tresc02", Tresc02))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Tresc03", Tresc03))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Tresc04", Tresc04))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TrescDolaczKontrah", TrescDolaczKontrah))

                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RachunekWirt", RachunekWirt))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrPolaRachunekWirt", NrPolaRachunekWirt))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RachunekWirtPoprzFraza", RachunekWirtPoprzFraza))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RachunekWirtFraza", RachunekWirtFraza))
                Call lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@RachunekWirtIloscZnakow", RachunekWirtIloscZnakow))

        End Select

    End Sub

    ''' <summary>
    ''' Copies each column into its field through Visual Basic's implicit conversion from Object. A
    ''' DBNull in any of these columns fails the conversion, so every column must hold a value.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)

        Call MyBase.FillObjectFromDb(lObjRow)

        ' A stored 65001 becomes ECodePage.UTF_8. A number matching no member is kept as is,
        ' because assigning to an enum field does not validate.
        CodePage = lObjRow("CodePage")
        LineEndType = lObjRow("LineEndType")
        DateFormat = lObjRow("DateFormat")
        SepField = lObjRow("SepField")
        SepMultiTextField = lObjRow("SepMultiTextField")
        SepDec = lObjRow("SepDec")
        HeaderRow = lObjRow("HeaderRow")
        FooterRow = lObjRow("FooterRow")

        NrPolaDataOperacji = lObjRow("NrPolaDataOperacji")

        NrPolaKwotaOperacji = lObjRow("NrPolaKwotaOperacji")
        KwotaWGroszach = lObjRow("KwotaWGroszach")

        TypRodzajuOperacji = lObjRow("TypRodzajuOperacji")

        NrPolaKodRodzajuOperacji = lObjRow("NrPolaKodRodzajuOperacji")
        TypRodzajuOperacjiKodyWplat = lObjRow("TypRodzajuOperacjiKodyWplat")
        TypRodzajuOperacjiKodyWyplat = lObjRow("TypRodzajuOperacjiKodyWyplat")

        KosztyPrzychody = lObjRow("KosztyPrzychody")
        NrPolaKosztyPrzychody = lObjRow("NrPolaKosztyPrzychody")
        KosztyKody = lObjRow("KosztyKody")
        PrzychodyKody = lObjRow("PrzychodyKody")

        RachunekGl = lObjRow("RachunekGl")
        NrPolaRachunekGlWplata = lObjRow("NrPolaRachunekGlWplata")
        NrPolaRachunekGlWyplata = lObjRow("NrPolaRachunekGlWyplata")
        NrPolaRachunekGlNaglowek = lObjRow("NrPolaRachunekGlNaglowek")

        RachunekKontrah = lObjRow("RachunekKontrah")
        NrPolaRachunekKontrahWplata = lObjRow("NrPolaRachunekKontrahWplata")
        NrPolaRachunekKontrahWyplata = lObjRow("NrPolaRachunekKontrahWyplata")

        NrPolaKontrahInfo01Wplata = lObjRow("NrPolaKontrahInfo01Wplata")
        NrPolaKontrahInfo02Wplata = lObjRow("NrPolaKontrahInfo02Wplata")
        NrPolaKontrahInfo03Wplata = lObjRow("NrPolaKontrahInfo03Wplata")
        NrPolaKontrahInfo04Wplata = lObjRow("NrPolaKontrahInfo04Wplata")

        NrPolaKontrahInfo01Wyplata = lObjRow("NrPolaKontrahInfo01Wyplata")
        NrPolaKontrahInfo02Wyplata = lObjRow("NrPolaKontrahInfo02Wyplata")
        NrPolaKontrahInfo03Wyplata = lObjRow("NrPolaKontrahInfo03Wyplata")
        NrPolaKontrahInfo04Wyplata = lObjRow("NrPolaKontrahInfo04Wyplata")

        KontrahInfo02 = lObjRow("KontrahInfo02")
        KontrahInfo03 = lObjRow("KontrahInfo03")
        KontrahInfo04 = lObjRow("KontrahInfo04")

        NrPolaTresc01 = lObjRow("NrPolaTresc01")
        NrPolaTresc02 = lObjRow("NrPolaTresc02")
        NrPolaTresc03 = lObjRow("NrPolaTresc03")
        NrPolaTresc04 = lObjRow("NrPolaTresc04")

        Tresc02 = lObjRow("Tresc02")
        Tresc03 = lObjRow("Tresc03")
        Tresc04 = lObjRow("Tresc04")
        TrescDolaczKontrah = lObjRow("TrescDolaczKontrah")

        RachunekWirt = lObjRow("RachunekWirt")
        NrPolaRachunekWirt = lObjRow("NrPolaRachunekWirt")
        RachunekWirtPoprzFraza = lObjRow("RachunekWirtPoprzFraza")
        RachunekWirtFraza = lObjRow("RachunekWirtFraza")
        RachunekWirtIloscZnakow = lObjRow("RachunekWirtIloscZnakow")

    End Sub

    ''' <summary>
    ''' Unlike the DataRow path, this method does not call the base version. Nazwa is set here
    ''' explicitly, and each setting comes from the child element of the same name that SetXmlNode
    ''' writes.
    ''' </summary>
    Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)

        ' Nazwa must be imported here because the base implementation is not invoked. The SQL path
        ' gets it from the base columns instead.
        Nazwa = GetXmlValue(lObjXmlElement, "Nazwa")

        CodePage = GetXmlValue(lObjXmlElement, "CodePage")
        LineEndType = GetXmlValue(lObjXmlElement, "LineEndType")
        DateFormat = GetXmlValue(lObjXmlElement, "DateFormat")
        SepField = GetXmlValue(lObjXmlElement, "SepField")
        SepMultiTextField = GetXmlValue(lObjXmlElement, "SepMultiTextField")
        SepDec = GetXmlValue(lObjXmlElement, "SepDec")
        HeaderRow = GetXmlValue(lObjXmlElement, "HeaderRow")
        FooterRow = GetXmlValue(lObjXmlElement, "FooterRow")

        NrPolaDataOperacji = GetXmlValue(lObjXmlElement, "NrPolaDataOperacji")

        NrPolaKwotaOperacji = GetXmlValue(lObjXmlElement, "NrPolaKwotaOperacji")
        KwotaWGroszach = GetXmlValue(lObjXmlElement, "KwotaWGroszach")

        TypRodzajuOperacji = GetXmlValue(lObjXmlElement, "TypRodzajuOperacji")

        NrPolaKodRodzajuOperacji = GetXmlValue(lObjXmlElement, "NrPolaKodRodzajuOperacji")
        TypRodzajuOperacjiKodyWplat = GetXmlValue(lObjXmlElement, "TypRodzajuOperacjiKodyWplat")
        TypRodzajuOperacjiKodyWyplat = GetXmlValue(lObjXmlElement, "TypRodzajuOperacjiKodyWyplat")

        RachunekGl = GetXmlValue(lObjXmlElement, "RachunekGl")
        NrPolaRachunekGlWplata = GetXmlValue(lObjXmlElement, "NrPolaRachunekGlWplata")
        NrPolaRachunekGlWyplata = GetXmlValue(lObjXmlElement, "NrPolaRachunekGlWyplata")
        NrPolaRachunekGlNaglowek = GetXmlValue(lObjXmlElement, "NrPolaRachunekGlNaglowek")

        RachunekKontrah = GetXmlValue(lObjXmlElement, "RachunekKontrah")
        NrPolaRachunekKontrahWplata = GetXmlValue(lObjXmlElement, "NrPolaRachunekKontrahWplata")
        NrPolaRachunekKontrahWyplata = GetXmlValue(lObjXmlElement, "NrPolaRachunekKontrahWyplata")

        NrPolaKontrahInfo01Wplata = GetXmlValue(lObjXmlElement, "NrPolaKontrahInfo01Wplata")
        NrPolaKontrahInfo02Wplata = GetXmlValue(lObjXmlElement, "NrPolaKontrahInfo02Wplata")
        NrPolaKontrahInfo03Wplata = GetXmlValue(lObjXmlElement, "NrPolaKontrahInfo03Wplata")
        NrPolaKontrahInfo04Wplata = GetXmlValue(lObjXmlElement, "NrPolaKontrahInfo04Wplata")

        NrPolaKontrahInfo01Wyplata = GetXmlValue(lObjXmlElement, "NrPolaKontrahInfo01Wyplata")
        NrPolaKontrahInfo02Wyplata = GetXmlValue(lObjXmlElement, "NrPolaKontrahInfo02Wyplata")
        NrPolaKontrahInfo03Wyplata = GetXmlValue(lObjXmlElement, "NrPolaKontrahInfo03Wyplata")
        NrPolaKontrahInfo04Wyplata = GetXmlValue(lObjXmlElement, "NrPolaKontrahInfo04Wyplata")

        KontrahInfo02 = GetXmlValue(lObjXmlElement, "KontrahInfo02")
        KontrahInfo03 = GetXmlValue(lObjXmlElement, "KontrahInfo03")
        KontrahInfo04 = GetXmlValue(lObjXmlElement, "KontrahInfo04")

        NrPolaTresc01 = GetXmlValue(lObjXmlElement, "NrPolaTresc01")
        NrPolaTresc02 = GetXmlValue(lObjXmlElement, "NrPolaTresc02")
        NrPolaTresc03 = GetXmlValue(lObjXmlElement, "NrPolaTresc03")
        NrPolaTresc04 = GetXmlValue(lObjXmlElement, "NrPolaTresc04")

        Tresc02 = GetXmlValue(lObjXmlElement, "Tresc02")
        Tresc03 = GetXmlValue(lObjXmlElement, "Tresc03")
        Tresc04 = GetXmlValue(lObjXmlElement, "Tresc04")

        ' The element is read twice: once to test for an empty string, then again to assign. An
        ' empty or missing value leaves TrescDolaczKontrah untouched, while every other setting is
        ' assigned unconditionally.
        If (GetXmlValue(lObjXmlElement, "TrescDolaczKontrah") <> "") Then
            TrescDolaczKontrah = GetXmlValue(lObjXmlElement, "TrescDolaczKontrah")
        End If

        RachunekWirt = GetXmlValue(lObjXmlElement, "RachunekWirt")
        NrPolaRachunekWirt = GetXmlValue(lObjXmlElement, "NrPolaRachunekWirt")
        RachunekWirtPoprzFraza = GetXmlValue(lObjXmlElement, "RachunekWirtPoprzFraza")
        RachunekWirtFraza = GetXmlValue(lObjXmlElement, "RachunekWirtFraza")
        RachunekWirtIloscZnakow = GetXmlValue(lObjXmlElement, "RachunekWirtIloscZnakow")

        KosztyPrzychody = GetXmlValue(lObjXmlElement, "KosztyPrzychody")
        NrPolaKosztyPrzychody = GetXmlValue(lObjXmlElement, "NrPolaKosztyPrzychody")
        KosztyKody = GetXmlValue(lObjXmlElement, "KosztyKody")
        PrzychodyKody = GetXmlValue(lObjXmlElement, "PrzychodyKody")

    End Sub

    ''' <summary>
    ''' Writes one child element per persisted setting, plus Nazwa, under the supplied element. The
    ''' element names must stay identical to the keys FillObjectFromXml reads, or a round trip loses
    ''' values.
    ''' </summary>
    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As System.Xml.XmlDocument, ByRef lObjXmlElement As System.Xml.XmlElement)

        ' Nazwa is written explicitly because this override, like FillObjectFromXml, does not call
        ' the base implementation.
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Nazwa", Me.Nazwa))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "CodePage", CodePage))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "LineEndType", LineEndType))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "DateFormat", DateFormat))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "SepField", SepField))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "SepMultiTextField", SepMultiTextField))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "SepDec", SepDec))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "HeaderRow", HeaderRow))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "FooterRow", FooterRow))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaDataOperacji", NrPolaDataOperacji))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaKwotaOperacji", NrPolaKwotaOperacji))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "KwotaWGroszach", KwotaWGroszach))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "TypRodzajuOperacji", TypRodzajuOperacji))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaKodRodzajuOperacji", NrPolaKodRodzajuOperacji))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "TypRodzajuOperacjiKodyWplat", TypRodzajuOperacjiKodyWplat))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "TypRodzajuOperacjiKodyWyplat", TypRodzajuOperacjiKodyWyplat))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "RachunekGl", RachunekGl))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaRachunekGlWplata", NrPolaRachunekGlWplata))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaRachunekGlWyplata", NrPolaRachunekGlWyplata))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaRachunekGlNaglowek", NrPolaRachunekGlNaglowek))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "RachunekKontrah", RachunekKontrah))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaRachunekKontrahWplata", NrPolaRachunekKontrahWplata))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaRachunekKontrahWyplata", NrPolaRachunekKontrahWyplata))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaKontrahInfo01Wplata", NrPolaKontrahInfo01Wplata))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaKontrahInfo02Wplata", NrPolaKontrahInfo02Wplata))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaKontrahInfo03Wplata", NrPolaKontrahInfo03Wplata))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaKontrahInfo04Wplata", NrPolaKontrahInfo04Wplata))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaKontrahInfo01Wyplata", NrPolaKontrahInfo01Wyplata))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaKontrahInfo02Wyplata", NrPolaKontrahInfo02Wyplata))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaKontrahInfo03Wyplata", NrPolaKontrahInfo03Wyplata))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaKontrahInfo04Wyplata", NrPolaKontrahInfo04Wyplata))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "KontrahInfo02", KontrahInfo02))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "KontrahInfo03", KontrahInfo03))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "KontrahInfo04", KontrahInfo04))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaTresc01", NrPolaTresc01))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaTresc02", NrPolaTresc02))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaTresc03", NrPolaTresc03))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaTresc04", NrPolaTresc04))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Tresc02", Tresc02))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Tresc03", Tresc03))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Tresc04", Tresc04))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "TrescDolaczKontrah", TrescDolaczKontrah))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "RachunekWirt", RachunekWirt))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaRachunekWirt", NrPolaRachunekWirt))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "RachunekWirtPoprzFraza", RachunekWirtPoprzFraza))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "RachunekWirtFraza", RachunekWirtFraza))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "RachunekWirtIloscZnakow", RachunekWirtIloscZnakow))

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "KosztyPrzychody", KosztyPrzychody))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "NrPolaKosztyPrzychody", NrPolaKosztyPrzychody))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "KosztyKody", KosztyKody))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "PrzychodyKody", PrzychodyKody))

    End Sub

#End Region

#Region "Funkcje specyficzne dla obiektu"

    ''' <summary>
    ''' Plain wrapper over mvarLineEndType with no range check. Any integer loaded from the database
    ''' or XML is accepted and only resolved later by LineEndChars.
    ''' </summary>
    Public Property LineEndType() As ELineEndType
        Get
            Return mvarLineEndType
        End Get
        Set(ByVal value As ELineEndType)
            mvarLineEndType = value
        End Set
    End Property

    ''' <summary>
    ''' Converts the stored choice into the characters that end a line. For example, LF gives a
    ''' single line feed, and CRLF gives carriage return plus line feed.
    ''' </summary>
    Public ReadOnly Property LineEndChars() As String
        Get
            Select Case mvarLineEndType
                Case ELineEndType.CRLF
                    Return vbCrLf
                Case ELineEndType.LF
                    Return vbLf
            End Select
            ' Reached for any value outside the enum, such as 0 read from a row. Callers therefore
            ' always get a usable terminator, equal to the CRLF default.
            Return vbCrLf
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the code-page combo box from the three ECodePage members in a fixed order. The item
    ''' whose Id equals lSelectedItem is selected; for example, ISO_8859_2 selects index 1.
    ''' </summary>
    Public Sub FillCboCodePage(ByVal lObjCbo As ComboBox, ByVal lSelectedItem As ECodePage)

        Dim lLItems As New Collection
        Dim lInd As Integer

        ' Clearing first keeps repeated calls from duplicating items. If no item matches
        ' lSelectedItem, the box is left without a selection.
        Call lObjCbo.Items.Clear()

        Call lLItems.Add(New CListItem(CInt(ECodePage.WIN_1250), "Windows 1250"))
        Call lLItems.Add(New CListItem(CInt(ECodePage.ISO_8859_2), "ISO 8859-2"))
        Call lLItems.Add(New CListItem(CInt(ECodePage.UTF_8), "UTF-8"))

        For Each lObjListItem As CListItem In lLItems
            lInd = lObjCbo.Items.Add(lObjListItem)
            ' Compares the item's Integer Id with the enum by numeric value, which is why each
            ' CListItem is built from CInt of the member.
            If lObjListItem.Id = lSelectedItem Then
                lObjCbo.SelectedIndex = lInd
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same pattern as FillCboCodePage, with two items: CRLF at index 0 and LF at index 1. A value
    ''' outside the enum leaves nothing selected, even though LineEndChars would treat it as CRLF.
    ''' </summary>
    Public Sub FillCboLineEndType(ByVal lObjCbo As ComboBox, ByVal lSelectedItem As ELineEndType)

        Dim lLItems As New Collection
        Dim lInd As Integer

        Call lObjCbo.Items.Clear()

        Call lLItems.Add(New CListItem(CInt(ELineEndType.CRLF), "CRLF"))
        Call lLItems.Add(New CListItem(CInt(ELineEndType.LF), "LF"))

        For Each lObjListItem As CListItem In lLItems
            lInd = lObjCbo.Items.Add(lObjListItem)
            If lObjListItem.Id = lSelectedItem Then
                lObjCbo.SelectedIndex = lInd
            End If
        Next

    End Sub

    ''' <summary>
    ''' Offers six fixed patterns as plain strings rather than CListItem objects, so the selected
    ''' item is the pattern text itself. The default rrrr-mm-dd selects index 0.
    ''' </summary>
    Public Sub FillCboDateFormat(ByVal lObjCbo As ComboBox, ByVal lSelectedItem As String)

        Dim lLItems As New Collection
        Dim lInd As Integer

        Call lObjCbo.Items.Clear()

        Call lLItems.Add("rrrr-mm-dd")
        Call lLItems.Add("dd-mm-rrrr")
        Call lLItems.Add("rrrr.mm.dd")
        Call lLItems.Add("dd.mm.rrrr")
        Call lLItems.Add("rrrrmmdd")
        Call lLItems.Add("ddmmrrrr")

        For Each lStr As String In lLItems
            lInd = lObjCbo.Items.Add(lStr)
            ' The selection needs an exact string match. A stored pattern not among the six, or
            ' differing only in letter case under the default binary comparison, leaves the box
            ' without a selection.
            If lStr = lSelectedItem Then
                lObjCbo.SelectedIndex = lInd
            End If
        Next

    End Sub

#End Region

End Class
