' Defines database-backed lookup and record classes: three sorted lookup types (installation
' types, repair types and defect types) and two record types (an installation and a building
' repair). Each class names its table in TableName. The record types list their columns in
' SetSqlFields and bind a parameter of the same name, prefixed with @, in SetSqlParams for inserts
' and updates. FillObjectFromDb reads a row back and loads each referenced object by its id
' through a new instance bound to the same Db. CRemontBudynku owns a works collection,
' CPraceRemontu, that loads on first access; it is saved after the repair row is inserted or
' updated, and cleared and saved before the repair row is deleted. Each lookup type's
' CreateDefaultValues seeds its table only when the table has no rows.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

''' <summary>
''' Sorted lookup of installation types kept in tbTypyInstalacji; beyond the table name, display
''' name and default seeding, its behaviour comes from CBaseDbItemSort.
''' </summary>
Public Class CTypInstalacji
    Inherits CBaseDbItemSort

#Region "Constructor"
    ''' <summary>
    ''' Bare constructor that the other constructors chain to; it leaves Db unset.
    ''' </summary>
    Friend Sub New()

    End Sub

    ''' <summary>
    ''' Binds the object to a database wrapper, which Fill and Save on this instance then use.
    ''' </summary>
    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

#End Region

#Region "Constructors"
    ''' <summary>
    ''' An id of zero or below skips the load and leaves a new, unsaved object.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill, so it is already set while the row is being read.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

#End Region

