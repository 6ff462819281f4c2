''' <summary>
''' Stores posting templates for KSeF documents as a three-level tree: template items, their ledger
''' entries (account, side, filter) and each entry's amount rules (amount type and two multipliers).
''' Each level is a CBaseDbObject subclass paired with a CBaseDbCollection subclass that finds
''' children by the parent's key column (IdWzorca, IdPozycjiWzorca, IdZapisuWzorca). Child
''' collections are created empty and filled from the database on first property access. Saving
''' cascades downward: after an insert or update, an item saves its child collection, and before a
''' delete it empties that collection and saves it so the children are processed first.
''' </summary>
Public Class CPozycjaWzorcaDokKsef
    Inherits CBaseDbItemSort

    ''' <summary>
    ''' Creates the child collection up front so the Zapisy getter always has an object to test for
    ''' Filled.
    ''' </summary>
    Friend Sub New()
        MyBase.New()

        mvarZapisy = New CZapisyWzorcaDokKsef(Me)
    End Sub

    ''' <summary>
    ''' Me.New already built a collection; this one replaces it after Db is assigned.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)

        Me.New()
        Db = lObjDb

        mvarZapisy = New CZapisyWzorcaDokKsef(Me)
    End Sub


    ''' <summary>
    ''' An id of zero or less skips loading and leaves a new, unsaved item.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()

        If lInt32Id > 0 Then

            Fill(lInt32Id)
        End If
    End Sub


    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub


    ''' <summary>
    ''' Parent is assigned before Fill so that FillObjectFromDb keeps it rather than loading the
    ''' template again from IdWzorca.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()

        Parent = lObjParent

        If lInt32Id > 0 Then

            Fill(lInt32Id)

        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbPozycjeWzorcowDokKsef"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CPozycjaWzorcaDokKsef"
    End Function

    Public Overrides Function FriendName() As String
        Return "Pozycja wzorca księgowania dokumentu ksef"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdWzorca")
    End Sub


    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' When loaded without a parent, the owning template is read from the row's IdWzorca so
        ' that Parent.Id is available for later saves.
        If IsNothing(Parent) Then
            Parent = New torlerel.CWzorzecDokKsef(Db)
            Parent.Fill(lObjRow.Item("IdWzorca"))

        End If

        ' Fresh collection bound to the item just read, so entries are fetched for this row on the
        ' next Zapisy access.
        mvarZapisy = New CZapisyWzorcaDokKsef(Me)

    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)

        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType

            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

                ' Parent must be set on insert and update, because its Id is written as the
                ' foreign key.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdWzorca", Parent.Id))

        End Select

    End Sub


    ''' <summary>
    ''' On delete, the entries are cleared and saved before this row is removed, and the result of
    ''' that save is returned. Every other command type returns a new CRet unchanged.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet

        Dim lRet As New CRet

        Select Case e

            Case SqlCommandType.SqlCommandTypeDelete

                If lRet.BResult Then
                    Zapisy.Clear()
                    lRet = Zapisy.Save()
                End If

            Case Else

        End Select

        Return lRet

    End Function

    ''' <summary>
    ''' Reading Zapisy.Count fills the collection if needed. The save is skipped when there is
    ''' nothing to write and no pending deletions. Zapisy.Parent is set again just before saving so
    ''' the entries write this item's current Id.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e

            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

                If lRet.BResult Then
                    If (Zapisy.Count > 0) Or (Zapisy.DeletedItems.Count > 0) Then
                        Zapisy.Parent = Me
                        lRet = Zapisy.Save()
                    End If
                End If

        End Select

        Return lRet

    End Function

    Private mvarZapisy As CZapisyWzorcaDokKsef
    ''' <summary>
    ''' Lazy loader: the first Get runs FillCollection, and later Gets return the same instance
    ''' until FillObjectFromDb or the setter replaces it.
    ''' </summary>
    Friend Property Zapisy() As CZapisyWzorcaDokKsef
        Get
            If Not mvarZapisy.Filled Then
                mvarZapisy.FillCollection()
            End If

            Return mvarZapisy
        End Get

        Set(ByVal Value As CZapisyWzorcaDokKsef)
            ' The assigned collection is re-parented to this item so its saves use this item's Id.
            mvarZapisy = Value
            mvarZapisy.Parent = Me
        End Set
    End Property

End Class

''' <summary>
''' Items of one template, selected by IdWzorca and ordered by Sort.
''' </summary>
Public Class CPozycjeWzorcaDokKsef
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CWzorzecDokKsef)
        MyBase.New(lObjParent)

    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdWzorca"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbPozycjeWzorcowDokKsef"
    End Function

    ''' <summary>
    ''' Passes the parent in, so the loaded item skips its own parent lookup in FillObjectFromDb.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjItem As CBaseDbObject = New CPozycjaWzorcaDokKsef(lObjParent)
        lObjItem.Fill(lIntId)
        Return lObjItem
    End Function

    ''' <summary>
    ''' Builds an item from an XML element instead of a database row, with the given parent.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject

        Dim lObjItem As New CPozycjaWzorcaDokKsef(lObjParent)

        lObjItem.FillObjectFromXml(lObjXmlElement)

        Return lObjItem

    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function

