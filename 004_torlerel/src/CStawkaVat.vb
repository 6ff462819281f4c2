''' <summary>
''' Maps one tbStawkiVat row to an object through the CBaseDbObjectItem persistence hooks.
''' SetSqlFields, SetSqlParams and FillObjectFromDb each call the base first and then add this
''' class's columns, so the field names and @-parameters line up one to one. The three account
''' references are stored as nullable ids: Nothing is written as NULL and a NULL is read back as
''' Nothing. CreateDefaultValues seeds four rates into an empty table. Two helpers fill WinForms
''' combo boxes for the TypPtu and SymbolKsef choices and preselect an item from an eTypPtu value.
''' </summary>
Public Class CStawkaVat
    Inherits CBaseDbObjectItem

    Public Stawka As Decimal = 0
    Public KontoVatNalezny As CKonto
    Public KontoVatNaliczony As CKonto
    Public KontoVatNaleznyTerPlat As CKonto
    Public SymbolPtu As String = ""
    Public TypPtu As eTypPtu = eTypPtu.Opodatkowane
    Public SymbolKsef As String = ""

    ''' <summary>
    ''' Any (0) is not offered by FillCboTypPtu, and neither combo helper selects an item for it.
    ''' </summary>
    Public Enum eTypPtu
        Any = 0
        Zwolnione = 1
        Opodatkowane = 2
        NiePodlega = 3
    End Enum

    Friend Sub New()
    End Sub

    Public Sub New(lObjDb As CDb)
        ' MyClass.New runs this class's own parameterless constructor before Db is assigned.
        MyClass.New()
        Me.Db = lObjDb
    End Sub

    ''' <summary>
    ''' An id of 0 or less skips Fill and keeps the field defaults, giving a new unsaved rate.
    ''' </summary>
    Friend Sub New(lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Friend Sub New(lInt32Id As Integer, lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbStawkiVat"
    End Function

    Public Overrides Function FriendName() As String
        Return "Stawka vat"
    End Function

    ''' <summary>
    ''' Every column added here has a matching @-named parameter in SetSqlParams, so a new column
    ''' needs both.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("Stawka")
        lTbFields.Add("IdKontaVatNalezny")
        lTbFields.Add("IdKontaVatNaliczony")
        lTbFields.Add("IdKontaVatNaleznyTerPlat")
        lTbFields.Add("SymbolPtu")
        lTbFields.Add("TypPtu")
        lTbFields.Add("SymbolKsef")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        ' Only insert and update commands get the column values; other command types carry just
        ' the base parameters.
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Stawka", Me.Stawka))
                ' A missing account is written as DBNull so the column holds NULL, which
                ' FillObjectFromDb maps back to Nothing.
                If Not IsNothing(Me.KontoVatNalezny) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKontaVatNalezny", Me.KontoVatNalezny.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKontaVatNalezny", DBNull.Value))
                End If
                If Not IsNothing(Me.KontoVatNaliczony) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKontaVatNaliczony", Me.KontoVatNaliczony.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKontaVatNaliczony", DBNull.Value))
                End If
                If Not IsNothing(Me.KontoVatNaleznyTerPlat) Then
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKontaVatNaleznyTerPlat", Me.KontoVatNaleznyTerPlat.Id))
                Else
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdKontaVatNaleznyTerPlat", DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SymbolPtu", Me.SymbolPtu))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypPtu", Me.TypPtu))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SymbolKsef", Me.SymbolKsef))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        Me.Stawka = lObjRow("Stawka")
        If Not IsDBNull(lObjRow("IdKontaVatNalezny")) Then
            ' Each non-null id gets a fresh CKonto sharing this object's Db, loaded with
            ' FillIdKontaIdPozycjiSlownika using that id and 0.
            Me.KontoVatNalezny = New CKonto(Me.Db)
            Me.KontoVatNalezny.FillIdKontaIdPozycjiSlownika(lObjRow("IdKontaVatNalezny"), 0)
        Else
            Me.KontoVatNalezny = Nothing
        End If
        If Not IsDBNull(lObjRow("IdKontaVatNaliczony")) Then
            Me.KontoVatNaliczony = New CKonto(Me.Db)
            Me.KontoVatNaliczony.FillIdKontaIdPozycjiSlownika(lObjRow("IdKontaVatNaliczony"), 0)
        Else
            Me.KontoVatNaliczony = Nothing
        End If
        If Not IsDBNull(lObjRow("IdKontaVatNaleznyTerPlat")) Then
            Me.KontoVatNaleznyTerPlat = New CKonto(Me.Db)
            Me.KontoVatNaleznyTerPlat.FillIdKontaIdPozycjiSlownika(lObjRow("IdKontaVatNaleznyTerPlat"), 0)
        Else
            Me.KontoVatNaleznyTerPlat = Nothing
        End If
        ' These three columns are assigned without a DBNull check, so they are expected to hold
        ' values in every row.
        Me.SymbolPtu = lObjRow("SymbolPtu")
        Me.TypPtu = lObjRow("TypPtu")
        Me.SymbolKsef = lObjRow("SymbolKsef")
    End Sub

    ''' <summary>
    ''' Uses the passed lObjDb, not Me.Db, both to test for rows and to save the seeds. Seeding
    ''' happens only when SELECT TOP 1 returns no row, so a table with any rate is left alone. A new
    ''' CRet is returned in both cases.
    ''' </summary>
    Public Overrides Function CreateDefaultValues(ByVal lObjDb As CDb) As CRet
        ' Supplies the TypPtu codes used below: lLngId gives 1 (Zwolnione) for "Zw", and lLngId +
        ' 1 gives 2 (Opodatkowane) for the other three rows.
        Const lLngId As Long = 1
        Dim lObjStawkaVat As CStawkaVat
        Dim lCllItems As New Collection
        Dim lTbItemData() As String
        Dim lObjTb As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName())
        If lObjTb.Rows.Count = 0 Then
            ' Each entry holds Nazwa;Stawka;SymbolPtu;TypPtu;SymbolKsef, read by position 0 to 4
            ' in the loop. For example "8%;8;B;2;8" yields Nazwa "8%", Stawka 8, SymbolPtu "B",
            ' TypPtu Opodatkowane and SymbolKsef "8".
            lCllItems.Add(PVToStrArray("Zw;0;F;" & lLngId & ";zw", ";"))
            lCllItems.Add(PVToStrArray("0%;0;E;" & (lLngId + 1) & ";0 KR", ";"))
            lCllItems.Add(PVToStrArray("8%;8;B;" & (lLngId + 1) & ";8", ";"))
            lCllItems.Add(PVToStrArray("23%;23;A;" & (lLngId + 1) & ";23", ";"))
            For Each lTbItemData In lCllItems
                lObjStawkaVat = New CStawkaVat(lObjDb)
                lObjStawkaVat.Nazwa = lTbItemData(0)
                ' The string pieces are converted implicitly to Decimal and to eTypPtu, so each
                ' numeric piece must parse.
                lObjStawkaVat.Stawka = lTbItemData(1)
                lObjStawkaVat.SymbolPtu = lTbItemData(2)
                lObjStawkaVat.TypPtu = lTbItemData(3)
                lObjStawkaVat.SymbolKsef = lTbItemData(4)
                lObjStawkaVat.Save()
            Next
        End If
        lObjStawkaVat = Nothing
        lObjTb = Nothing
        Return New CRet
    End Function

    ''' <summary>
    ''' Any other lSelected value, including Any, leaves nothing selected after the Clear.
    ''' </summary>
    Friend Sub FillCboTypPtu(ByVal lObjCbo As ComboBox, lSelected As eTypPtu)
        lObjCbo.Items.Clear()
        ' The insertion order fixes the indexes used in the Select below, so reordering these
        ' lines means renumbering the cases.
        lObjCbo.Items.Add(New CListItem(eTypPtu.Opodatkowane, "Opodatkowane"))
        lObjCbo.Items.Add(New CListItem(eTypPtu.Zwolnione, "Zwolnione"))
        lObjCbo.Items.Add(New CListItem(eTypPtu.NiePodlega, "Nie podlega"))
        Select Case lSelected
            Case eTypPtu.Opodatkowane
                lObjCbo.SelectedIndex = 0
            Case eTypPtu.Zwolnione
                lObjCbo.SelectedIndex = 1
            Case eTypPtu.NiePodlega
                lObjCbo.SelectedIndex = 2
        End Select
    End Sub

    ''' <summary>
    ''' These symbols fill the FillCboSymbolKsef list in this order. SymbolKsef_zw and
    ''' SymbolKsef_0_KR match the "zw" and "0 KR" values seeded by CreateDefaultValues.
    ''' </summary>
    Public Shared ReadOnly SymbolKsef_23 As String = "23"
    Public Shared ReadOnly SymbolKsef_22 As String = "22"
    Public Shared ReadOnly SymbolKsef_8 As String = "8"
    Public Shared ReadOnly SymbolKsef_7 As String = "7"
    Public Shared ReadOnly SymbolKsef_5 As String = "5"
    Public Shared ReadOnly SymbolKsef_4 As String = "4"
    Public Shared ReadOnly SymbolKsef_3 As String = "3"
    Public Shared ReadOnly SymbolKsef_0_KR As String = "0 KR"
    Public Shared ReadOnly SymbolKsef_0_WDT As String = "0 WDT"
    Public Shared ReadOnly SymbolKsef_0_EX As String = "0 EX"
    Public Shared ReadOnly SymbolKsef_zw As String = "zw"
    Public Shared ReadOnly SymbolKsef_oo As String = "oo"
    Public Shared ReadOnly SymbolKsef_np_I As String = "np I"
    Public Shared ReadOnly SymbolKsef_np_II As String = "np II"
    ''' <summary>
    ''' The selection follows the type, not the current SymbolKsef. Opodatkowane picks index 0
    ''' ("23"), Zwolnione picks "zw" at index 10, NiePodlega picks "np I" at index 12, and Any
    ''' selects nothing.
    ''' </summary>
    Public Sub FillCboSymbolKsef(ByVal lObjCbo As ComboBox, lSelected As eTypPtu)
        lObjCbo.Items.Clear()
        lObjCbo.Items.AddRange(New Object() {SymbolKsef_23, SymbolKsef_22, SymbolKsef_8, SymbolKsef_7, SymbolKsef_5, SymbolKsef_4, SymbolKsef_3, SymbolKsef_0_KR, SymbolKsef_0_WDT, SymbolKsef_0_EX, SymbolKsef_zw, SymbolKsef_oo, SymbolKsef_np_I, SymbolKsef_np_II})
        Select Case lSelected
            Case eTypPtu.Opodatkowane
                lObjCbo.SelectedIndex = 0
            Case eTypPtu.Zwolnione
                lObjCbo.SelectedIndex = lObjCbo.Items.IndexOf(SymbolKsef_zw)
            Case eTypPtu.NiePodlega
                lObjCbo.SelectedIndex = lObjCbo.Items.IndexOf(SymbolKsef_np_I)
        End Select
    End Sub

End Class
