' Represents a stored text of a given kind (a type code, a date and RTF content) that is kept in
' the tbTeksty table and can also be written to and read from XML. Each persistence path
' (SetSqlFields, FillObjectFromDb, SetSqlParams, FillObjectFromXml, SetXmlNode) first calls its
' base implementation and then handles the same three fields, mvarTyp, mvarData and mvarTresc.
' FillCboTyp lists the type codes for a combo box. TrescAsString turns the RTF content into plain
' text.
Imports System.Data.SqlClient
Imports System.Xml

Public Class CTekst
    Inherits torlerel.CBaseDbObjectItem

    ''' <summary>
    ''' Each numeric value is stored in the Typ column. It also equals both the item id and the list
    ''' position used in FillCboTyp.
    ''' </summary>
    Public Enum eTypTekstu
        DokumentCzynszowy = 0
        Pismo = 1
        WezwanieDoZaplaty = 2
        PotwierdzenieSalda = 3
        InformacjaInternetowa = 4
        DokumentyRozliczen = 5
        PowiadomieniaBank = 6
        NotaOdsetkowa = 7
        TrescRaportuKsiegowego = 8
        TrescSMS = 9
        PodsumowanieGlosowan = 10
        TrescEmail = 11
    End Enum

    Private mvarTyp As eTypTekstu = eTypTekstu.DokumentCzynszowy
    ''' <summary>
    ''' Defaults to the date and time at which the object was created.
    ''' </summary>
    Private mvarData As Date = Now
    Private mvarTresc As String = ""

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyClass.New()
        Me.Db = lObjDb
    End Sub

    ''' <summary>
    ''' Fill is called only for ids above zero. Any other id leaves the defaults: DokumentCzynszowy,
    ''' the creation time and empty content.
    ''' </summary>
    Friend Sub New(lInt32Id As Int32)
        MyClass.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbTeksty"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Tekst pisma"
    End Function

    ''' <summary>
    ''' These three names are added after the base class fields. FillObjectFromDb reads the same
    ''' names back, and SetSqlParams sends them as @-prefixed parameters, so a new column has to be
    ''' added in all three places.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("Typ")
            .Add("Data")
            .Add("Tresc")
        End With
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        With lObjRow
            ' The integer is converted to the enum implicitly, so a stored number outside 0–11 is
            ' still accepted. For such a value, FillCboTyp would select no item.
            mvarTyp = CInt(.Item("Typ"))
            mvarData = CDate(.Item("Data"))
            mvarTresc = CStr(.Item("Tresc"))
        End With
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As torlerel.CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            ' Only inserts and updates get these parameters. Any other command type carries only
            ' the parameters added by the base class.
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                With lObjCmd.Parameters
                    .Add(New SqlParameter("@Typ", mvarTyp))
                    .Add(New SqlParameter("@Data", mvarData))
                    .Add(New SqlParameter("@Tresc", mvarTresc))
                End With
        End Select
    End Sub

    Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        With Me
            ' The InnerText strings are converted implicitly. Typ expects the numeric text written
            ' by SetXmlNode, and Data is parsed with the current culture's date format.
            mvarTyp = lObjXmlElement("Typ").InnerText
            mvarData = lObjXmlElement("Data").InnerText
            mvarTresc = lObjXmlElement("Tresc").InnerText
        End With
    End Sub

    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As XmlDocument, ByRef lObjXmlElement As XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
        With Me
            ' CStr on the enum writes its number, not its name. For example, WezwanieDoZaplaty is
            ' written as "2".
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Typ", CStr(mvarTyp)))
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Data", CStr(mvarData)))
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "Tresc", CStr(mvarTresc)))
        End With
    End Sub


    ''' <summary>
    ''' Clears the list and adds one item per type. The Select Case then picks the index equal to
    ''' the enum value, so PotwierdzenieSalda (3) selects "Treść potwierdzenia salda" at index 3.
    ''' After Clear, any value without a matching Case leaves no item selected.
    ''' </summary>
    Friend Sub FillCboTyp(ByVal lObjCbo As ComboBox, lSelectedTyp As eTypTekstu)
        With lObjCbo
            .Items.Clear()
            .Items.Add(New CListItem(0, "Treść dokumentu czynszowego"))
            .Items.Add(New CListItem(1, "Pismo"))
            .Items.Add(New CListItem(2, "Treść wezwania do zapłaty"))
            .Items.Add(New CListItem(3, "Treść potwierdzenia salda"))
            .Items.Add(New CListItem(4, "Dokument publikowany w internecie"))
            .Items.Add(New CListItem(5, "Treść dokumentu rozliczenia"))
            .Items.Add(New CListItem(6, "Treść pisma do banku"))
            .Items.Add(New CListItem(7, "Treść noty odsetkowej"))
            .Items.Add(New CListItem(8, "Treść raportu księgowego"))
            .Items.Add(New CListItem(9, "Treść SMS"))
            .Items.Add(New CListItem(10, "Podsumowanie głosowań"))
            .Items.Add(New CListItem(11, "Treść E-mail"))

            Select Case lSelectedTyp
                Case eTypTekstu.DokumentCzynszowy
                    .SelectedIndex = 0
                Case eTypTekstu.Pismo
                    .SelectedIndex = 1
                Case eTypTekstu.WezwanieDoZaplaty
                    .SelectedIndex = 2
                Case eTypTekstu.PotwierdzenieSalda
                    .SelectedIndex = 3
                Case eTypTekstu.InformacjaInternetowa
                    .SelectedIndex = 4
                Case eTypTekstu.DokumentyRozliczen
                    .SelectedIndex = 5
                Case eTypTekstu.PowiadomieniaBank
                    .SelectedIndex = 6
                Case eTypTekstu.NotaOdsetkowa
                    .SelectedIndex = 7
                Case eTypTekstu.TrescRaportuKsiegowego
                    .SelectedIndex = 8
                Case eTypTekstu.TrescSMS
                    .SelectedIndex = 9
                Case eTypTekstu.PodsumowanieGlosowan
                    .SelectedIndex = 10
                Case eTypTekstu.TrescEmail
                    .SelectedIndex = 11
            End Select

        End With

    End Sub

    ''' <summary>
    ''' Loads Tresc into a temporary RichTextBox as RTF and returns its Text, which drops all
    ''' formatting. Content that is not valid RTF makes the Rtf setter throw. The Using block
    ''' disposes the control even when that happens.
    ''' </summary>
    Public Function TrescAsString() As String
        Using lRtf As New RichTextBox
            lRtf.Rtf = Tresc
            TrescAsString = lRtf.Text
        End Using
    End Function

#Region "Properties"

    Friend Property Typ() As eTypTekstu
        Get
            Typ = mvarTyp
        End Get
        Set(ByVal Value As eTypTekstu)
            mvarTyp = Value
        End Set
    End Property

    Friend Property Data() As Date
        Get
            Data = mvarData
        End Get
        Set(ByVal Value As Date)
            mvarData = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds RTF markup as expected by TrescAsString. It is stored and serialized unchanged.
    ''' </summary>
    Friend Property Tresc() As String
        Get
            Tresc = mvarTresc
        End Get
        Set(ByVal Value As String)
            mvarTresc = Value
        End Set
    End Property

#End Region

End Class
