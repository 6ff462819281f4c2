''' <summary>
''' Maps a document-type record onto the tbTypyDokumentowPozaksiegowych table, adding a symbol, two
''' yes/no flags and a role to what CBaseDbItemSort already stores. The base class drives
''' persistence through the overrides here. SetSqlFields names the extra columns, SetSqlParams
''' supplies their values on insert and update, and FillObjectFromDb reads them back from a row.
''' CreateDefaultValues seeds a fixed set of types, but only into an empty table. FillCboRola lists
''' every role in a combo box and selects the one passed in.
''' </summary>
Public Class CTypDokumentuPozaksiegowego
    Inherits CBaseDbItemSort

    Private mvarSymbol As String = ""
    Private mvarAutoNumer As CApp.YesNo = CApp.YesNo.No
    Private mvarVat As CApp.YesNo = CApp.YesNo.No
    ''' <summary>
    ''' New records start with no role until one is assigned or loaded.
    ''' </summary>
    Private mvarRola As eRole = eRole.None

    ''' <summary>
    ''' The numeric values are what the Rola column stores and what the seed strings in
    ''' CreateDefaultValues carry, so existing members must keep their numbers.
    ''' </summary>
    Public Enum eRole
        None = 0
        Bo = 1
        Odsetki = 2
        Koszty = 3
        Przychody = 4
        Wb = 5
        Rozliczenie = 6
        Naliczenie = 7
    End Enum

    Friend Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Binds the object to a database without loading anything; CreateDefaultValues uses it to
    ''' build records that are then saved as new.
    ''' </summary>
    Public Sub New(lObjDb As CDb)
        Me.new()
        Db = lObjDb
    End Sub

    ''' <summary>
    ''' An Id of zero or less skips Fill and leaves the field defaults, giving an unsaved record.
    ''' </summary>
    Friend Sub New(lInt32Id As Int32)
        Me.new()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    ''' <summary>
    ''' Parent is assigned before Fill runs, so it is already set while the row loads.
    ''' </summary>
    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.new()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub


    Protected Overrides Function TableName() As String
        Return "tbTypyDokumentowPozaksiegowych"
    End Function

    Public Overrides Function FriendName() As String
        Return "Typ dokumentu pozaksięgowego"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        ' These names must match the @-parameters in SetSqlParams and the columns read in
        ' FillObjectFromDb.
        lTbFields.Add("Symbol")
        lTbFields.Add("AutoNumer")
        lTbFields.Add("Vat")
        lTbFields.Add("Rola")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        ' For any other command type only the base class parameters are added.
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Symbol", mvarSymbol))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@AutoNumer", mvarAutoNumer))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Vat", mvarVat))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Rola", mvarRola))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        mvarSymbol = lObjRow("Symbol")
        mvarAutoNumer = lObjRow("AutoNumer")
        mvarVat = lObjRow("Vat")
        mvarRola = lObjRow("Rola")
    End Sub

    Public Overrides Function CreateDefaultValues(lObjDb As CDb) As CRet
        Dim lObj As CTypDokumentuPozaksiegowego
        Dim lColl As New Collection
        Dim lVar As String()
        Dim lObjTable As DataTable
        Dim lRet As New CRet

        ' TOP 1 is enough to tell an empty table from a populated one; defaults are written only
        ' when no row exists at all.
        lObjTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & TableName())
        If lObjTable.Rows.Count = 0 Then

            ' Each string holds Sort;Symbol;Name;AutoNumer;Vat;Rola split on ';'. The enum is
            ' concatenated as its number, so this entry carries "7" for Naliczenie, and the
            ' assignments below convert it back.
            lColl.Add(PVToStrArray("0;NC;Naliczenie opłat;" & CApp.YesNo.No & ";" & CApp.YesNo.No & ";" & eRole.Naliczenie, ";"))
            lColl.Add(PVToStrArray("2;WB;Wyciąg bankowy;" & CApp.YesNo.No & ";" & CApp.YesNo.No & ";" & eRole.Wb, ";"))
            lColl.Add(PVToStrArray("5;DK;Dokument kosztów;" & CApp.YesNo.No & ";" & CApp.YesNo.No & ";" & eRole.Koszty, ";"))
            lColl.Add(PVToStrArray("6;DP;Dokument przychodów;" & CApp.YesNo.No & ";" & CApp.YesNo.No & ";" & eRole.Przychody, ";"))
            lColl.Add(PVToStrArray("7;RZW;Rozliczenie zużycia wody;" & CApp.YesNo.No & ";" & CApp.YesNo.No & ";" & eRole.Rozliczenie, ";"))

            ' These two entries share Sort 99.
            lColl.Add(PVToStrArray("99;NOD;Nota odsetkowa;" & CApp.YesNo.No & ";" & CApp.YesNo.No & ";" & eRole.Odsetki, ";"))
            ' Bilans otwarcia is the only seeded type with AutoNumer set to Yes.
            lColl.Add(PVToStrArray("99;BO;Bilans otwarcia;" & CApp.YesNo.Yes & ";" & CApp.YesNo.No & ";" & eRole.Bo, ";"))

            For Each lVar In lColl
                lObj = New CTypDokumentuPozaksiegowego(lObjDb)
                lObj.Sort = lVar(0)
                lObj.Symbol = lVar(1)
                lObj.Nazwa = lVar(2)
                ' The name is copied into Opis as well.
                lObj.Opis = lVar(2)
                lObj.AutoNumer = lVar(3)
                lObj.Vat = lVar(4)
                lObj.Rola = lVar(5)
                ' lRet is overwritten on each pass, so the caller receives the result of the last
                ' Save. If the table already has rows, it receives a fresh CRet.
                lRet = lObj.Save
            Next
        End If

        lObj = Nothing
        lObjTable = Nothing

        Return lRet
    End Function

    ''' <summary>
    ''' List position does not follow the enum values. Naliczenie (7) sits at index 6 and
    ''' Rozliczenie (6) at index 7, so the Select below maps each role to its index explicitly and
    ''' must be updated along with the Add calls. A value it does not list leaves the box with no
    ''' item selected after Clear.
    ''' </summary>
    Friend Sub FillCboRola(lObjCbo As ComboBox, lSelectedItem As eRole)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(eRole.None, "Brak"))
        lObjCbo.Items.Add(New CListItem(eRole.Bo, "Dokument bilansu otwarcia"))
        lObjCbo.Items.Add(New CListItem(eRole.Odsetki, "Nota odsetkowa"))
        lObjCbo.Items.Add(New CListItem(eRole.Koszty, "Dokument kosztów"))
        lObjCbo.Items.Add(New CListItem(eRole.Przychody, "Dokument przychodów"))
        lObjCbo.Items.Add(New CListItem(eRole.Wb, "Wyciąg bankowy"))
        lObjCbo.Items.Add(New CListItem(eRole.Naliczenie, "Naliczenie opłat"))
        lObjCbo.Items.Add(New CListItem(eRole.Rozliczenie, "Rozliczenie"))

        Select Case lSelectedItem
            Case eRole.None : lObjCbo.SelectedIndex = 0
            Case eRole.Bo : lObjCbo.SelectedIndex = 1
            Case eRole.Odsetki : lObjCbo.SelectedIndex = 2
            Case eRole.Koszty : lObjCbo.SelectedIndex = 3
            Case eRole.Przychody : lObjCbo.SelectedIndex = 4
            Case eRole.Wb : lObjCbo.SelectedIndex = 5
            Case eRole.Naliczenie : lObjCbo.SelectedIndex = 6
            Case eRole.Rozliczenie : lObjCbo.SelectedIndex = 7
        End Select
    End Sub

    Friend Property Symbol() As String
        Get
            Symbol = mvarSymbol
        End Get
        Set(ByVal Value As String)
            mvarSymbol = Value
        End Set
    End Property

    Friend Property AutoNumer() As CApp.YesNo
        Get
            AutoNumer = mvarAutoNumer
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarAutoNumer = Value
        End Set
    End Property

    Friend Property Vat As CApp.YesNo
        Get
            Vat = mvarVat
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarVat = Value
        End Set
    End Property

    Friend Property Rola() As eRole
        Get
            Rola = mvarRola
        End Get
        Set(ByVal Value As eRole)
            mvarRola = Value
        End Set
    End Property

End Class