#Region "Inherited"
    Protected Overrides Function TableName() As String
        Return "tbTypyInstalacji"

    End Function

    Public Overrides Function FriendName() As String
        Return "Instalacja"

    End Function

    ''' <summary>
    ''' Adds nothing to the base read; reads of any extra columns would go after the base call.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

    End Sub

    ''' <summary>
    ''' The delete branch has an empty body, so every command kind returns a freshly created CRet
    ''' and this type adds no pre-save step.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    'nothing for now
                End If
        End Select

        Return lRet

    End Function

    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
            End Select

        Return lRet

    End Function

    ''' <summary>
    ''' Seeds the table from "sort;name" strings split on ';'. For example, "2;Wodna" becomes Sort
    ''' "2" and Nazwa "Wodna". Each entry is saved on its own, and the method returns a new CRet
    ''' whatever the individual saves report.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lTypInstalacji As CTypInstalacji
        Dim lColDane As New Microsoft.VisualBasic.Collection
        Dim lAttributes() As String
        Dim lDt As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName())

        ' A TOP 1 probe decides seeding, so the defaults go only into a completely empty table.
        ' Rerunning therefore adds no duplicates, and a table holding any row at all gets no
        ' defaults.
        If lDt.Rows.Count = 0 Then

            lColDane.Add(PVToStrArray("0;Wentylacyjna", ";"))
            lColDane.Add(PVToStrArray("1;Elektryczna", ";"))
            lColDane.Add(PVToStrArray("2;Wodna", ";"))
            lColDane.Add(PVToStrArray("3;Kanalizacyjna", ";"))
            lColDane.Add(PVToStrArray("4;CO", ";"))

            ' Each Collection item must be a String array, because the loop variable is typed
            ' String().
            For Each lAttributes In lColDane
                lTypInstalacji = New CTypInstalacji(lObjDb)

                lTypInstalacji.Sort = lAttributes(0)
                lTypInstalacji.Nazwa = lAttributes(1)

                lTypInstalacji.Save()

            Next

        End If

        ' When seeding was skipped, lTypInstalacji was never assigned, and setting it to Nothing
        ' here has no effect.
        lTypInstalacji = Nothing
        lDt = Nothing

        Return New CRet
    End Function
#End Region

End Class

''' <summary>
''' Installation record in tbInstalacje. It holds a type, an optional location given by a building,
''' estate or property, a number, a commissioning date, an inspection date and a status.
''' </summary>
Public Class CInstalacja
    Inherits CBaseDbObjectItem

#Region "Types"
    ''' <summary>
    ''' Stored as an integer in the Status column; by default numbering Nieczynna is 0 and
    ''' Uzytkowana is 1.
    ''' </summary>
    Public Enum eStatus
        Nieczynna
        Uzytkowana
    End Enum
#End Region

#Region "Vars"
    ''' <summary>
    ''' A new instance starts with empty reference objects rather than Nothing, both dates set to
    ''' today's date with no time part, and the status Uzytkowana.
    ''' </summary>
    Private mvarTypInstalacji As New CTypInstalacji
    Private mvarOsiedle As New COsiedle
    Private mvarNieruchomosc As New CNieruchomosc
    Private mvarBudynek As New CBudynek
    Private mvarNrInstalacji As String = ""
    Private mvarDataOddania As Date = Now.Date
    Private mvarDataPrzegladu As Date = Now.Date
    Private mvarStatus As eStatus = eStatus.Uzytkowana
#End Region

#Region "Constructor"
    Friend Sub New()

    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

    ''' <summary>
    ''' Sets only the parent and loads nothing.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub
#End Region

#Region "Constructors"
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

#End Region

#Region "Inherited"
    Protected Overrides Function TableName() As String
        Return "tbInstalacje"

    End Function

    Public Overrides Function FriendName() As String
        Return "Instalacja"

    End Function

    ''' <summary>
    ''' Only forwards to the base rollback; this type has no children to roll back.
    ''' </summary>
    Public Overrides Sub RollbackId()
        MyBase.RollbackId()

    End Sub

    ''' <summary>
    ''' Lokalizacja is written as a column but never read back in FillObjectFromDb; it is recomputed
    ''' from the location objects each time the record is saved.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdTypuInstalacji")
        lTbFields.Add("IdOsiedla")
        lTbFields.Add("IdNieruchomosci")
        lTbFields.Add("IdBudynku")
        lTbFields.Add("Lokalizacja")
        lTbFields.Add("NrInstalacji")
        lTbFields.Add("DataOddania")
        lTbFields.Add("DataPrzegladu")
        lTbFields.Add("Status")

    End Sub

    ''' <summary>
    ''' Loads the type, then the location. When a building id is present, the estate and property
    ''' come from that building's own references, and the row's IdOsiedla and IdNieruchomosci
    ''' columns are not read. Otherwise each is loaded from its own column or set to Nothing. For
    ''' example, IdBudynku NULL, IdOsiedla 7 and IdNieruchomosci NULL give Budynek Nothing, estate 7
    ''' and property Nothing, so Lokalizacja returns the estate's name.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        mvarTypInstalacji = New CTypInstalacji(Me.Db)
        mvarTypInstalacji.Fill(lObjRow("IdTypuInstalacji"))

        If Not IsDBNull(lObjRow("IdBudynku")) Then

            mvarBudynek = New CBudynek(Me.Db)
            mvarBudynek.Fill(lObjRow("IdBudynku"))

            mvarOsiedle = New COsiedle(Me.Db)
            mvarOsiedle.Fill(mvarBudynek.Osiedle.Id)

            mvarNieruchomosc = New CNieruchomosc(Me.Db)
            mvarNieruchomosc.Fill(mvarBudynek.Nieruchomosc.Id)

        Else

            mvarBudynek = Nothing

            If Not IsDBNull(lObjRow("IdOsiedla")) Then
                mvarOsiedle = New COsiedle(Me.Db)
                mvarOsiedle.Fill(lObjRow("IdOsiedla"))

            Else
                mvarOsiedle = Nothing

            End If

            If Not IsDBNull(lObjRow("IdNieruchomosci")) Then
                mvarNieruchomosc = New CNieruchomosc(Me.Db)
                mvarNieruchomosc.Fill(lObjRow("IdNieruchomosci"))

            Else
                mvarNieruchomosc = Nothing

            End If

        End If

        ' These assignments convert the row values implicitly, so a DBNull in NrInstalacji, either
        ' date or Status raises an invalid cast error here.
        mvarNrInstalacji = lObjRow("NrInstalacji")

        mvarDataOddania = lObjRow("DataOddania")
        mvarDataPrzegladu = lObjRow("DataPrzegladu")
        mvarStatus = lObjRow("Status")

    End Sub

    ''' <summary>
    ''' Text shown for the record is its installation number.
    ''' </summary>
    Public Overrides Function ToText() As String
        Return Me.NrInstalacji

    End Function

    ''' <summary>
    ''' The order of the added items must match the indexes in the Select below. A value outside the
    ''' enum sets no index, so the cleared combo keeps no selection.
    ''' </summary>
    Friend Sub FillCboStatus(ByVal lObjCbo As ComboBox, ByVal lSelectedItem As eStatus)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(eStatus.Nieczynna, "Nieczynna"))
        lObjCbo.Items.Add(New CListItem(eStatus.Uzytkowana, "Użytkowana"))

        Select Case lSelectedItem
            Case eStatus.Nieczynna
                lObjCbo.SelectedIndex = 0
            Case eStatus.Uzytkowana
                lObjCbo.SelectedIndex = 1
        End Select

    End Sub

    ''' <summary>
    ''' Only inserts and updates add these parameters; a delete gets only what the base adds. Any
    ''' missing location reference is sent as DBNull, so its column is stored as NULL.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlParameter("@IdTypuInstalacji", mvarTypInstalacji.Id))

                If Not IsNothing(Me.Budynek) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdBudynku", Me.Budynek.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdBudynku", DBNull.Value))
                End If

                If Not IsNothing(Me.Osiedle) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdOsiedla", Me.Osiedle.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdOsiedla", DBNull.Value))
                End If

                If Not IsNothing(Me.Nieruchomosc) Then
                    lObjCmd.Parameters.Add(New SqlParameter("@IdNieruchomosci", Me.Nieruchomosc.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlParameter("@IdNieruchomosci", DBNull.Value))
                End If

                lObjCmd.Parameters.Add(New SqlParameter("@NrInstalacji", NrInstalacji))
                ' The derived location is cut to its first 100 characters, so a 130-character
                ' street name is stored as its first 100 characters.
                lObjCmd.Parameters.Add(New SqlParameter("@Lokalizacja", Strings.Left(Lokalizacja, 100)))

                lObjCmd.Parameters.Add(New SqlParameter("@DataOddania", mvarDataOddania))
                lObjCmd.Parameters.Add(New SqlParameter("@DataPrzegladu", mvarDataPrzegladu))
                lObjCmd.Parameters.Add(New SqlParameter("@Status", mvarStatus))

        End Select

    End Sub

    ''' <summary>
    ''' Both overrides only pass on the base result; their Select branches are empty.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.BeforeUpdate(e)

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
        End Select

        Return lRet

    End Function

    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As CRet = MyBase.AfterUpdate(e)

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
        End Select

        Return lRet

    End Function

#End Region

#Region "Properies"
    Friend Property NrInstalacji As String
        Get
            Return mvarNrInstalacji
        End Get
        Set(ByVal value As String)
            mvarNrInstalacji = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the building's street first, then the estate name, then the property name, and
    ''' otherwise an empty string. A record loaded with a building also gets an estate and a
    ''' property, so the street wins in that case.
    ''' </summary>
    Friend ReadOnly Property Lokalizacja As String
        Get
            If Not IsNothing(Me.Budynek) Then
                Return Me.Budynek.Ulica
            ElseIf Not IsNothing(Me.Osiedle) Then
                Return Me.Osiedle.Nazwa
            ElseIf Not IsNothing(Me.Nieruchomosc) Then
                Return Me.Nieruchomosc.Nazwa
            Else
                Return ""
            End If
        End Get
    End Property

    Friend Property TypInstalacji As CTypInstalacji
        Get
            Return mvarTypInstalacji

        End Get
        Set(value As CTypInstalacji)
            mvarTypInstalacji = value

        End Set
    End Property

    Friend Property Budynek As CBudynek
        Get
            Return mvarBudynek

        End Get
        Set(value As CBudynek)
            mvarBudynek = value

        End Set
    End Property

    Friend Property Osiedle As COsiedle
        Get
            Return mvarOsiedle

        End Get
        Set(value As COsiedle)
            mvarOsiedle = value

        End Set
    End Property

    Friend Property Nieruchomosc As CNieruchomosc
        Get
            Return mvarNieruchomosc

        End Get
        Set(value As CNieruchomosc)
            mvarNieruchomosc = value

        End Set
    End Property

    ''' <summary>
    ''' The time part is dropped on both set and get; for example, assigning a value at 14:30 stores
    ''' midnight of the same day.
    ''' </summary>
    Friend Property DataOddania As Date
        Get
            Return mvarDataOddania.Date
        End Get
        Set(value As Date)
            mvarDataOddania = value.Date
        End Set
    End Property

    Friend Property DataPrzegladu As Date
        Get
            Return mvarDataPrzegladu.Date
        End Get
        Set(value As Date)
            mvarDataPrzegladu = value.Date
        End Set
    End Property

    Friend Property Status As eStatus
        Get
            Return mvarStatus

        End Get
        Set(value As eStatus)
            mvarStatus = value

        End Set
    End Property

