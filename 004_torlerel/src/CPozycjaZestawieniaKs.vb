''' <summary>
''' Holds one position of a hierarchical statement in tbPozycjeZestawienKs. Its parent is either
''' another position or the statement itself (CZestawienieKs), and the parent's runtime type name
''' decides the stored IdParent, the numbering scope, the level and the Lp. Each position owns two
''' lazily filled child collections: nested positions and accounts. Saving writes this row first and
''' then, in AfterUpdate, its child collections with this object as parent; deleting clears and
''' saves the children in BeforeUpdate, before the row goes. Amounts are worked out top-down: Oblicz
''' recurses into sub-positions and, at the leaves, into accounts, and the Kwota getter sums or
''' averages the results.
''' </summary>
Public Class CPozycjaZestawieniaKs
    Inherits CBaseDbItemSort

    'pola stałe
    Private mvarLp As String = ""
    ''' <summary>
    ''' Sequence number among siblings. BeforeUpdate assigns it only when the row is inserted, and
    ''' PozValue is built from it.
    ''' </summary>
    Private mvarPoz As Integer = 0
    ''' <summary>
    ''' Cached path key made of the zero-padded Poz of every ancestor and of this item. The PozValue
    ''' getter recomputes it while it is blank or the row is unsaved.
    ''' </summary>
    Private mvarPozValue As String = ""
    Private mvarFilled As Boolean = False
    ''' <summary>
    ''' Amount for the previous period. ObliczKwotePop overwrites it only when TypKwotyPop is Auto.
    ''' </summary>
    Private mvarKwotaPop As Decimal = 0
    ''' <summary>
    ''' Stored amount. The Kwota getter overwrites it for Suma and Srednia, and returns it unchanged
    ''' for Formula and Kwota.
    ''' </summary>
    Private mvarKwota As Decimal = 0
    Private mvarTypKwotyPop As eTypKwotyPop = eTypKwotyPop.Auto
    Private mvarTypKwoty As eTypKwoty = eTypKwoty.Suma
    Private mvarNewPage As CApp.YesNo = CApp.YesNo.No

    'pola obiektowe
    Private mvarKonta As New CKontaZestawieniaKs(Me)
    Private mvarPozycje As New CPozycjeZestawieniaKs(Me)

    ''' <summary>
    ''' Runs the field initializers. Every other constructor chains here first.
    ''' </summary>
    Friend Sub New()

    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        ' The collections are recreated after Db is assigned, so they are built against an object
        ' that already has its database.
        Me.mvarKonta = New CKontaZestawieniaKs(Me)
        Me.mvarPozycje = New CPozycjeZestawieniaKs(Me)
    End Sub

    ''' <summary>
    ''' Used for a new child whose parent is known. Because Parent is set, FillObjectFromDb will not
    ''' rebuild the parent from the row.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        'zawsze przy inicjacji nowego obiektu
        Me.New()
        Me.Parent = lObjParent

    End Sub

    ''' <summary>
    ''' An Id of 0 or less leaves a new, unsaved object. Otherwise Parent is still Nothing, so
    ''' FillObjectFromDb reconstructs the parent chain from IdParent or IdZestawienia.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        'zawsze przy wypełnianiu obiektu z bazy danych
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)

    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        'zawsze przy wypełnianiu obiektu z bazy danych
        Me.New()
        ' Parent is set before Fill, so the row's IdParent lookup is skipped and the caller's
        ' parent instance is kept.
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbPozycjeZestawienKs"
    End Function

        ''' <summary>
        ''' Lists the columns read and written for this row. The matching values come from
        ''' SetSqlParams.
        ''' </summary>
        Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
            MyBase.SetSqlFields(lTbFields)
            lTbFields.Add("IdParent")
            lTbFields.Add("IdZestawienia")
            lTbFields.Add("Lp")
            lTbFields.Add("AutoLp")
            lTbFields.Add("Poz")
            lTbFields.Add("PozValue")
            lTbFields.Add("Poziom")
            lTbFields.Add("KwotaPop")
            lTbFields.Add("Kwota")
            lTbFields.Add("TypKwotyPop")
            lTbFields.Add("TypKwoty")
            lTbFields.Add("NewPage")
        End Sub

        Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
            MyBase.FillObjectFromDb(lObjRow)
            ' Only when no parent was supplied. A NULL IdParent marks a top-level row, so the
            ' statement becomes the parent. Otherwise the parent position is loaded, and it in
            ' turn loads its own parent up to the statement.
            If IsNothing(Me.Parent) Then
                If Not IsDBNull(lObjRow("IdParent")) Then
                    Me.Parent = New CPozycjaZestawieniaKs(Me.Db)
                    DirectCast(Me.Parent, CPozycjaZestawieniaKs).Fill(lObjRow("IdParent"))
                Else
                    Me.Parent = New CZestawienieKs(Me.Db)
                    DirectCast(Me.Parent, CZestawienieKs).Fill(lObjRow("IdZestawienia"))
                End If
            End If
            ' These assignments rely on implicit conversion, so a DBNull in any of these columns
            ' raises a cast error instead of leaving the default.
            Me.mvarLp = lObjRow("Lp")
            Me.mvarPoz = lObjRow("Poz")
            Me.mvarPozValue = lObjRow("PozValue")
            Me.mvarKwotaPop = lObjRow("KwotaPop")
            Me.mvarKwota = lObjRow("Kwota")
            Me.mvarTypKwotyPop = lObjRow("TypKwotyPop")
            Me.mvarTypKwoty = lObjRow("TypKwoty")
            Me.mvarNewPage = lObjRow("NewPage")

            ' Recreated after loading, so the child collections start unfilled and bind to this
            ' filled instance. They load on first access.
            Me.mvarKonta = New CKontaZestawieniaKs(Me)
            Me.mvarPozycje = New CPozycjeZestawieniaKs(Me)
        End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                ' A position parent stores its Id in IdParent, and a statement parent stores NULL.
                ' Any other parent type adds no @IdParent parameter.
                Select Case TypeName(Me.Parent)
                    Case "CPozycjaZestawieniaKs"
                        lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@IdParent", DirectCast(Me.Parent, CPozycjaZestawieniaKs).Id))
                    Case "CZestawienieKs"
                        lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@IdParent", System.DBNull.Value))
                End Select
                ' Zestawienie climbs the parent chain, so rows at every depth store the same
                ' statement Id.
                lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@IdZestawienia", Me.Zestawienie.Id))
                ' Under automatic numbering this writes the number computed from the current
                ' position in the collection, not the stored text.
                lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@Lp", Me.Lp))
                lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@Poz", Me.Poz))
                ' For a row still unsaved (Id 0), this computes PozValue from Poz and the parent's
                ' PozValue before it is stored.
                lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@PozValue", Me.PozValue))
                lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@Poziom", Me.Poziom))
                lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@KwotaPop", Me.mvarKwotaPop))
                lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@Kwota", Me.mvarKwota))
                lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@TypKwotyPop", Me.mvarTypKwotyPop))
                lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@TypKwoty", Me.mvarTypKwoty))
                lObjCmd.Parameters.Add(New Data.SqlClient.SqlParameter("@NewPage", Me.mvarNewPage))
        End Select
    End Sub

    ''' <summary>
    ''' On insert, assigns Poz for a new row. On delete, removes the children first so that no child
    ''' rows are left pointing at this one.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        'before update
        Dim lRet As New CRet
        lRet = MyBase.BeforeUpdate(e)
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
                If lRet.BResult Then
                    ' Poz is assigned only to rows without an Id, so existing rows keep their
                    ' number even if siblings are reordered or deleted. The number is taken from
                    ' GetNewMaxId among rows with the same IdParent, or among top-level rows of
                    ' the same statement.
                    If Me.Id = 0 Then
                        'dla tego IdParent ustalamy kolejny numer porządkowy dla tej pozycji
                        Select Case TypeName(Me.Parent)
                            Case "CPozycjaZestawieniaKs"
                                Me.mvarPoz = GetNewMaxId("Poz", "WHERE IdParent  = " & DirectCast(Me.Parent, CPozycjaZestawieniaKs).Id)
                            Case "CZestawienieKs"
                                Me.mvarPoz = GetNewMaxId("Poz", "WHERE IdParent IS NULL AND IdZestawienia = " & Me.Zestawienie.Id)
                        End Select
                    End If
                End If
            ' Sub-positions are cleared and saved, then accounts, each step only if the previous
            ' one succeeded. The first failing result is returned, and the row delete depends on
            ' it.
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    Me.Pozycje.Clear()
                    lRet = Me.Pozycje.Save
                End If
                If lRet.BResult Then
                    Me.Konta.Clear()
                    lRet = Me.Konta.Save
                End If
        End Select
        Return lRet

    End Function

    ''' <summary>
    ''' Children are saved only after this row has been written, so they can reference its Id.
    ''' Parent is reassigned to this object before each collection is saved.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        'after update
        Dim lRet As New CRet
        lRet = MyBase.AfterUpdate(e)
        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    ' Reading Pozycje or Konta fills the collection from the database if needed.
                    ' Saving is skipped when there are neither items nor pending deletions.
                    If Me.Pozycje.Count > 0 Or Me.Pozycje.DeletedItems.Count > 0 Then
                        Me.Pozycje.Parent = Me
                        lRet = Me.Pozycje.Save
                    End If
                End If
                If lRet.BResult Then
                    If Me.Konta.Count > 0 Or Me.Konta.DeletedItems.Count > 0 Then
                        Me.Konta.Parent = Me
                        lRet = Me.Konta.Save
                    End If
                End If
        End Select
        Return lRet
    End Function


    ''' <summary>
    ''' Climbs through position parents to the statement. Returns Nothing when Parent is unset or of
    ''' another type.
    ''' </summary>
    Friend ReadOnly Property Zestawienie As CZestawienieKs
        Get
            Select Case TypeName(Me.Parent)
                Case "CPozycjaZestawieniaKs"
                    Return DirectCast(Me.Parent, CPozycjaZestawieniaKs).Zestawienie
                Case "CZestawienieKs"
                    Return DirectCast(Me.Parent, CZestawienieKs)
            End Select
            Return Nothing
        End Get
    End Property

        Public Overridable Sub OnStatus(ByVal lPercent As Short, ByVal lStrStatusText As String)

        End Sub

        ''' <summary>
        ''' Builds a sortable path key. For example, a parent key "00001" and Poz 3 give
        ''' "0000100003". A top-level item with Poz 3 gives "00003". Padding to five digits keeps
        ''' text order equal to numeric order up to 99999 per level.
        ''' </summary>
        Friend ReadOnly Property PozValue As String
            Get
                'jeśli rekord jeszcze nie istenieje to oblicza PozValue
                If Trim(mvarPozValue) = "" Or Me.Id = 0 Then
                    Select Case TypeName(Me.Parent)
                        Case "CPozycjaZestawieniaKs"
                            mvarPozValue = DirectCast(Me.Parent, CPozycjaZestawieniaKs).PozValue & CStr(mvarPoz).PadLeft(5, "0"c)
                        Case "CZestawienieKs"
                            mvarPozValue = CStr(mvarPoz).PadLeft(5, "0"c)
                    End Select
                End If
                Return mvarPozValue
            End Get
        End Property

        Friend ReadOnly Property Poz As Integer
            Get
                Return mvarPoz
            End Get
        End Property

        ''' <summary>
        ''' Clears the combo before adding, so repeated calls do not duplicate items. The entry
        ''' whose Id equals lSelected is selected. With no match, the selection left by Clear
        ''' remains.
        ''' </summary>
        Friend Sub FillCboTypKwoty(ByVal lObjCbo As ComboBox, Optional ByVal lSelected As CPozycjaZestawieniaKs.eTypKwoty = eTypKwoty.Suma)
            Dim lObjListItem As CListItem
            Dim lInt32Index As Integer = 0
            lObjCbo.Items.Clear()
            lObjCbo.Items.Add(New CListItem(eTypKwoty.Suma, "Suma"))
            lObjCbo.Items.Add(New CListItem(eTypKwoty.Srednia, "Średnia"))
            lObjCbo.Items.Add(New CListItem(eTypKwoty.Formula, "Formuła"))
            lObjCbo.Items.Add(New CListItem(eTypKwoty.Kwota, "Wskazana kwota"))
            For Each lObjListItem In lObjCbo.Items
                If lObjListItem.Id = lSelected Then
                    lObjCbo.SelectedIndex = lInt32Index
                End If
                lInt32Index += 1
            Next
        End Sub

        ''' <summary>
        ''' Returns an empty string for a value outside eTypKwoty.
        ''' </summary>
        Friend Function TypKwotyAsString(ByVal lTyp As eTypKwoty) As String
            TypKwotyAsString = ""
            Select Case lTyp
                Case eTypKwoty.Suma
                    TypKwotyAsString = "Suma"
                Case eTypKwoty.Srednia
                    TypKwotyAsString = "Średnia"
                Case eTypKwoty.Formula
                    TypKwotyAsString = "Formuła"
                Case eTypKwoty.Kwota
                    TypKwotyAsString = "Wskazana kwota"
            End Select
        End Function

        ''' <summary>
        ''' Same pattern as FillCboTypKwoty, for the two previous-period modes.
        ''' </summary>
        Friend Sub FillCboTypKwotyPop(ByVal lObjCbo As ComboBox, Optional ByVal lSelected As CPozycjaZestawieniaKs.eTypKwotyPop = eTypKwotyPop.Auto)
            Dim lObjListItem As CListItem
            Dim lInt32Index As Integer = 0
            lObjCbo.Items.Clear()
            lObjCbo.Items.Add(New CListItem(eTypKwotyPop.Auto, "Auto"))
            lObjCbo.Items.Add(New CListItem(eTypKwotyPop.Kwota, "Wskazana kwota"))
            For Each lObjListItem In lObjCbo.Items
                If lObjListItem.Id = lSelected Then
                    lObjCbo.SelectedIndex = lInt32Index
                End If
                lInt32Index += 1
            Next
        End Sub

        Friend Function TypKwotyPopAsString(ByVal lTyp As eTypKwotyPop) As String
            TypKwotyPopAsString = ""
            Select Case lTyp
                Case eTypKwotyPop.Auto
                    TypKwotyPopAsString = "Auto"
                Case eTypKwotyPop.Kwota
                    TypKwotyPopAsString = "Wskazana kwota"
            End Select
        End Function

        ''' <summary>
        ''' Copies each item's current position in its collection into Sort, recursively through
        ''' sub-positions. Saved after this, the collection's ORDER BY Sort reloads the positions in
        ''' the order shown.
        ''' </summary>
        Friend Sub SetSortFieldsFromIndex()
            Me.Sort = Me.Index
            Dim lObjPozycja As CPozycjaZestawieniaKs
            For Each lObjPozycja In Me.Pozycje
                lObjPozycja.SetSortFieldsFromIndex()
            Next
        End Sub

        Friend Property KwotaPop As Decimal
            Get
                Return mvarKwotaPop
            End Get
            Set(ByVal Value As Decimal)
                mvarKwotaPop = Value
            End Set
        End Property

        ''' <summary>
        ''' Only passes the call down to sub-positions and stops at the first failure. With no
        ''' sub-positions, it returns a new CRet.
        ''' </summary>
        Friend Function ObliczFormuly(ByVal lObjOkresOdDo As COkresOdDo) As CRet
            Dim lObjPozycja As CPozycjaZestawieniaKs
            Dim lRet As New CRet
            If Me.Pozycje.Count > 0 Then
                For Each lObjPozycja In Me.Pozycje
                    lRet = lObjPozycja.ObliczFormuly(lObjOkresOdDo)
                    If Not lRet.BResult Then
                        Exit For
                    End If
                Next
            End If
            Return lRet
        End Function

        ''' <summary>
        ''' Only Auto positions look up last year's amount, and they match on Lp within the previous
        ''' statement in the source database, so renumbering changes which row matches. Kwota-type
        ''' positions keep their entered value, and their sub-positions are not visited.
        ''' </summary>
        Friend Function ObliczKwotePop(ByVal lObjSrcDb As CDb, ByVal lIdZestawieniaLastYear As Integer) As CRet
            Dim lObjPozycja As CPozycjaZestawieniaKs
            Dim lRet As New CRet
            Dim lDblKwotaPop As Decimal = 0
            If Me.TypKwotyPop = CPozycjaZestawieniaKs.eTypKwotyPop.Auto Then
                lDblKwotaPop = lObjSrcDb.ExecuteScalar("SELECT Kwota FROM " & TableName() & " WHERE Lp = '" & Replace(Me.Lp, "'", "''") & "' AND IdZestawienia = " & lIdZestawieniaLastYear)
                If Not IsDBNull(lDblKwotaPop) Then
                    Me.KwotaPop = lDblKwotaPop
                End If

                ' Recursion happens only inside the Auto branch, so a Kwota-type position also
                ' skips its whole subtree.
                If Me.Pozycje.Count > 0 Then
                    For Each lObjPozycja In Me.Pozycje
                        lRet = lObjPozycja.ObliczKwotePop(lObjSrcDb, lIdZestawieniaLastYear)
                        If Not lRet.BResult Then
                            Exit For
                        End If
                    Next
                End If
            End If
            Return lRet
        End Function

        ''' <summary>
        ''' A position with sub-positions delegates to them and ignores its own accounts. Only leaf
        ''' positions calculate their accounts. Processing stops at the first failed result.
        ''' </summary>
        Friend Function Oblicz(ByVal lObjOkresOdDo As COkresOdDo) As CRet
            Dim lObjPozycja As CPozycjaZestawieniaKs
            Dim lObjKonto As CKontoZestawieniaKs
            Dim lRet As New CRet
            If Me.Pozycje.Count > 0 Then
                For Each lObjPozycja In Me.Pozycje
                    lRet = lObjPozycja.Oblicz(lObjOkresOdDo)
                    If Not lRet.BResult Then
                        Exit For
                    End If
                Next
            Else
                For Each lObjKonto In Me.Konta
                    lRet = lObjKonto.Oblicz(lObjOkresOdDo)
                    If Not lRet.BResult Then
                        Exit For
                    End If
                Next
            End If
            Return lRet
        End Function

    ''' <summary>
    ''' 0 for a top-level position, plus one per nesting level. For example, a sub-position of a
    ''' sub-position gives 2.
    ''' </summary>
    Friend ReadOnly Property Poziom As Integer
        Get
            Select Case TypeName(Me.Parent)
                Case "CPozycjaZestawieniaKs"

                    Return (DirectCast(Me.Parent, CPozycjaZestawieniaKs).Poziom + 1)
                Case "CZestawienieKs"
                    Return 0
            End Select
        End Get
    End Property

    ''' <summary>
    ''' With AutoLp, the number is the parent's Lp plus this item's 1-based Index and a dot. For
    ''' example, parent "1." and Index 2 give "1.3.". A top-level item returns its 1-based Index and a dot. The value
    ''' depends on the item's current position in its collection.
    ''' </summary>
    Friend Property Lp As String
        Get
            ' Zestawienie must resolve through the parent chain. With no statement parent, this
            ' line throws instead of returning the stored Lp.
            If Me.Zestawienie.AutoLp = CApp.YesNo.Yes Then
                'jeśli autmatyczny to oblicz
                Select Case TypeName(Me.Parent)
                    Case "CPozycjaZestawieniaKs"

                        Return DirectCast(Me.Parent, CPozycjaZestawieniaKs).Lp & (Me.Index + 1).ToString & "."
                    Case "CZestawienieKs"
                        Return (Me.Index + 1).ToString & "."
                End Select
            Else
                'jeśli ręczny to pobierz wprowadzony numer lp
                Return mvarLp
            End If

            ' Reached only in automatic mode when Parent is neither a position nor a statement.
            Return mvarLp
        End Get
        Set(ByVal Value As String)
            ' In automatic mode an assigned Lp is discarded, and the getter keeps computing it
            ' from the position.
            If Me.Zestawienie.AutoLp = CApp.YesNo.No Then
                mvarLp = Value
            End If
        End Set
    End Property

        ''' <summary>
        ''' Reading Kwota recomputes Suma and Srednia from sub-positions or, at a leaf, from
        ''' accounts, and stores the result in mvarKwota. The value saved later is therefore the one
        ''' from the last read.
        ''' </summary>
        Friend Property Kwota() As Decimal
            Get
                Kwota = 0
                Dim lObjKonto As CKontoZestawieniaKs
                Dim lObjPozycja As CPozycjaZestawieniaKs
                Select Case mvarTypKwoty
                    Case eTypKwoty.Suma, eTypKwoty.Srednia
                        If Me.Pozycje.Count > 0 Then
                            For Each lObjPozycja In Me.Pozycje
                                Kwota = Kwota + lObjPozycja.Kwota
                            Next
                        Else
                            For Each lObjKonto In Me.Konta
                                Kwota = Kwota + lObjKonto.Kwota
                            Next
                        End If
                        Select Case mvarTypKwoty
                            Case eTypKwoty.Srednia
                                If Me.Pozycje.Count > 0 Then
                                    ' Example: sub-position amounts 10, 20 and 25 sum to 55, and
                                    ' 55 / 3 = 18.333... is formatted to "18.33" and converted
                                    ' back to a two-decimal value. With no children or accounts,
                                    ' no division takes place and the amount stays 0.
                                    Kwota = PVToDecimal(Format(Kwota / Me.Pozycje.Count, "0.00"), 2)
                                ElseIf Me.Konta.Count > 0 Then
                                    Kwota = PVToDecimal(Format(Kwota / Me.Konta.Count, "0.00"), 2)
                                End If
                        End Select
                        mvarKwota = Kwota
                    Case eTypKwoty.Formula
                    Case eTypKwoty.Kwota
                End Select
                Return mvarKwota
            End Get
            Set(ByVal Value As Decimal)
                mvarKwota = Value
            End Set
        End Property

    Friend Property TypKwoty As eTypKwoty
        Get
            Return mvarTypKwoty
        End Get
        Set(ByVal Value As eTypKwoty)
            mvarTypKwoty = Value
        End Set
    End Property

    Friend Property TypKwotyPop As eTypKwotyPop
        Get
            Return mvarTypKwotyPop
        End Get
        Set(ByVal Value As eTypKwotyPop)
            mvarTypKwotyPop = Value
        End Set
    End Property

    Friend Property NewPage As CApp.YesNo
        Get
            Return mvarNewPage
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarNewPage = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the database on first access. Later reads return the same instance until
    ''' FillObjectFromDb replaces it.
    ''' </summary>
    Friend ReadOnly Property Konta As CKontaZestawieniaKs
        Get
            If Not mvarKonta.Filled Then
                mvarKonta.FillCollection()
            End If
            Return mvarKonta
        End Get
    End Property

    Friend ReadOnly Property Pozycje As CPozycjeZestawieniaKs
        Get
            If Not mvarPozycje.Filled Then
                mvarPozycje.FillCollection()
            End If
            Return mvarPozycje
        End Get
    End Property

    ''' <summary>
    ''' Saved as integers in the TypKwoty column, so changing these values alters the meaning of
    ''' existing rows. Only Suma and Srednia are calculated by the Kwota getter.
    ''' </summary>
    Public Enum eTypKwoty
        Suma = 1
        Srednia = 2
        Formula = 3
        Kwota = 4
    End Enum

    ''' <summary>
    ''' Saved as integers in TypKwotyPop. Only Auto is refreshed from the previous statement.
    ''' </summary>
    Public Enum eTypKwotyPop
        Auto = 1
        Kwota = 2
    End Enum

End Class