End Class

''' <summary>
''' One ledger entry of a template item: account number, side, sort order and an optional text
''' filter whose meaning is set by TypFiltra. It owns a collection of amount rules that follows the
''' same lazy-fill and cascade-save pattern as its parent item.
''' </summary>
Public Class CZapisWzorcaDokKsef
    Inherits CBaseDbObject

    ''' <summary>
    ''' Implicit values 0 to 4, which FillCboTypFiltra uses as both list ids and positions.
    ''' </summary>
    Public Enum ETypFitra
        Brak
        FragmentNazwyTowaru
        DokladnaNazwaTowaru
        Indeks
        PKWiU
    End Enum

    Friend Sub New()
        MyBase.New()

        mvarKwoty = New CKwotyZapisuWzorcaDokKsef(Me)

    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb

        mvarKwoty = New CKwotyZapisuWzorcaDokKsef(Me)

    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbZapisyWzorcowDokKsef"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CZapisWzorcaDokKsef"
    End Function

    Public Overrides Function FriendName() As String
        Return "Zapis wzorca księgowania dokumentu Ksef"
    End Function

    ''' <summary>
    ''' Defaults for a new entry: sort 0, empty account and filter, side Wn, no filter type.
    ''' </summary>
    Public Sort As Int32 = 0
    Public NrKonta As String = ""
    Public Filtr As String = ""
    Public Strona As CApp.WnMa = CApp.WnMa.Wn
    Public TypFiltra As ETypFitra = ETypFitra.Brak

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdPozycjiWzorca")
        lTbFields.Add("Sort")
        lTbFields.Add("NrKonta")
        lTbFields.Add("Filtr")
        lTbFields.Add("Strona")
        lTbFields.Add("TypFiltra")
    End Sub

    ''' <summary>
    ''' Each column must hold a value, because the row items are assigned directly and converted to
    ''' the field types. When there is no parent, the owning item is loaded from IdPozycjiWzorca.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        If IsNothing(Parent) Then
            Parent = New CPozycjaWzorcaDokKsef(Db)
            Parent.Fill(lObjRow.Item("IdPozycjiWzorca"))
        End If

        Sort = lObjRow.Item("Sort")
        NrKonta = lObjRow.Item("NrKonta")
        Filtr = lObjRow.Item("Filtr")
        Strona = lObjRow.Item("Strona")
        TypFiltra = lObjRow.Item("TypFiltra")


        ' Discards any previously loaded amounts so that Kwoty reloads them for this row.
        mvarKwoty = New CKwotyZapisuWzorcaDokKsef(Me)

    End Sub


    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)

        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

                ' Parameter names mirror SetSqlFields one for one; Strona and TypFiltra are passed
                ' as their enum values.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycjiWzorca", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Sort", Sort))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKonta", NrKonta))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Filtr", Filtr))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Strona", Strona))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypFiltra", TypFiltra))

        End Select


    End Sub

    ''' <summary>
    ''' Same pattern as the item's BeforeUpdate: on delete, the amounts are emptied and saved first,
    ''' and that result decides the outcome.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet

        Dim lRet As New CRet

        Select Case e

            Case SqlCommandType.SqlCommandTypeDelete

                If lRet.BResult Then
                    Kwoty.Clear()
                    lRet = Kwoty.Save()
                End If

            Case Else

        End Select

        Return lRet

    End Function


    ''' <summary>
    ''' Saves amounts only when some exist or some were removed; re-parenting first makes them write
    ''' this entry's Id.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e

            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

                If lRet.BResult Then

                    If (Kwoty.Count > 0) Or (Kwoty.DeletedItems.Count > 0) Then
                        Kwoty.Parent = Me
                        lRet = Kwoty.Save()
                    End If
                End If

        End Select

        Return lRet

    End Function

    Private mvarKwoty As CKwotyZapisuWzorcaDokKsef
    ''' <summary>
    ''' First access fills the collection from IdZapisuWzorca; the setter re-binds a replacement to
    ''' this entry.
    ''' </summary>
    Friend Property Kwoty() As CKwotyZapisuWzorcaDokKsef
        Get

            If Not mvarKwoty.Filled Then
                mvarKwoty.FillCollection()
            End If

            Return mvarKwoty
        End Get
        Set(ByVal Value As CKwotyZapisuWzorcaDokKsef)
            mvarKwoty = Value
            mvarKwoty.Parent = Me
        End Set
    End Property

    ''' <summary>
    ''' Items go in enum order with ids 0 to 4, so the selected index equals the enum value; for
    ''' example, Indeks (3) selects position 3. A value outside the enum matches no case, and no
    ''' selection is made.
    ''' </summary>
    Public Shared Sub FillCboTypFiltra(ByVal lCbo As ComboBox, ByVal lSelectedItem As ETypFitra)

        lCbo.Items.Clear()

        lCbo.Items.Add(New CListItem(0, "Brak"))
        lCbo.Items.Add(New CListItem(1, "Fragment nazwy towaru / usługi"))
        lCbo.Items.Add(New CListItem(2, "Dokładna nazwa towaru / usługi"))
        lCbo.Items.Add(New CListItem(3, "Indeks - kod towaru / usługi"))
        lCbo.Items.Add(New CListItem(4, "Symbol Polskiej Klasyfikacji Wyrobów i Usług"))

        Select Case lSelectedItem

            Case ETypFitra.Brak
                lCbo.SelectedIndex = 0
            Case ETypFitra.FragmentNazwyTowaru
                lCbo.SelectedIndex = 1
            Case ETypFitra.DokladnaNazwaTowaru
                lCbo.SelectedIndex = 2
            Case ETypFitra.Indeks
                lCbo.SelectedIndex = 3
            Case ETypFitra.PKWiU
                lCbo.SelectedIndex = 4

        End Select

    End Sub
End Class

''' <summary>
''' Entries of one template item, matched on IdPozycjiWzorca and ordered by Sort.
''' </summary>
Public Class CZapisyWzorcaDokKsef
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CPozycjaWzorcaDokKsef)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdPozycjiWzorca"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbZapisyWzorcowDokKsef"
    End Function

    ''' <summary>
    ''' The item is constructed with its parent before Fill, so no extra parent load happens.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjItem As CBaseDbObject = New CZapisWzorcaDokKsef(lObjParent)

        lObjItem.Fill(lIntId)

        Return lObjItem
    End Function

    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject

        Dim lObjItem As New CZapisWzorcaDokKsef(lObjParent)

        lObjItem.FillObjectFromXml(lObjXmlElement)

        Return lObjItem

    End Function

    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Sort"
    End Function