#End Region

End Class


''' <summary>
''' Building repair record in tbRemontyBudynkow. The building is the Parent, and the repair also
''' carries a type, a contractor dictionary item, a date range, a status, the value WrPlan and a
''' child collection of works.
''' </summary>
Public Class CRemontBudynku
    Inherits CBaseDbObjectItem

#Region "Types"
    Public Enum eStatus
        Planowany
        WRealizacji
        Wykonany
    End Enum
#End Region

#Region "Vars"
    Private mvarTypRemontu As New CTypRemontu
    Private mvarWykonawca As New CPozycjaSlownika
    Private mvarDataOd As Date = Now.Date
    Private mvarDataDo As Date = Now.Date
    Private mvarStatus As eStatus = eStatus.Planowany
    Private mvarWrPlan As Decimal = 0
    ''' <summary>
    ''' This field has no initializer; the constructors always create the collection.
    ''' </summary>
    Private mvarPraceRemontu As CPraceRemontu


#End Region
#Region "Constructor"
    ''' <summary>
    ''' Every other constructor chains here, so the works collection exists and is bound to this
    ''' repair before anything else runs.
    ''' </summary>
    Friend Sub New()
        mvarPraceRemontu = New CPraceRemontu(Me)

    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        ' Builds a second collection once Db is assigned, which replaces the one created by
        ' Me.New().
        mvarPraceRemontu = New CPraceRemontu(Me)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub

