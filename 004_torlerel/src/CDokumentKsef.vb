' Stores one Ksef invoice document as a row in tbDokumentyKsef: its raw Xml, an HTML preview,
' header data such as parties, amounts, dates and type, an internal approval status, and an
' optional link to a CWzorzecDokKsef template. It overrides CBaseDbObject hooks to supply the
' column list, the SQL parameters and row loading. Its before and after update hooks cascade saves
' to the nested CThirdSubjects collection, whose rows in tbDokumentyKsefThirdSubjects point back
' through IdDokumentuKsef. The invoice Xml is parsed lazily into Fa3 by the date getters. A
' related accounting document is found in tbDokumenty by matching KsefNumber.
Imports torlerel.Ksef.Fa3.CFa3.CFaktura.CFa.CBaseP_6_OkresFa

Public Class CDokumentKsef
    Inherits CBaseDbObject

    ''' <summary>
    ''' Parsed form of Xml, Nothing until GetDataZdarzenia or GetTerminPlatnosci parses it. Once
    ''' set, both getters reuse it as is, so it reflects Xml as it was when parsed. Either getter
    ''' sets it back to Nothing on failure, which makes the next call parse again.
    ''' </summary>
    Public Fa3 As Ksef.Fa3.CFa3

    ''' <summary>
    ''' A new instance gets a fresh value here, and FillObjectFromDb replaces it with the stored
    ''' one.
    ''' </summary>
    Public Guid As Guid = Guid.NewGuid
    ''' <summary>
    ''' Saved both as its number and, through StatusWewOpis(), as text in the StatusWewOpis column.
    ''' </summary>
    Public StatusWew As EStatusWew = EStatusWew.Brak
    Public Kontekst As EKontekst
    Public DataWyslaniaOdebrania As Date
    Public Xml As String = ""
    Public HtmlPreview As String = ""
    Public Opis As String = ""
    Public BuyerIdentifierType As EBuyerIdentifierType
    Public BuyerIdentifierValue As String = ""
    Public BuyerName As String = ""
    Public SellerNip As String = ""
    Public SellerName As String = ""
    Public AcquisitionDate As DateTimeOffset
    Public AuthorizedSubjectNip As String = ""
    Public AuthorizedSubjectName As String = ""
    Public AuthorizedSubjectRole As Integer = 0
    Public Currency As String = ""
    Public FormCodeSchemaVersion As String = ""
    Public FormCodeSystemCode As String = ""
    Public FormCodeValue As String = ""
    Public GrossAmount As Decimal = 0
    Public HasAttachment As Boolean
    Public HashOfCorrectedInvoice As String = ""
    Public InvoiceHash As String = ""
    Public InvoiceNumber As String = ""
    Public InvoiceType As EInvoiceType
    Public InvoicingDate As DateTimeOffset
    Public InvoicingMode As EInvoicingMode
    Public IsSelfInvoicing As Boolean
    Public IssueDate As DateTimeOffset
    Public KsefNumber As String = ""
    Public NetAmount As Decimal = 0
    Public PermanentStorageDate As DateTimeOffset
    Public VatAmount As Decimal = 0

    ''' <summary>
    ''' Optional. It is saved as IdWzorcaDokKsef, and DBNull is written when it is Nothing.
    ''' </summary>
    Public WzorzecDokKsef As CWzorzecDokKsef = Nothing

    ''' <summary>
    ''' Values are stored as integers and the combo helper uses the same numbers as item ids, so
    ''' existing numbers must not change.
    ''' </summary>
    Public Enum EStatusWew
        Brak = 0 'Default
        Zatwierdzono = 1
        Zablokowano = 2
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, so FillCboKontekst selects index value minus one, for example
    ''' Podmiot3 (3) selects index 2.
    ''' </summary>
    Public Enum EKontekst
        Nabywca = 1
        Sprzedawca = 2
        Podmiot3 = 3
    End Enum

    Public Enum EBuyerIdentifierType
        None = 0
        Other = 1
        Nip = 2
        VatUe = 3
    End Enum

    ''' <summary>
    ''' Persisted as its integer value in the InvoiceType column, so reordering members would change
    ''' the meaning of saved rows.
    ''' </summary>
    Public Enum EInvoiceType
        Vat = 0
        Zal = 1
        Kor = 2
        Roz = 3
        Upr = 4
        KorZal = 5
        KorRoz = 6
        VatPef = 7
        VatPefSp = 8
        KorPef = 9
        VatRr = 10
        KorVatRr = 11
    End Enum

    Public Enum EInvoicingMode
        Online = 0
        Offline = 1
    End Enum

    Public Sub New(lDb As CDb)
        MyBase.New(lDb)
    End Sub

    Public Overrides Function FriendName() As String
        Return "Dokument Ksef"
    End Function

    Protected Overrides Function TableName() As String
        Return "tbDokumentyKsef"
    End Function

    ''' <summary>
    ''' Each name added here has a matching @ parameter in SetSqlParams, so a new column must be
    ''' added in both places. StatusWewOpis is a column with no backing field; its value comes from
    ''' the function of that name.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Guid")
        lTbFields.Add("StatusWew")
        lTbFields.Add("StatusWewOpis")
        lTbFields.Add("Kontekst")
        lTbFields.Add("DataWyslaniaOdebrania")
        lTbFields.Add("Xml")
        lTbFields.Add("HtmlPreview")
        lTbFields.Add("Opis")
        lTbFields.Add("BuyerIdentifierType")
        lTbFields.Add("BuyerIdentifierValue")
        lTbFields.Add("BuyerName")
        lTbFields.Add("SellerNip")
        lTbFields.Add("SellerName")
        lTbFields.Add("AcquisitionDate")
        lTbFields.Add("AuthorizedSubjectNip")
        lTbFields.Add("AuthorizedSubjectName")
        lTbFields.Add("AuthorizedSubjectRole")
        lTbFields.Add("Currency")
        lTbFields.Add("FormCodeSchemaVersion")
        lTbFields.Add("FormCodeSystemCode")
        lTbFields.Add("FormCodeValue")
        lTbFields.Add("GrossAmount")
        lTbFields.Add("HasAttachment")
        lTbFields.Add("HashOfCorrectedInvoice")
        lTbFields.Add("InvoiceHash")
        lTbFields.Add("InvoiceNumber")
        lTbFields.Add("InvoiceType")
        lTbFields.Add("InvoicingDate")
        lTbFields.Add("InvoicingMode")
        lTbFields.Add("IsSelfInvoicing")
        lTbFields.Add("IssueDate")
        lTbFields.Add("KsefNumber")
        lTbFields.Add("NetAmount")
        lTbFields.Add("PermanentStorageDate")
        lTbFields.Add("VatAmount")
        lTbFields.Add("IdWzorcaDokKsef")
    End Sub

    ''' <summary>
    ''' Row values are assigned with implicit conversion, so a DBNull in any column except
    ''' HashOfCorrectedInvoice and IdWzorcaDokKsef fails the conversion; those two are the only
    ''' nullable columns handled.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        Me.Guid = lObjRow.Item("Guid")
        Me.StatusWew = lObjRow.Item("StatusWew")
        Me.Kontekst = lObjRow.Item("Kontekst")
        Me.DataWyslaniaOdebrania = lObjRow.Item("DataWyslaniaOdebrania")
        Me.Xml = lObjRow.Item("Xml")
        Me.HtmlPreview = lObjRow.Item("HtmlPreview")
        Me.Opis = lObjRow.Item("Opis")
        Me.BuyerIdentifierType = lObjRow.Item("BuyerIdentifierType")
        Me.BuyerIdentifierValue = lObjRow.Item("BuyerIdentifierValue")
        Me.BuyerName = lObjRow.Item("BuyerName")
        Me.SellerNip = lObjRow.Item("SellerNip")
        Me.SellerName = lObjRow.Item("SellerName")
        Me.AcquisitionDate = lObjRow.Item("AcquisitionDate")
        Me.AuthorizedSubjectNip = lObjRow.Item("AuthorizedSubjectNip")
        Me.AuthorizedSubjectName = lObjRow.Item("AuthorizedSubjectName")
        Me.AuthorizedSubjectRole = lObjRow.Item("AuthorizedSubjectRole")
        Me.Currency = lObjRow.Item("Currency")
        Me.FormCodeSchemaVersion = lObjRow.Item("FormCodeSchemaVersion")
        Me.FormCodeSystemCode = lObjRow.Item("FormCodeSystemCode")
        Me.FormCodeValue = lObjRow.Item("FormCodeValue")
        Me.GrossAmount = lObjRow.Item("GrossAmount")
        Me.HasAttachment = lObjRow.Item("HasAttachment")
        ' A NULL hash, for example on an invoice that corrects nothing, becomes an empty string.
        If IsDBNull(lObjRow.Item("HashOfCorrectedInvoice")) = False Then Me.HashOfCorrectedInvoice = lObjRow.Item("HashOfCorrectedInvoice") Else Me.HashOfCorrectedInvoice = ""
        Me.InvoiceHash = lObjRow.Item("InvoiceHash")
        Me.InvoiceNumber = lObjRow.Item("InvoiceNumber")
        Me.InvoiceType = lObjRow.Item("InvoiceType")
        Me.InvoicingDate = lObjRow.Item("InvoicingDate")
        Me.InvoicingMode = lObjRow.Item("InvoicingMode")
        Me.IsSelfInvoicing = lObjRow.Item("IsSelfInvoicing")
        Me.IssueDate = lObjRow.Item("IssueDate")
        Me.KsefNumber = lObjRow.Item("KsefNumber")
        Me.NetAmount = lObjRow.Item("NetAmount")
        Me.PermanentStorageDate = lObjRow.Item("PermanentStorageDate")
        Me.VatAmount = lObjRow.Item("VatAmount")
        ' The template is loaded through its own Fill on a new object that shares this document's
        ' Db.
        If IsDBNull(lObjRow.Item("IdWzorcaDokKsef")) = False Then
            Me.WzorzecDokKsef = New CWzorzecDokKsef(Db)
            Me.WzorzecDokKsef.Fill(lObjRow.Item("IdWzorcaDokKsef"))
        Else
            Me.WzorzecDokKsef = Nothing
        End If

        ' Replaces the child collection with a fresh, unfilled one, so the ThirdSubjects getter
        ' reloads this row's children on next access instead of keeping earlier items. Because it
        ' is not filled here, loading a document does not load its children at once, which also
        ' lets CThirdSubject load its parent without recursion.
        mvarThirdSubjects = New CThirdSubjects(Me)

    End Sub

    ''' <summary>
    ''' Only insert and update add these parameters; a delete gets only what the base class adds.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Guid", Me.Guid))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@StatusWew", Me.StatusWew))
                ' The text is computed at save time from StatusWew, for example Zatwierdzono is
                ' written as "Zatwierdzony".
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@StatusWewOpis", Me.StatusWewOpis))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Kontekst", Me.Kontekst))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataWyslaniaOdebrania", Me.DataWyslaniaOdebrania))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Xml", Me.Xml))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@HtmlPreview", Me.HtmlPreview))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Opis", Me.Opis))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@BuyerIdentifierType", Me.BuyerIdentifierType))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@BuyerIdentifierValue", Me.BuyerIdentifierValue))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@BuyerName", Me.BuyerName))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SellerNip", Me.SellerNip))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SellerName", Me.SellerName))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@AcquisitionDate", Me.AcquisitionDate))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@AuthorizedSubjectNip", Me.AuthorizedSubjectNip))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@AuthorizedSubjectName", Me.AuthorizedSubjectName))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@AuthorizedSubjectRole", Me.AuthorizedSubjectRole))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Currency", Me.Currency))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FormCodeSchemaVersion", Me.FormCodeSchemaVersion))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FormCodeSystemCode", Me.FormCodeSystemCode))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@FormCodeValue", Me.FormCodeValue))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@GrossAmount", Me.GrossAmount))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@HasAttachment", Me.HasAttachment))
                ' Guards against Nothing assigned from outside, so the column receives an empty
                ' string rather than NULL.
                If IsNothing(HashOfCorrectedInvoice) = False Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@HashOfCorrectedInvoice", Me.HashOfCorrectedInvoice))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@HashOfCorrectedInvoice", ""))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@InvoiceHash", Me.InvoiceHash))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@InvoiceNumber", Me.InvoiceNumber))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@InvoiceType", Me.InvoiceType))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@InvoicingDate", Me.InvoicingDate))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@InvoicingMode", Me.InvoicingMode))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IsSelfInvoicing", Me.IsSelfInvoicing))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IssueDate", Me.IssueDate))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@KsefNumber", Me.KsefNumber))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NetAmount", Me.NetAmount))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@PermanentStorageDate", Me.PermanentStorageDate))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@VatAmount", Me.VatAmount))
                ' With no template the foreign key is written as DBNull; otherwise the template's
                ' Id is written.
                If IsNothing(WzorzecDokKsef) = False Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdWzorcaDokKsef", Me.WzorzecDokKsef.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdWzorcaDokKsef", DBNull.Value))
                End If

        End Select
    End Sub

    ''' <summary>
    ''' On delete, the child collection is emptied and saved before the document row goes, so child
    ''' rows pointing at IdDokumentuKsef are handled first. Reading ThirdSubjects loads the children
    ''' before they are cleared. If the base hook already failed, the children are left untouched
    ''' and its result is returned.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.BeforeUpdate(e)
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult = True Then
                    ThirdSubjects.Clear()
                    lRet = ThirdSubjects.Save
                End If
            Case Else
                'Nop
        End Select
        Return lRet
    End Function

    ''' <summary>
    ''' Children are saved after the document, because their IdDokumentuKsef parameter reads
    ''' Parent.Id, which on insert only exists once the document row is written. The save is skipped
    ''' when there is nothing to write and nothing to delete. Parent is pointed back at this object
    ''' first, so the collection uses this document's current Id.
    ''' </summary>
    Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.AfterUpdate(e)

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                If lRet.BResult = True Then
                    If Me.ThirdSubjects.Count > 0 Or Me.ThirdSubjects.DeletedItems.Count > 0 Then
                        Me.ThirdSubjects.Parent = Me
                        lRet = Me.ThirdSubjects.Save
                    End If
                End If
            Case SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult = True Then
                    If Me.ThirdSubjects.Count > 0 Or Me.ThirdSubjects.DeletedItems.Count > 0 Then
                        Me.ThirdSubjects.Parent = Me
                        lRet = Me.ThirdSubjects.Save
                    End If
                End If
            Case Else
                'Nic
        End Select

        Return lRet

    End Function

    Public Overrides Function Validate(lValidateType As CBaseDbObject.eValidateType) As CRet
        Select Case lValidateType
            Case Is = eValidateType.Delete
            Case Else
        End Select


        Return MyBase.Validate(lValidateType)
    End Function

    ''' <summary>
    ''' Returns the event date through lValue and reports success or an error message in the CRet.
    ''' The default is the date part of PermanentStorageDate. If the parsed invoice has a
    ''' P_6_OkresFa, that value replaces it: a period gives its end date P_6_Do, and a single date
    ''' gives its value. Any other type keeps the default.
    ''' </summary>
    Public Function GetDataZdarzenia(ByRef lValue As Date) As CRet
        lValue = Me.PermanentStorageDate.Date

        Try
            ' Parses Xml only once per object. A parse error returns failure with lValue still
            ' holding the default.
            If IsNothing(Me.Fa3) Then
                Try
                    Me.Fa3 = torlerel.Ksef.Fa3.CFa3.Create(Me.Xml)
                Catch ex As Exception
                    Me.Fa3 = Nothing
                    Return New CRet(False, ex.Message)
                End Try
            End If

            If IsNothing(Me.Fa3.Faktura.Fa.P_6_OkresFa) = False Then
                ' Matching is done on the runtime class name as text, so renaming COkresFa or CP_6
                ' would make both cases stop matching without an error.
                Select Case TypeName(Me.Fa3.Faktura.Fa.P_6_OkresFa)
                    Case "COkresFa"
                        lValue = CType(Me.Fa3.Faktura.Fa.P_6_OkresFa, COkresFa).P_6_Do.Value
                    Case "CP_6"
                        lValue = CType(Me.Fa3.Faktura.Fa.P_6_OkresFa, CP_6).Value
                End Select
            End If
        Catch ex As Exception
            ' Catches errors from navigating the parsed tree, for example a missing Faktura or Fa,
            ' and clears Fa3 so the next call parses again.
            Me.Fa3 = Nothing
            Return New CRet(False, ex.Message)
        End Try

        Return New CRet
    End Function

    ''' <summary>
    ''' Returns the payment due date through lValue, defaulting to the date part of
    ''' PermanentStorageDate when the invoice has no Platnosc, no terms, or a first term without
    ''' Termin.
    ''' </summary>
    Public Function GetTerminPlatnosci(ByRef lValue As Date) As CRet

        lValue = Me.PermanentStorageDate.Date

        Try
            If IsNothing(Me.Fa3) Then
                Try
                    Me.Fa3 = torlerel.Ksef.Fa3.CFa3.Create(Me.Xml)
                Catch ex As Exception
                    Me.Fa3 = Nothing
                    Return New CRet(False, ex.Message)
                End Try
            End If

            If IsNothing(Me.Fa3.Faktura.Fa.Platnosc) = False Then
                If Me.Fa3.Faktura.Fa.Platnosc.TerminPlatnosciColl.Count > 0 Then
                    ' Only the first payment term is used; any later terms are ignored.
                    Dim lTerminPlatnosci As torlerel.Ksef.Fa3.CFa3.CFaktura.CFa.CPlatnosc.CTerminPlatnosciColl.CTerminPlatnosci = Me.Fa3.Faktura.Fa.Platnosc.TerminPlatnosciColl(0)
                    If IsNothing(lTerminPlatnosci.Termin) = False Then
                        lValue = lTerminPlatnosci.Termin.Value
                    End If
                End If
            End If
        Catch ex As Exception
            Me.Fa3 = Nothing
            Return New CRet(False, ex.Message)
        End Try

        Return New CRet
    End Function

    ''' <summary>
    ''' True when tbDokumenty has a row with this KsefNumber. Single quotes are doubled so the
    ''' number stays one SQL literal, for example O'K becomes O''K. An empty KsefNumber returns
    ''' False without a query.
    ''' </summary>
    Public ReadOnly Property ExistDokumentKsiegowy As Boolean
        Get
            If Me.KsefNumber = "" Then Return False

            Dim lDataRow As DataRow = Me.Db.GetDataTableRow("SELECT Id FROM tbDokumenty WHERE KsefNumber = '" & KsefNumber.Replace("'", "''") & "'", False)

            Return IsNothing(lDataRow) = False
        End Get
    End Property

    ''' <summary>
    ''' Uses the same lookup as ExistDokumentKsiegowy, then loads the found row into a
    ''' CDokumentKsiegowy. It returns Nothing for an empty number, for no row, for an Id that is not
    ''' positive, or when Fill fails.
    ''' </summary>
    Public Function DokumentKsiegowy() As CDokumentKsiegowy
        If Me.KsefNumber = "" Then Return Nothing

        Dim lDataRow As DataRow = Me.Db.GetDataTableRow("SELECT Id FROM tbDokumenty WHERE KsefNumber = '" & KsefNumber.Replace("'", "''") & "'", False)

        If IsNothing(lDataRow) = False Then
            If lDataRow.Item("Id") > 0 Then
                Dim lDokumentKsiegowy As New CDokumentKsiegowy(db)
                If lDokumentKsiegowy.Fill(lDataRow.Item("Id")).BResult = True Then
                    Return lDokumentKsiegowy
                End If
            End If
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Builds a throwaway document on lDb and reports whether FillByField found a row with that
    ''' KsefNumber.
    ''' </summary>
    Public Shared Function Exist(lKsefNumber As String, lDb As CDb) As Boolean
        Dim lDokumentKsef As New CDokumentKsef(lDb)
        Return lDokumentKsef.FillByField("KsefNumber", lKsefNumber).BResult
    End Function

    ''' <summary>
    ''' Any status other than the two handled cases, including Brak, yields "Brak". The combo box
    ''' labels the same value "Brak decyzji", so the stored text and the displayed text differ.
    ''' </summary>
    Public Function StatusWewOpis() As String
        Select Case Me.StatusWew
            Case Is = EStatusWew.Zablokowano
                Return "Zablokowany"
            Case Is = EStatusWew.Zatwierdzono
                Return "Zatwierdzony"
        End Select
        Return "Brak"
    End Function

    ''' <summary>
    ''' Item ids equal the enum values, and here the selected index also equals the value, for
    ''' example Zablokowano (2) selects index 2.
    ''' </summary>
    Public Shared Sub FillCboStatusWew(lObjCbo As ComboBox, lSelected As EStatusWew)
        lObjCbo.Items.Clear()

        lObjCbo.Items.Add(New CListItem(0, "Brak decyzji"))
        lObjCbo.Items.Add(New CListItem(1, "Zatwierdzony"))
        lObjCbo.Items.Add(New CListItem(2, "Zablokowany"))

        Select Case lSelected
            Case Is = EStatusWew.Brak : lObjCbo.SelectedIndex = 0
            Case Is = EStatusWew.Zatwierdzono : lObjCbo.SelectedIndex = 1
            Case Is = EStatusWew.Zablokowano : lObjCbo.SelectedIndex = 2
        End Select
    End Sub

    ''' <summary>
    ''' Ids 1 to 3 match EKontekst. A value outside the three cases leaves nothing selected after
    ''' the Clear.
    ''' </summary>
    Public Shared Sub FillCboKontekst(lObjCbo As ComboBox, lSelected As EKontekst)
        lObjCbo.Items.Clear()

        lObjCbo.Items.Add(New CListItem(1, "Nabycie"))
        lObjCbo.Items.Add(New CListItem(2, "Sprzedaż"))
        lObjCbo.Items.Add(New CListItem(3, "Podmiot3"))

        Select Case lSelected
            Case Is = EKontekst.Nabywca : lObjCbo.SelectedIndex = 0
            Case Is = EKontekst.Sprzedawca : lObjCbo.SelectedIndex = 1
            Case Is = EKontekst.Podmiot3 : lObjCbo.SelectedIndex = 2
        End Select
    End Sub

    ''' <summary>
    ''' Child collection of a document. Its rows are tied to the parent through the IdDokumentuKsef
    ''' column named by ParentFieldName.
    ''' </summary>
    Public Class CThirdSubjects
        Inherits CBaseDbCollection

        Friend Sub New(lObjParent As CDokumentKsef)
            MyBase.New(lObjParent)
        End Sub

        Protected Overrides ReadOnly Property ParentFieldName As String
            Get
                Return "IdDokumentuKsef"
            End Get
        End Property

        Protected Overrides Function TableName() As String
            Return "tbDokumentyKsefThirdSubjects"
        End Function

        ''' <summary>
        ''' Creates each item with the owning document as parent, then loads it by id, so
        ''' FillObjectFromDb finds a matching Parent and does not reload the document.
        ''' </summary>
        Protected Overrides Function GetDbObjectItem(lIntId As Integer, lObjParent As CBaseDbObject) As CBaseDbObject
            Dim lRet As CBaseDbObject = New CThirdSubject(lObjParent)
            lRet.Fill(lIntId)
            Return lRet
        End Function

        ''' <summary>
        ''' One third party named on the document, stored with its identifier type and value, name
        ''' and numeric role.
        ''' </summary>
        Public Class CThirdSubject
            Inherits CBaseDbObject
            Public IdentifierType As EThirdSubjectIdentifierType = EThirdSubjectIdentifierType.None
            Public IdentifierValue As String = ""
            Public Name As String = ""
            Public Role As Integer = 0

            Public Enum EThirdSubjectIdentifierType
                None = 0 'Default
                Other = 1
                Nip = 2
                VatUe = 3
                InternalId = 4
            End Enum

            ''' <summary>
            ''' Standalone form. FillObjectFromDb then loads the owning document itself, because
            ''' there is no parent.
            ''' </summary>
            Public Sub New(lDb As CDb)
                MyBase.New(lDb)
            End Sub

            Friend Sub New(lObjParent As CBaseDbObject)
                MyBase.New(lObjParent)
            End Sub

            Protected Overrides Function TableName() As String
                Return "tbDokumentyKsefThirdSubjects"
            End Function

            Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
                MyBase.SetSqlFields(lTbFields)
                lTbFields.Add("IdDokumentuKsef")
                lTbFields.Add("IdentifierType")
                lTbFields.Add("IdentifierValue")
                lTbFields.Add("Name")
                lTbFields.Add("Role")
            End Sub

            Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
                MyBase.FillObjectFromDb(lObjRow)

                ' Loads the owning document when there is no parent or when the row belongs to a
                ' different document, so Parent.Id is valid for later saves. For example, an item
                ' created with a parent whose Id is 5, filled from a row with IdDokumentuKsef 7,
                ' switches to document 7.
                If IsNothing(Me.Parent) = True OrElse Me.Parent.Id <> CInt(lObjRow.Item("IdDokumentuKsef")) Then
                    Me.Parent = New CDokumentKsef(Me.Db)
                    Me.Parent.Fill(lObjRow.Item("IdDokumentuKsef"))
                End If

                Me.IdentifierType = lObjRow.Item("IdentifierType")
                Me.IdentifierValue = lObjRow.Item("IdentifierValue")
                Me.Name = lObjRow.Item("Name")
                Me.Role = lObjRow.Item("Role")

            End Sub

            Protected Overrides Sub SetSqlParams(ByRef lObjCmd As Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
                MyBase.SetSqlParams(lObjCmd, lCommandType)

                Select Case lCommandType
                    Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                        ' Requires Parent to be set and already saved. CDokumentKsef ensures this
                        ' by saving children in AfterUpdate.
                        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdDokumentuKsef", Me.Parent.Id))
                        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdentifierType", Me.IdentifierType))
                        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdentifierValue", Me.IdentifierValue))
                        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Name", Me.Name))
                        lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Role", Me.Role))
                End Select
            End Sub


        End Class

    End Class

    ''' <summary>
    ''' Initial empty collection. FillObjectFromDb replaces it after each load.
    ''' </summary>
    Private mvarThirdSubjects As New CThirdSubjects(Me)

    ''' <summary>
    ''' The getter fills the collection on first access, which runs a query. The setter points the
    ''' new collection's Parent at this document so its saves use this document's Id.
    ''' </summary>
    Public Property ThirdSubjects() As CThirdSubjects
        Get
            If mvarThirdSubjects.Filled = False Then mvarThirdSubjects.FillCollection(False)
            Return mvarThirdSubjects
        End Get
        Set(ByVal value As CThirdSubjects)
            mvarThirdSubjects = value
            mvarThirdSubjects.Parent = Me
        End Set
    End Property


End Class