End Class

''' <summary>
''' One amount rule of a ledger entry: which document value to take (TypKwoty) and two decimal
''' multipliers, stored under IdZapisuWzorca. It has no children, so it needs no cascade hooks.
''' </summary>
Public Class CKwotaZapisuWzorcaDokKsef
    Inherits CBaseDbObject

    ''' <summary>
    ''' Numbering starts at 1, unlike ETypFitra, so list positions are one lower than the values.
    ''' </summary>
    Public Enum ETypKwoty
        WrNetto = 1
        WrVat = 2
        WrBrutto = 3
        WrVatPodlOdliczeniu = 4
        WrVatNiePodlOdliczeniu = 5
    End Enum

    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
    End Sub


    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()

        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()

        Parent = lObjParent

        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbKwotyZapisowWzorcowDokKsef"
    End Function

    Protected Overrides Function InnerName() As String
        Return "CKwotaZapisuWzorcaDokKsef"
    End Function

    Public Overrides Function FriendName() As String
        Return "Kwota zapisu wzorca księgowania dokumentu Ksef"
    End Function

    ''' <summary>
    ''' New rules default to the gross value, and both multipliers are 1.
    ''' </summary>
    Public TypKwoty As ETypKwoty = ETypKwoty.WrBrutto
    Public Mnoznik1 As Decimal = 1
    Public Mnoznik2 As Decimal = 1


    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdZapisuWzorca")
        lTbFields.Add("TypKwoty")
        lTbFields.Add("Mnoznik1")
        lTbFields.Add("Mnoznik2")

    End Sub

    ''' <summary>
    ''' When loaded without a parent, the owning entry is read from IdZapisuWzorca; the three value
    ''' columns must be non-null.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        If IsNothing(Parent) Then
            Parent = New CZapisWzorcaDokKsef(Db)
            Parent.Fill(lObjRow.Item("IdZapisuWzorca"))
        End If

        TypKwoty = lObjRow.Item("TypKwoty")
        Mnoznik1 = lObjRow.Item("Mnoznik1")
        Mnoznik2 = lObjRow.Item("Mnoznik2")

    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)

        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType

            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate

                ' Parent.Id is required on insert and update; other command types add no fields
                ' here.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdZapisuWzorca", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypKwoty", TypKwoty))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Mnoznik1", Mnoznik1))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Mnoznik2", Mnoznik2))


            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' List ids are the enum values 1 to 5, while SelectedIndex is the value minus one; for
    ''' example, WrBrutto (3) selects position 2. An unknown value leaves no selection.
    ''' </summary>
    Public Shared Sub FillCboTypKwoty(ByVal lObjCbo As ComboBox, ByVal lSelectedItem As ETypKwoty)

        lObjCbo.Items.Clear()

        lObjCbo.Items.Add(New CListItem(1, "Wartość netto"))
        lObjCbo.Items.Add(New CListItem(2, "Wartość vat"))
        lObjCbo.Items.Add(New CListItem(3, "Wartość brutto"))
        lObjCbo.Items.Add(New CListItem(4, "Wartość vat podl. odliczeniu"))
        lObjCbo.Items.Add(New CListItem(5, "Wartość vat nie podl. odliczeniu"))

        Select Case lSelectedItem
            Case ETypKwoty.WrNetto
                lObjCbo.SelectedIndex = 0
            Case ETypKwoty.WrVat
                lObjCbo.SelectedIndex = 1
            Case ETypKwoty.WrBrutto
                lObjCbo.SelectedIndex = 2
            Case ETypKwoty.WrVatPodlOdliczeniu
                lObjCbo.SelectedIndex = 3
            Case ETypKwoty.WrVatNiePodlOdliczeniu
                lObjCbo.SelectedIndex = 4
        End Select


    End Sub

    ''' <summary>
    ''' Short labels for display, assigned through the function name; any value outside 1 to 5
    ''' yields an empty string.
    ''' </summary>
    Public Shared Function TypKwotyAsString(ByVal lTypKwoty As ETypKwoty) As String
        Select Case lTypKwoty
            Case ETypKwoty.WrNetto
                TypKwotyAsString = "Wart. netto"
            Case ETypKwoty.WrVat
                TypKwotyAsString = "Wart. vat"
            Case ETypKwoty.WrBrutto
                TypKwotyAsString = "Wart. brutto"
            Case ETypKwoty.WrVatPodlOdliczeniu
                TypKwotyAsString = "Wart. vat podl. odliczeniu"
            Case ETypKwoty.WrVatNiePodlOdliczeniu
                TypKwotyAsString = "Wart. vat nie podl. odliczeniu"
            Case Else
                TypKwotyAsString = ""
        End Select
    End Function
End Class

''' <summary>
''' Amount rules of one entry, matched on IdZapisuWzorca; no OrderBy override is defined here.
''' </summary>
Public Class CKwotyZapisuWzorcaDokKsef
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CZapisWzorcaDokKsef)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            Return "IdZapisuWzorca"
        End Get
    End Property

    Protected Overrides Function TableName() As String
        Return "tbKwotyZapisowWzorcowDokKsef"
    End Function


    ''' <summary>
    ''' The rule is created with its parent, then filled by id.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lObjItem As CBaseDbObject = New CKwotaZapisuWzorcaDokKsef(lObjParent)
        lObjItem.Fill(lIntId)
        Return lObjItem
    End Function


    ''' <summary>
    ''' Builds a rule from XML with the given parent and no database read here.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject

        Dim lObjItem As New CKwotaZapisuWzorcaDokKsef(lObjParent)

        lObjItem.FillObjectFromXml(lObjXmlElement)

        Return lObjItem

    End Function

End Class