#End Region

#Region "Constructors"
    ''' <summary>
    ''' An id of zero or below skips the load.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

#End Region

#Region "Inherited"
    Protected Overrides Function TableName() As String
        Return "tbRemontyBudynkow"

    End Function

    Public Overrides Function FriendName() As String
        Return "Remont"

    End Function

    ''' <summary>
    ''' The child works are rolled back before the repair's own id.
    ''' </summary>
    Public Overrides Sub RollbackId()
        mvarPraceRemontu.RollbackId()
        MyBase.RollbackId()

    End Sub

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdBudynku")
        lTbFields.Add("IdTypuRemontu")
        lTbFields.Add("IdWykonawcy")
        lTbFields.Add("DataOd")
        lTbFields.Add("DataDo")
        lTbFields.Add("Status")
        lTbFields.Add("WrPlan")

    End Sub

    ''' <summary>
    ''' When no parent was supplied, the building is loaded from IdBudynku and becomes the parent.
    ''' When a parent was supplied, the row's IdBudynku is not read and the given parent stands.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        If IsNothing(Me.Parent) Then
            Me.Parent = New CBudynek(Me.Db)
            Me.Parent.Fill(lObjRow("IdBudynku"))
        End If

        mvarTypRemontu = New CTypRemontu(Me.Db)
        mvarTypRemontu.Fill(lObjRow("IdTypuRemontu"))

        mvarWykonawca = New CPozycjaSlownika(Me.Db)
        mvarWykonawca.Fill(lObjRow("IdWykonawcy"))

        mvarDataOd = lObjRow("DataOd")
        mvarDataDo = lObjRow("DataDo")
        mvarStatus = lObjRow("Status")
        mvarWrPlan = lObjRow("WrPlan")
        ' Replaces the works collection with a new, unfilled one tied to the freshly loaded
        ' repair, so works load on the next read of PraceRemontu.
        mvarPraceRemontu = New CPraceRemontu(Me)
    End Sub

    ''' <summary>
    ''' Nazwa comes from the base class; this type does not list it among its own columns.
    ''' </summary>
    Public Overrides Function ToText() As String
        Return Me.Nazwa

    End Function

    ''' <summary>
    ''' Indexes 0 to 2 follow the order in which the items are added, so reordering the items
    ''' requires changing the Select as well.
    ''' </summary>
    Friend Sub FillCboStatus(ByVal lObjCbo As ComboBox, ByVal lSelectedItem As eStatus)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(eStatus.Planowany, "Planowany"))
        lObjCbo.Items.Add(New CListItem(eStatus.WRealizacji, "W realizacji"))
        lObjCbo.Items.Add(New CListItem(eStatus.Wykonany, "Wykonany"))


        Select Case lSelectedItem
            Case eStatus.Planowany
                lObjCbo.SelectedIndex = 0
            Case eStatus.WRealizacji
                lObjCbo.SelectedIndex = 1
            Case eStatus.Wykonany
                lObjCbo.SelectedIndex = 2
        End Select

    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                ' The building id is taken from Parent, so saving a repair whose Parent is Nothing
                ' fails here with a null reference.
                lObjCmd.Parameters.Add(New SqlParameter("@IdBudynku", Me.Parent.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdTypuRemontu", mvarTypRemontu.Id))
                lObjCmd.Parameters.Add(New SqlParameter("@IdWykonawcy", mvarWykonawca.Id))
                ' The date part is taken again at save time, although the setters already remove
                ' the time.
                lObjCmd.Parameters.Add(New SqlParameter("@DataOd", mvarDataOd.Date))
                lObjCmd.Parameters.Add(New SqlParameter("@DataDo", mvarDataDo.Date))
                lObjCmd.Parameters.Add(New SqlParameter("@Status", mvarStatus))
                lObjCmd.Parameters.Add(New SqlParameter("@WrPlan", mvarWrPlan))
        End Select

    End Sub

    ''' <summary>
    ''' Before a delete, the works are emptied and their collection saved. The first read of
    ''' PraceRemontu loads them if needed, and the CRet from that save becomes the result.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    Me.PraceRemontu.Clear()
                    lRet = Me.PraceRemontu.Save()
                End If
        End Select

        Return lRet

    End Function

    ''' <summary>
    ''' After an insert or update, the works are saved only when items or pending deletions exist.
    ''' Reading Count goes through the getter, so saving a repair can trigger a load of its works
    ''' from the database.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    If Me.PraceRemontu.Count > 0 Or Me.PraceRemontu.DeletedItems.Count > 0 Then
                        ' Parent is set to this repair again right before the save, so the works
                        ' stay tied to this record.
                        Me.PraceRemontu.Parent = Me
                        lRet = Me.PraceRemontu.Save()
                    End If
                End If
        End Select

        Return lRet

    End Function

