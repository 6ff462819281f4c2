''' <summary>
''' Defines a payment-method record stored in tbSposobyZaplaty, built on the sortable database item
''' base class. It adds a payment-form enum and a free-text description on top of the base fields.
''' The overrides add these two columns to the base class's field list, row reading and
''' insert/update parameters. A shared helper fills a combo box with the payment forms, and
''' CreateDefaultValues seeds two rows into an empty table.
''' </summary>
Public Class CSposobZaplaty
    Inherits CBaseDbItemSort

    ''' <summary>
    ''' Stored as integers in FormaPlatnosci. The combo item ids in FillCboFormaPlatnosci match
    ''' these values.
    ''' </summary>
    Public Enum EFormaPlatnosci
        ''' <summary>
        ''' These numbers are what the database holds, so renumbering a member changes the meaning
        ''' of rows already saved.
        ''' </summary>
        Inna = 0
        Gotowka = 1
        Karta = 2
        Bon = 3
        Czek = 4
        Kredyt = 5
        Przelew = 6
        Mobilna = 7
    End Enum

    ''' <summary>
    ''' A new record defaults to bank transfer.
    ''' </summary>
    Public FormaPlatnosci As EFormaPlatnosci = EFormaPlatnosci.Przelew
    ''' <summary>
    ''' Defaults to an empty string, so a new record writes a non-null value, which FillObjectFromDb
    ''' needs when it reads the row back.
    ''' </summary>
    Public PlatnoscInnaOpis As String = ""

    Friend Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        ' Db is set only after the parameterless constructor finishes, and CreateDefaultValues
        ' relies on it being set before it calls Save.
        Me.New() : Db = lObjDb
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32)
        ' An id of zero or less skips Fill and leaves the defaults, Przelew with an empty
        ' description.
        Me.New() : If lInt32Id > 0 Then Call Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New() : Parent = lObjParent : If lInt32Id > 0 Then Call Fill(lInt32Id)
    End Sub
    Protected Overrides Function TableName() As [String]
        TableName = "tbSposobyZaplaty"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Sposób zapłaty"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        ' These names must match the columns read in FillObjectFromDb and the parameter names
        ' added in SetSqlParams.
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("FormaPlatnosci")
        lTbFields.Add("PlatnoscInnaOpis")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The cast does not check the range, so a stored 9 becomes an enum value with no name, and
        ' the combo helper then selects nothing.
        FormaPlatnosci = CType(lObjRow("FormaPlatnosci"), EFormaPlatnosci)
        ' Expects a non-null column value.
        PlatnoscInnaOpis = CType(lObjRow("PlatnoscInnaOpis"), String)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        ' Other command types get only the base parameters.
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@FormaPlatnosci", FormaPlatnosci))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@PlatnoscInnaOpis", PlatnoscInnaOpis))
        End Select
    End Sub

    ''' <summary>
    ''' The item index equals the enum value, so the two lists must stay in the same order.
    ''' </summary>
    Shared Sub FillCboFormaPlatnosci(ByVal lObjCbo As System.Windows.Forms.ComboBox, ByVal lSelected As CSposobZaplaty.EFormaPlatnosci)
        ' Clearing first lets the method be called again without adding the items twice.
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "Inna"))
        lObjCbo.Items.Add(New CListItem(1, "Gotówka"))
        lObjCbo.Items.Add(New CListItem(2, "Karta"))
        lObjCbo.Items.Add(New CListItem(3, "Bon"))
        lObjCbo.Items.Add(New CListItem(4, "Czek"))
        lObjCbo.Items.Add(New CListItem(5, "Kredyt"))
        lObjCbo.Items.Add(New CListItem(6, "Przelew"))
        lObjCbo.Items.Add(New CListItem(7, "Mobilna"))

        ' A value outside 0 to 7 matches no case, so the combo is left with no selection after
        ' Clear.
        Select Case lSelected
            Case EFormaPlatnosci.Inna : lObjCbo.SelectedIndex = 0
            Case EFormaPlatnosci.Gotowka : lObjCbo.SelectedIndex = 1
            Case EFormaPlatnosci.Karta : lObjCbo.SelectedIndex = 2
            Case EFormaPlatnosci.Bon : lObjCbo.SelectedIndex = 3
            Case EFormaPlatnosci.Czek : lObjCbo.SelectedIndex = 4
            Case EFormaPlatnosci.Kredyt : lObjCbo.SelectedIndex = 5
            Case EFormaPlatnosci.Przelew : lObjCbo.SelectedIndex = 6
            Case EFormaPlatnosci.Mobilna : lObjCbo.SelectedIndex = 7
        End Select
    End Sub

    ''' <summary>
    ''' Seeds only when the table is empty. The item id becomes Sort, so transfer sorts before cash.
    ''' The cash row gets FormaPlatnosci Gotowka; the transfer row keeps the default, Przelew.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        CreateDefaultValues = New CRet
        Dim lObj As CSposobZaplaty
        Dim lColInsert As New Collection
        Dim lCboItem As CListItem
        ' TOP 1 is enough because the seeding only needs to know whether any row exists.
        Dim lTbl As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName)
        If lTbl.Rows.Count = 0 Then
            lColInsert.Add(New CListItem(0, "Przelew"))
            lColInsert.Add(New CListItem(1, "Gotówka"))

            For Each lCboItem In lColInsert
                lObj = New CSposobZaplaty(lObjDb)
                lObj.Nazwa = lCboItem.Text
                lObj.Sort = lCboItem.Id
                ' For example, item (0, "Przelew") gives Sort 0 and keeps Przelew, while (1,
                ' "Gotówka") gives Sort 1 with Gotowka.
                If lCboItem.Id = 1 Then lObj.FormaPlatnosci = EFormaPlatnosci.Gotowka
                lObj.Save()
            Next
        End If
        ' The returned CRet is the new instance from the start of the method, and nothing in this
        ' method changes it.
        lObj = Nothing
        lTbl = Nothing
    End Function

End Class
