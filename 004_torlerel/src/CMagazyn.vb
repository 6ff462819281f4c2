' Persists warehouses in tbMagazyny on top of the sortable database item base, adding a type, a
' symbol, a stock valuation basis (net or gross) and several account numbers. The base class
' drives saving and loading through SetSqlFields, SetSqlParams and FillObjectFromDb, which must
' list the same seven columns. BeforeUpdate hands out UniId on insert. CreateDefaultValues seeds a
' default warehouse, and FillCboCenaEwidencyjna fills a combo box for choosing the valuation
' basis.
Option Strict Off
Option Explicit On
Public Class CMagazyn
    Inherits CBaseDbItemSort

    ''' <summary>
    ''' Stored as its integer value in the IdTypu column.
    ''' </summary>
    Enum eTyp
        Lokalny = 0
        Odlegly = 1
    End Enum

    Private mvarTyp As eTyp = eTyp.Lokalny
    Private mvarSymbol As String = ""
    Private mvarNrKonta As String = ""
    ''' <summary>
    ''' Public field, not a property, yet it is saved and loaded with the other columns under
    ''' NrKontaRozlZakupu.
    ''' </summary>
    Public NrKontaRozlZakupu As String = ""


    ''' <summary>
    ''' Stored as its integer value in CenaEwidencyjna; the numbers match the combo box positions
    ''' used by FillCboCenaEwidencyjna.
    ''' </summary>
    Enum eCenaEwidencyjna
        Netto = 0
        Brutto = 1
    End Enum

    Private mvarCenaEwidencyjna As eCenaEwidencyjna = eCenaEwidencyjna.Netto

    Private mvarNrKontaVatNaliczony As String = ""


    Friend Sub New()

    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        MyClass.New()
        Db = lObjDb
    End Sub
    ''' <summary>
    ''' An id of zero or less skips Fill, leaving a blank warehouse of type Lokalny with net
    ''' valuation.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        MyClass.New()

        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    ''' <summary>
    ''' Parent is assigned before Fill, so it is already in place while the object loads.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        MyClass.New()

        Parent = lObjParent
        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbMagazyny"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Magazyn"
    End Function

    ''' <summary>
    ''' The column list must stay in step with the parameters in SetSqlParams and the reads in
    ''' FillObjectFromDb.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)

        lTbFields.Add("IdTypu")
        lTbFields.Add("UniId")
        lTbFields.Add("Symbol")
        lTbFields.Add("NrKonta")
        lTbFields.Add("CenaEwidencyjna")
        lTbFields.Add("NrKontaVatNaliczony")
        lTbFields.Add("NrKontaRozlZakupu")
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Enum fields are passed as their underlying integers; parameter names match
                ' SetSqlFields with an @ prefix.
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdTypu", mvarTyp))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@UniId", UniId))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@Symbol", mvarSymbol))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKonta", mvarNrKonta))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@CenaEwidencyjna", mvarCenaEwidencyjna))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaVatNaliczony", mvarNrKontaVatNaliczony))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaRozlZakupu", NrKontaRozlZakupu))

            Case Else

        End Select

    End Sub


    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        UniId = lObjRow.Item("UniId")
        ' Integer columns are converted back to the enums implicitly, which Option Strict Off
        ' allows.
        mvarTyp = lObjRow.Item("IdTypu")
        mvarSymbol = lObjRow.Item("Symbol")
        mvarNrKonta = lObjRow.Item("NrKonta")
        mvarCenaEwidencyjna = lObjRow.Item("CenaEwidencyjna")
        mvarNrKontaVatNaliczony = lObjRow.Item("NrKontaVatNaliczony")
        NrKontaRozlZakupu = lObjRow.Item("NrKontaRozlZakupu")
    End Sub

    Protected Overrides Function BeforeUpdate(ByVal e As CBaseDbObject.SqlCommandType) As CRet


        BeforeUpdate = New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete


            ' A new warehouse gets a UniId from GetNewMaxId on that column unless Tag is
            ' IMPORT_FROM_LAST_YEAR, in which case the carried-over UniId stays.
            Case SqlCommandType.SqlCommandTypeInsert
                If BeforeUpdate.BResult And Me.Tag <> "IMPORT_FROM_LAST_YEAR" Then
                    UniId = GetNewMaxId("UniId", "")
                End If

            Case SqlCommandType.SqlCommandTypeUpdate

        End Select


    End Function
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        Dim lColTypy As New Collection
        Dim lObjTyp As CListItem
        Dim lTbTyp As System.Data.DataTable

        lColTypy.Add(New CListItem(0, "Usługi"), , , ) 'to powinno być tylko jedno na początku


        ' The check is per type rather than per table: a seed item is saved only when no warehouse
        ' has its IdTypu, so any existing type-0 warehouse stops seeding.
        For Each lObjTyp In lColTypy
            lTbTyp = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName & " WHERE IdTypu = " & lObjTyp.Id)
            If lTbTyp.Rows.Count = 0 Then
                With New CMagazyn(lObjDb)
                    ' Symbol is the first letter of the upper-cased name, so Usługi gives U; Typ
                    ' takes the list id, 0, which is Lokalny.
                    .Symbol = Left(UCase(lObjTyp.Text), 1)
                    .Nazwa = lObjTyp.Text
                    .Typ = lObjTyp.Id

                    .Save()
                End With
            End If
        Next

        ' The result is a fresh CRet whether or not a warehouse was created.
        CreateDefaultValues = New CRet
    End Function

    ''' <summary>
    ''' Items are appended at positions 0 and 1, matching Netto and Brutto, so the SelectedIndex
    ''' choice assumes the combo box was empty before the call.
    ''' </summary>
    Friend Sub FillCboCenaEwidencyjna(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelected As eCenaEwidencyjna)
        lObjCbo.Items.Add(New CListItem(0, "Zakupu netto"))
        lObjCbo.Items.Add(New CListItem(1, "Zakupu brutto"))

        Select Case lSelected
            Case eCenaEwidencyjna.Netto
                lObjCbo.SelectedIndex = 0
            Case eCenaEwidencyjna.Brutto
                lObjCbo.SelectedIndex = 1
            ' Any other value leaves the selection unchanged.
            Case Else
        End Select

    End Sub

    Friend Property Typ() As eTyp
        Get
            Typ = mvarTyp
        End Get
        Set(ByVal Value As eTyp)
            mvarTyp = Value
        End Set
    End Property


    Friend Property Symbol() As String
        Get
            Symbol = mvarSymbol
        End Get
        Set(ByVal Value As String)
            mvarSymbol = Value
        End Set
    End Property


    Friend Property NrKonta() As String
        Get
            NrKonta = mvarNrKonta
        End Get
        Set(ByVal Value As String)
            mvarNrKonta = Value
        End Set
    End Property


    Friend Property NrKontaVatNaliczony() As String
        Get
            NrKontaVatNaliczony = mvarNrKontaVatNaliczony
        End Get
        Set(ByVal Value As String)
            mvarNrKontaVatNaliczony = Value
        End Set
    End Property


    Friend Property CenaEwidencyjna() As eCenaEwidencyjna
        Get
            CenaEwidencyjna = mvarCenaEwidencyjna
        End Get
        Set(ByVal Value As eCenaEwidencyjna)
            mvarCenaEwidencyjna = Value
        End Set
    End Property


End Class