#End Region

#Region "Properies"

    Friend Property TypRemontu As CTypRemontu
        Get
            Return mvarTypRemontu

        End Get
        Set(value As CTypRemontu)
            mvarTypRemontu = value

        End Set
    End Property

    Friend Property Wykonawca As CPozycjaSlownika
        Get
            Return mvarWykonawca

        End Get
        Set(value As CPozycjaSlownika)
            mvarWykonawca = value

        End Set
    End Property

    ''' <summary>
    ''' Narrows Parent to CBudynek implicitly, so a parent of any other type raises an invalid cast
    ''' error.
    ''' </summary>
    Friend ReadOnly Property Budynek As CBudynek
        Get
            Return Me.Parent

        End Get
    End Property

    Friend Property DataOd As Date
        Get
            Return mvarDataOd.Date
        End Get
        Set(value As Date)
            mvarDataOd = value.Date
        End Set
    End Property

    Friend Property DataDo As Date
        Get
            Return mvarDataDo.Date
        End Get
        Set(value As Date)
            mvarDataDo = value.Date
        End Set
    End Property

    Friend Property Status As eStatus
        Get
            Return mvarStatus

        End Get
        Set(value As eStatus)
            mvarStatus = value

        End Set
    End Property

    Friend Property WrPlan As Decimal
        Get
            Return mvarWrPlan

        End Get
        Set(value As Decimal)
            mvarWrPlan = value

        End Set
    End Property

    ''' <summary>
    ''' Loads lazily: the first read calls FillCollection(False) when the collection is not yet
    ''' filled, and later reads return the same instance.
    ''' </summary>
    Friend Property PraceRemontu As CPraceRemontu
        Get
            If Not mvarPraceRemontu.Filled Then
                mvarPraceRemontu.FillCollection(False)
            End If

            Return mvarPraceRemontu

        End Get
        Set(value As CPraceRemontu)
            mvarPraceRemontu = value
            ' Assigning a collection rebinds its parent to this repair.
            mvarPraceRemontu.Parent = Me

        End Set
    End Property
