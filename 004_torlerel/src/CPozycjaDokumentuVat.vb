' Holds one line of a VAT document and stores it in the tbPozycjeDokumentowVat table. The line
' carries net, VAT and gross amounts, a deduction percentage with the net and VAT amounts to
' deduct, an optional period, a rate, a type and an optional date. The base class handles
' persistence through the overrides here. SetSqlFields names the columns, SetSqlParams supplies
' insert and update values, FillObjectFromDb loads a row, and SetXmlNode and FillObjectFromXml
' write and read an XML form. The owning document is kept in Parent, and its Id becomes
' IdDokumentuVat, so Parent must be set before saving or exporting.
Imports System.Collections.Specialized

Public Class CPozycjaDokumentuVat
    Inherits CBaseDbObject

    ''' <summary>
    ''' Rate and type start as empty objects rather than Nothing, so SetSqlParams and SetXmlNode can
    ''' read their Id even on a line that was never filled; the period instead stays Nothing until
    ''' set and is written as NULL.
    ''' </summary>
    Private mvarStawkaVat As New CStawkaVat
    Private mvarTypVat As New CTypVat
    Private mvarWrNetto As Decimal = 0
    Private mvarWrVat As Decimal = 0
    Private mvarWrBrutto As Decimal = 0

    Private mvarOkres As COkres
    Private mvarProcentOdliczenia As Decimal = 0
    Private mvarWrNettoDoOdliczenia As Decimal = 0
    Private mvarWrVatDoOdliczenia As Decimal = 0
    ''' <summary>
    ''' CApp.EmptyDate stands for "no date" and maps to a database NULL in both directions (see
    ''' FillObjectFromDb and SetSqlParams).
    ''' </summary>
    Public DataTpDz As Date = CApp.EmptyDate

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    ''' <summary>
    ''' An id of zero or below leaves an empty, unsaved line instead of loading one.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        ' Parent is assigned before Fill so that FillObjectFromDb sees it and does not load the
        ' owning document again from IdDokumentuVat.
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbPozycjeDokumentowVat"
    End Function

    Public Overrides Function FriendName() As String
        Return "Pozycja dokumentu vat"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
        ' Every column added here has a matching @-named parameter in SetSqlParams, so a new
        ' column needs an entry in both places.
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdDokumentuVat")
        lTbFields.Add("IdOkresu")
        lTbFields.Add("IdStawkiVat")
        lTbFields.Add("IdTypuVat")
        lTbFields.Add("WrNetto")
        lTbFields.Add("WrVat")
        lTbFields.Add("WrBrutto")
        lTbFields.Add("ProcentOdliczenia")
        lTbFields.Add("WrNettoDoOdliczenia")
        lTbFields.Add("WrVatDoOdliczenia")
        lTbFields.Add("DataTpDz")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The owning document is loaded from the row's IdDokumentuVat only when no parent was
        ' given by the constructor.
        If IsNothing(Parent) Then
            Parent = New CDokumentVat(Db)
            Parent.Fill(lObjRow("IdDokumentuVat"))
        End If
        ' The period is the only nullable reference here; rate and type are loaded with no NULL
        ' check.
        If Not IsDBNull(lObjRow("IdOkresu")) Then
            mvarOkres = New COkres(Db)
            mvarOkres.Fill(lObjRow("IdOkresu"))
        Else
            mvarOkres = Nothing
        End If
        mvarStawkaVat = New CStawkaVat(Db)
        mvarStawkaVat.Fill(lObjRow("IdStawkiVat"))
        mvarTypVat = New CTypVat(Db)
        mvarTypVat.Fill(lObjRow("IdTypuVat"))
        mvarWrNetto = lObjRow("WrNetto")
        mvarWrVat = lObjRow("WrVat")
        mvarWrBrutto = lObjRow("WrBrutto")
        mvarProcentOdliczenia = lObjRow("ProcentOdliczenia")
        mvarWrNettoDoOdliczenia = lObjRow("WrNettoDoOdliczenia")
        mvarWrVatDoOdliczenia = lObjRow("WrVatDoOdliczenia")
        If Not IsDBNull(lObjRow("DataTpDz")) Then
            DataTpDz = lObjRow("DataTpDz")
        Else
            DataTpDz = CApp.EmptyDate
        End If
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        ' Other command types get only the parameters the base class adds.
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdDokumentuVat", Parent.Id))
                If Not IsNothing(mvarOkres) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdOkresu", mvarOkres.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdOkresu", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdStawkiVat", mvarStawkaVat.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuVat", mvarTypVat.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrNetto", mvarWrNetto))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrVat", mvarWrVat))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrBrutto", mvarWrBrutto))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@ProcentOdliczenia", mvarProcentOdliczenia))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrNettoDoOdliczenia", mvarWrNettoDoOdliczenia))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@WrVatDoOdliczenia", mvarWrVatDoOdliczenia))
                ' The sentinel date is sent as NULL, which the load path turns back into
                ' EmptyDate, so an unset date survives a save and reload unchanged.
                If IsNothing(DataTpDz) OrElse Date.Compare(DataTpDz, CApp.EmptyDate) = 0 Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataTpDz", DBNull.Value))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataTpDz", DataTpDz))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The XML form has fewer fields than the table: the deduction percentage, both deduction
    ''' amounts and DataTpDz are neither written nor read, so after an import they keep whatever
    ''' values the object already had.
    ''' </summary>
    Public Overrides Sub FillObjectFromXml(ByVal lObjXmlElement As System.Xml.XmlElement)
        MyBase.FillObjectFromXml(lObjXmlElement)
        If IsNothing(Parent) Then
            Parent = New CDokumentVat(CLng(lObjXmlElement("IdDokumentuVat").InnerText))
        End If
        mvarOkres = Nothing
        ' An empty IdOkresu, as SetXmlNode writes when there is no period, fails IsNumeric, so the
        ' period stays Nothing; a Nothing period therefore comes back as Nothing after a round
        ' trip.
        If IsNumeric(lObjXmlElement("IdOkresu").InnerText) Then mvarOkres = New COkres(lObjXmlElement("IdOkresu").InnerText)
        mvarStawkaVat = New CStawkaVat(lObjXmlElement("IdStawkiVat").InnerText)
        mvarTypVat = New CTypVat(lObjXmlElement("IdTypuVat").InnerText)
        mvarWrNetto = lObjXmlElement("WrNetto").InnerText
        mvarWrVat = lObjXmlElement("WrVat").InnerText
        mvarWrBrutto = lObjXmlElement("WrBrutto").InnerText
    End Sub

    Protected Overrides Sub SetXmlNode(ByVal lObjXmlDoc As Xml.XmlDocument, ByRef lObjXmlElement As Xml.XmlElement)
        MyBase.SetXmlNode(lObjXmlDoc, lObjXmlElement)
        ' Parent.Id is read with no check, so Parent must be set before export.
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdDokumentuVat", Parent.Id))
        If Not IsNothing(mvarOkres) Then
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdOkresu", mvarOkres.Id))
        Else
            lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdOkresu", ""))
        End If

        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdStawkiVat", mvarStawkaVat.Id))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "IdTypuVat", mvarTypVat.Id))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "WrNetto", mvarWrNetto))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "WrVat", mvarWrVat))
        lObjXmlElement.AppendChild(GetNewXmlElement(lObjXmlDoc, "WrBrutto", mvarWrBrutto))
    End Sub

    ''' <summary>
    ''' The accessors below only store and return values with no recalculation; setting WrNetto does
    ''' not update WrVat or WrBrutto, so callers must keep the amounts consistent with each other.
    ''' </summary>
    Friend Property StawkaVat() As CStawkaVat
        Get
            StawkaVat = mvarStawkaVat
        End Get
        Set(ByVal value As CStawkaVat)
            mvarStawkaVat = value
        End Set
    End Property

    Friend Property TypVat() As CTypVat
        Get
            TypVat = mvarTypVat
        End Get
        Set(ByVal value As CTypVat)
            mvarTypVat = value
        End Set
    End Property

    Friend Property Okres() As COkres
        Get
            Okres = mvarOkres
        End Get
        Set(ByVal value As COkres)
            mvarOkres = value
        End Set
    End Property

    Friend Property WrNetto() As Decimal
        Get
            WrNetto = mvarWrNetto
        End Get
        Set(ByVal Value As Decimal)
            mvarWrNetto = Value
        End Set
    End Property

    Friend Property WrVat() As Decimal
        Get
            WrVat = mvarWrVat
        End Get
        Set(ByVal Value As Decimal)
            mvarWrVat = Value
        End Set
    End Property

    Friend Property WrBrutto() As Decimal
        Get
            WrBrutto = mvarWrBrutto
        End Get
        Set(ByVal Value As Decimal)
            mvarWrBrutto = Value
        End Set
    End Property

    ''' <summary>
    ''' The percentage is stored as given, with no range check.
    ''' </summary>
    Friend Property ProcentOdliczenia() As Decimal
        Get
            ProcentOdliczenia = mvarProcentOdliczenia
        End Get
        Set(ByVal Value As Decimal)
            mvarProcentOdliczenia = Value
        End Set
    End Property

    Friend Property WrNettoDoOdliczenia() As Decimal
        Get
            WrNettoDoOdliczenia = mvarWrNettoDoOdliczenia
        End Get
        Set(ByVal Value As Decimal)
            mvarWrNettoDoOdliczenia = Value
        End Set
    End Property

    Friend Property WrVatDoOdliczenia() As Decimal
        Get
            WrVatDoOdliczenia = mvarWrVatDoOdliczenia
        End Get
        Set(ByVal Value As Decimal)
            mvarWrVatDoOdliczenia = Value
        End Set
    End Property
End Class