#End Region

End Class

''' <summary>
''' Sorted lookup of repair types in tbTypyRemontow; it follows the same pattern as CTypInstalacji.
''' </summary>
Public Class CTypRemontu
    Inherits CBaseDbItemSort

#Region "Constructor"
    Friend Sub New()

    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

#End Region

#Region "Constructors"
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

#End Region

#Region "Inherited"
    Protected Overrides Function TableName() As String
        Return "tbTypyRemontow"

    End Function

    Public Overrides Function FriendName() As String
        Return "Rodzaj remontu"

    End Function

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

    End Sub

    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    'nothing for now
                End If
        End Select

        Return lRet

    End Function

    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
            End Select

        Return lRet

    End Function

    ''' <summary>
    ''' Seeds five repair types with Sort values 0 to 4, but only when the table is empty.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lTypRemontu As CTypRemontu
        Dim lColDane As New Microsoft.VisualBasic.Collection
        Dim lAttributes() As String
        Dim lDt As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName())

        If lDt.Rows.Count = 0 Then

            lColDane.Add(PVToStrArray("0;Naprawa", ";"))
            lColDane.Add(PVToStrArray("1;Konserwacja", ";"))
            lColDane.Add(PVToStrArray("2;Remont", ";"))
            lColDane.Add(PVToStrArray("3;Inny", ";"))
            lColDane.Add(PVToStrArray("4;Przegląd", ";"))

            For Each lAttributes In lColDane
                lTypRemontu = New CTypRemontu(lObjDb)

                lTypRemontu.Sort = lAttributes(0)
                lTypRemontu.Nazwa = lAttributes(1)

                lTypRemontu.Save()

            Next

        End If

        lTypRemontu = Nothing
        lDt = Nothing

        Return New CRet
    End Function
#End Region

End Class

''' <summary>
''' Sorted lookup of defect types in tbTypyUsterek, with the same structure as the other lookups.
''' </summary>
Public Class CTypUsterki
    Inherits CBaseDbItemSort

#Region "Constructor"
    Friend Sub New()

    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub

#End Region

#Region "Constructors"
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

#End Region

#Region "Inherited"
    Protected Overrides Function TableName() As String
        Return "tbTypyUsterek"

    End Function

    Public Overrides Function FriendName() As String
        Return "Rodzaj usterki"

    End Function

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)

    End Sub

    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    'nothing for now
                End If
        End Select

        Return lRet

    End Function

    Protected Overrides Function AfterUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
            End Select

        Return lRet

    End Function

    ''' <summary>
    ''' Seeds seven defect types when the table is empty. The last entry, "Inna", carries Sort 99
    ''' rather than 6.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lTypUsterki As CTypUsterki
        Dim lColDane As New Microsoft.VisualBasic.Collection
        Dim lAttributes() As String
        Dim lDt As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName())

        If lDt.Rows.Count = 0 Then

            lColDane.Add(PVToStrArray("0;Elektryczna", ";"))
            lColDane.Add(PVToStrArray("1;CO", ";"))
            lColDane.Add(PVToStrArray("2;Wodna", ";"))
            lColDane.Add(PVToStrArray("3;Kanalizacyjna", ";"))
            lColDane.Add(PVToStrArray("4;Malarska", ";"))
            lColDane.Add(PVToStrArray("5;Ślusarska", ";"))
            lColDane.Add(PVToStrArray("99;Inna", ";"))

            For Each lAttributes In lColDane
                lTypUsterki = New CTypUsterki(lObjDb)

                lTypUsterki.Sort = lAttributes(0)
                lTypUsterki.Nazwa = lAttributes(1)

                lTypUsterki.Save()

            Next

        End If

        lTypUsterki = Nothing
        lDt = Nothing

        Return New CRet
    End Function
#End Region

End Class
