''' <summary>
''' Maps a three-level hierarchy of rows to objects. Groups in tbGrupyCechZapisow own subgroups in
''' tbPodgrupyCechZapisow, and subgroups own the rows of tbCechyZapisow; each level points to its
''' parent through IdGrupy or IdPodgrupy and keeps its children in a collection filled on first
''' read. On insert, each level gets a number Nr from GetNewMaxId scoped to its parent, unless Nr is
''' already set, the row has an Id, or it is tagged IMPORT_FROM_LAST_YEAR. A three-digit Symbol is
''' derived from Nr, and PelnySymbol chains the symbols of the levels with dashes. A parent saves
''' its child collection after its own insert or update, and clears and saves that collection before
''' its own delete.
''' </summary>
Public Class CCechaZapisu
    Inherits CBaseDbItemSort

#Region "PROTECTED"
    Protected Overrides Function TableName() As String
        Return "tbCechyZapisow"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Cecha zapisu"
    End Function
    ''' <summary>
    ''' Adds the parent link and the numbering columns to the base field list. Symbol is written to
    ''' the table although in code it is always formatted from Nr.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        ' ************
        With lTbFields
            .Add("IdPodgrupy")
            .Add("Nr")
            .Add("Symbol")
        End With
    End Sub
    ''' <summary>
    ''' Loads the parent subgroup from IdPodgrupy only when no parent was given. Rows built by
    ''' CCechyZapisow already receive their subgroup, so this avoids a second database read for it.
    ''' </summary>
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' ************
        If IsNothing(Parent) Then
            Parent = New CPodgrupaCechyZapisu(Db)
            Parent.Fill(CInt(lObjRow("IdPodgrupy")))
        End If
        ' Nr is read from the row, but Symbol is not, because the property recomputes Symbol from
        ' Nr.
        mvarNr = CInt(lObjRow("Nr"))
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        ' ************
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Podgrupa is a DirectCast of Parent, so before an insert or update the parent
                ' must be a CPodgrupaCechyZapisu.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPodgrupy", Podgrupa.Id))
                ' A number is assigned only to a new row (Id 0) that has none yet. The WHERE
                ' clause limits the maximum to the same subgroup, so numbering restarts in each
                ' subgroup. Rows tagged IMPORT_FROM_LAST_YEAR keep whatever Nr they carry, even 0.
                ' This step must come before @Symbol, because Symbol is formatted from mvarNr.
                If mvarNr = 0 And Id = 0 And Tag <> "IMPORT_FROM_LAST_YEAR" Then mvarNr = GetNewMaxId("Nr", "WHERE IdPodgrupy = " & Podgrupa.Id)
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Nr", mvarNr))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Symbol", Symbol))
        End Select
    End Sub
    ''' <summary>
    ''' Runs the base checks first. On delete, and only if those checks succeeded, it removes the
    ''' tbObrotyCechZapisow rows that point to this Id, and the result of that statement becomes the
    ''' returned result. Insert and update add nothing beyond the base checks.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
        Dim lRet As New CRet
        ' ********************
        lRet = MyBase.BeforeUpdate(e)
        ' ********************
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then lRet = Db.ExecuteNonQuerySqlCommand("DELETE FROM " & _
                            "tbObrotyCechZapisow" & " WHERE IdCechyZapisu = " & Id)
            Case SqlCommandType.SqlCommandTypeInsert
            Case SqlCommandType.SqlCommandTypeUpdate
        End Select
        ' ******************** 
        BeforeUpdate = lRet
    End Function    

#End Region
#Region "PRIVATE" 
    Private mvarNr As Integer = 0

#End Region
#Region "PUBLIC"
    Friend Sub New()
        ' *************  NIE WOLNO REJESTROWAC W APP
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        ' *************  
        Db = lObjDb
    End Sub
    ''' <summary>
    ''' Fill runs only for a positive Id, so 0 or a negative Id leaves an empty object that has not
    ''' been loaded.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        ' *************  
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        ' *************  
        Parent = lObjParent
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill so that FillObjectFromDb finds it and skips loading the
    ''' subgroup again.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        ' *************  
        Parent = lObjParent

        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub


#Region "PROPERTY"
    Public Property Nr() As Integer
        Get
            Nr = mvarNr
        End Get
        Set(ByVal Value As Integer)
            mvarNr = Value
        End Set
    End Property
    ''' <summary>
    ''' Nr padded with zeros to at least three digits. For example, Nr 7 gives "007" and Nr 1234
    ''' gives "1234".
    ''' </summary>
    Public ReadOnly Property Symbol() As String
        Get
            Symbol = Format(mvarNr, "000")
        End Get
    End Property
    ''' <summary>
    ''' Combines the subgroup's full symbol with this one. For example, group 2, subgroup 5 and row
    ''' 7 give "002-005-007".
    ''' </summary>
    Public ReadOnly Property PelnySymbol() As String
        Get
            PelnySymbol = DirectCast(Parent, CPodgrupaCechyZapisu).PelnySymbol & "-" & Symbol
        End Get
    End Property
    Public ReadOnly Property Podgrupa() As CPodgrupaCechyZapisu
        Get
            Podgrupa = DirectCast(Parent, CPodgrupaCechyZapisu)
        End Get
    End Property
    ''' <summary>
    ''' Returns Nothing when there is no subgroup, instead of failing on Podgrupa.Grupa.
    ''' </summary>
    Public ReadOnly Property Grupa() As CGrupaCechyZapisu
        Get
            If Not IsNothing(Podgrupa) Then
                Return Podgrupa.Grupa
            Else
                Return Nothing
            End If
        End Get
    End Property
#End Region
#End Region
    ''' <summary>
    ''' The middle level. Each subgroup is numbered within its group and owns a CCechyZapisow
    ''' collection of its rows.
    ''' </summary>
    Public Class CPodgrupaCechyZapisu
        Inherits CBaseDbItemSort

#Region "PROTECTED"
        Protected Overrides Function TableName() As String
            Return "tbPodgrupyCechZapisow"
        End Function
        Public Overrides Function FriendName() As String
            FriendName = "Podgrupa cechy zapisu"
        End Function
        Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
            MyBase.SetSqlFields(lTbFields)
            ' ************
            With lTbFields
                .Add("IdGrupy")
                .Add("Nr")
                .Add("Symbol")
            End With
        End Sub
        ''' <summary>
        ''' Loads the parent group only when none was given. After every load it starts a new
        ''' collection, so any unsaved rows held before the load are dropped and Cechy reloads from
        ''' the database on next access.
        ''' </summary>
        Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
            MyBase.FillObjectFromDb(lObjRow)
            ' ************
            If IsNothing(Parent) Then
                Parent = New CGrupaCechyZapisu(Db)
                Parent.Fill(CInt(lObjRow("IdGrupy")))
            End If
            mvarNr = CInt(lObjRow("Nr"))
            mvarCechy = New CCechyZapisow(Me)
        End Sub
        Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
            MyBase.SetSqlParams(lObjCmd, lCommandType)
            ' ************
            Select Case lCommandType
                Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                    ' Grupa is a DirectCast of Parent, so before an insert or update the parent
                    ' must be a CGrupaCechyZapisu.
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdGrupy", Grupa.Id))
                    ' Same numbering rule as for rows, but the maximum is taken within the group
                    ' given by IdGrupy.
                    If mvarNr = 0 And Id = 0 And Tag <> "IMPORT_FROM_LAST_YEAR" Then mvarNr = GetNewMaxId("Nr", "WHERE IdGrupy = " & Grupa.Id)
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Nr", mvarNr))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Symbol", Symbol))
            End Select
        End Sub
        ''' <summary>
        ''' On delete, the rows are cleared and the collection is saved before this subgroup's own
        ''' row is removed. Reading Cechy first fills the collection, so rows that are only in the
        ''' database are included.
        ''' </summary>
        Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
            Dim lRet As New CRet

            Select Case e
                Case SqlCommandType.SqlCommandTypeDelete
                    If lRet.BResult Then
                        Cechy.Clear()
                        lRet = Cechy.Save()
                    End If
            End Select

            Return lRet
        End Function
        ''' <summary>
        ''' Child rows are saved after this subgroup has been written. The collection's Parent is
        ''' reset to Me first. The save is skipped when there are no items and no pending deletions,
        ''' which avoids a needless call.
        ''' </summary>
        Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
            Dim lRet As New CRet

            Select Case e
                Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                    If lRet.BResult Then
                        If Cechy.Count > 0 Or Cechy.DeletedItems.Count > 0 Then
                            Cechy.Parent = Me
                            lRet = Cechy.Save()
                        End If
                    End If
            End Select

            Return lRet
        End Function
#End Region
#Region "PRIVATE"
        Private mvarNr As Integer = 0

#End Region
#Region "PUBLIC"
        ''' <summary>
        ''' Creates a row in memory with Sort set one past the current count, so the third row added
        ''' gets Sort 3. Its Nr stays 0, so it is numbered when inserted, which happens when
        ''' AfterUpdate saves Cechy.
        ''' </summary>
        Public Function AddCecha(ByVal lStrNazwa As String) As CCechaZapisu
            AddCecha = Nothing
            Dim lCecha As CCechaZapisu = New CCechaZapisu(Me)
            lCecha.Nazwa = lStrNazwa
            lCecha.Sort = Cechy.Count + 1
            Cechy.Add(lCecha)

            Return lCecha
        End Function
        Friend Sub New()
            ' *************  NIE WOLNO REJESTROWAC W APP
        End Sub
        Public Sub New(ByVal lObjDb As CDb)
            ' *************  
            Db = lObjDb
            ' The field initializer has already created a collection. This line replaces it with a
            ' new one bound to the same parent.
            mvarCechy = New CCechyZapisow(Me)
        End Sub
        Friend Sub New(ByVal lObjParent As CBaseDbObject)
            ' *************  
            Parent = lObjParent
        End Sub
        Friend Sub New(ByVal lInt32Id As Integer)
            ' *************  
            If lInt32Id > 0 Then Fill(lInt32Id)
        End Sub
        Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
            ' *************  
            Parent = lObjParent

            If lInt32Id > 0 Then Fill(lInt32Id)
        End Sub

#Region "PROPERTY"
        Public Property Nr() As Integer
            Get
                Nr = mvarNr
            End Get
            Set(ByVal Value As Integer)
                mvarNr = Value
            End Set
        End Property
        Public ReadOnly Property Symbol() As String
            Get
                Symbol = Format(mvarNr, "000")
            End Get
        End Property
        Public ReadOnly Property PelnySymbol() As String
            Get
                PelnySymbol = DirectCast(Parent, CGrupaCechyZapisu).Symbol & "-" & Symbol
            End Get
        End Property
        Public ReadOnly Property Grupa() As CGrupaCechyZapisu
            Get
                Grupa = DirectCast(Parent, CGrupaCechyZapisu)
            End Get
        End Property
        ''' <summary>
        ''' The getter fills the collection on first read. The setter re-points the assigned
        ''' collection's Parent to this subgroup so that later saves use the right IdPodgrupy.
        ''' </summary>
        Friend Property Cechy() As CCechyZapisow
            Get
                If Not mvarCechy.Filled Then
                    mvarCechy.FillCollection()
                End If
                ' ********************
                Cechy = mvarCechy
            End Get
            Set(ByVal Value As CCechyZapisow)
                mvarCechy = Value
                mvarCechy.Parent = Me
            End Set
        End Property

        ''' <summary>
        ''' Created for every instance, so Cechy is not Nothing before a load. FillObjectFromDb and
        ''' the Db constructor replace it.
        ''' </summary>
        Private mvarCechy As CCechyZapisow = New CCechyZapisow(Me)

#End Region

#End Region
    End Class
    ''' <summary>
    ''' The top level. Groups are numbered across the whole table and own the subgroup collection;
    ''' ToText shows only Nazwa.
    ''' </summary>
    Public Class CGrupaCechyZapisu
        Inherits CBaseDbItemSort

#Region "PROTECTED"
        Public Overrides Function ToText() As String
            Return Nazwa
        End Function
        Protected Overrides Function TableName() As String
            Return "tbGrupyCechZapisow"
        End Function
        Public Overrides Function FriendName() As String
            FriendName = "Grupa cech"
        End Function
        Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
            MyBase.SetSqlFields(lTbFields)
            ' ************
            With lTbFields
                .Add("Nr")
                .Add("Symbol")
            End With
        End Sub
        Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
            MyBase.FillObjectFromDb(lObjRow)
            ' ************
            mvarNr = CInt(lObjRow("Nr"))
            mvarPodgrupy = New CPodgrupyCechZapisow(Me)
        End Sub
        Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
            MyBase.SetSqlParams(lObjCmd, lCommandType)
            ' ************
            Select Case lCommandType
                Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                    ' There is no WHERE clause here, so a new group takes the next number across
                    ' all groups.
                    If mvarNr = 0 And Id = 0 And Tag <> "IMPORT_FROM_LAST_YEAR" Then mvarNr = GetNewMaxId("Nr", "")
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Nr", mvarNr))
                    lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Symbol", Symbol))
            End Select
        End Sub
        ''' <summary>
        ''' On delete, the subgroups are cleared and the collection is saved before the group's own
        ''' row is removed.
        ''' </summary>
        Protected Overrides Function BeforeUpdate(e As CBaseDbObject.SqlCommandType) As CRet
            Dim lRet As New CRet

            Select Case e
                Case SqlCommandType.SqlCommandTypeDelete
                    If lRet.BResult Then
                        Podgrupy.Clear()
                        lRet = Podgrupy.Save()
                    End If
            End Select

            Return lRet
        End Function
        ''' <summary>
        ''' Subgroups are saved only after the group has been written, and only when there are items
        ''' or pending deletions. Parent is reset to Me before the save.
        ''' </summary>
        Protected Overrides Function AfterUpdate(e As CBaseDbObject.SqlCommandType) As CRet
            Dim lRet As New CRet

            Select Case e
                Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                    If lRet.BResult Then
                        If Podgrupy.Count > 0 Or Podgrupy.DeletedItems.Count > 0 Then
                            Podgrupy.Parent = Me
                            lRet = Podgrupy.Save()
                        End If
                    End If
            End Select

            Return lRet
        End Function
#End Region
#Region "PRIVATE"
        Private mvarNr As Integer = 0

#End Region
#Region "PUBLIC"
        ''' <summary>
        ''' Builds the subgroup in memory with Sort set to the current count plus one. It is stored
        ''' when AfterUpdate saves Podgrupy.
        ''' </summary>
        Public Function AddPodgrupa(ByVal lStrNazwa As String) As CPodgrupaCechyZapisu
            AddPodgrupa = Nothing
            Dim lPodgrupa As CPodgrupaCechyZapisu = New CPodgrupaCechyZapisu(Me)
            lPodgrupa.Nazwa = lStrNazwa
            lPodgrupa.Sort = Podgrupy.Count + 1
            Podgrupy.Add(lPodgrupa)

            Return lPodgrupa
        End Function
        Friend Sub New()
            ' *************  NIE WOLNO REJESTROWAC W APP
        End Sub
        Public Sub New(ByVal lObjDb As CDb)
            ' *************  
            Db = lObjDb
            mvarPodgrupy = New CPodgrupyCechZapisow(Me)
        End Sub
        Friend Sub New(ByVal lInt32Id As Integer)
            ' *************  
            If lInt32Id > 0 Then Fill(lInt32Id)
        End Sub
        Friend Sub New(ByVal lObjParent As CBaseDbObject)
            ' *************  
            Parent = lObjParent
        End Sub
        ''' <summary>
        ''' Walks the subgroups and then each subgroup's rows in collection order, filling each
        ''' collection on first access. With no argument it returns the first row found; otherwise
        ''' it returns the first row whose Id equals the argument's Id. It returns Nothing when
        ''' nothing matches or no rows exist.
        ''' </summary>
        Public Function GetCecha(Optional lCecha As CCechaZapisu = Nothing) As CCechaZapisu
            Dim lPodgrupa As CPodgrupaCechyZapisu = Nothing
            GetCecha = Nothing
            Dim lCechaZwracana As CCechaZapisu = Nothing, lcha As CCechaZapisu
            For Each lPodgrupa In Podgrupy
                For Each lcha In lPodgrupa.Cechy
                    If IsNothing(lCecha) Then
                        ' *************** nie przekazano cechy - zwracamy pierwsza
                        Return lcha
                    ElseIf lcha.Id = lCecha.Id Then
                        ' *************** przekazano ceche - szukamy wlasciwej
                        Return lcha
                    End If
                Next
            Next
            ' *************** nie znaleziona cecha
            Return lCechaZwracana
        End Function
#Region "PROPERTY"

        Public Property Nr() As Integer
            Get
                Nr = mvarNr
            End Get
            Set(ByVal Value As Integer)
                mvarNr = Value
            End Set
        End Property
        Public ReadOnly Property Symbol() As String
            Get
                Symbol = Format(mvarNr, "000")
            End Get
        End Property


        ''' <summary>
        ''' Fills the subgroups from the database on first read. The setter re-points the assigned
        ''' collection's Parent to this group.
        ''' </summary>
        Friend Property Podgrupy() As CPodgrupyCechZapisow
            Get
                If Not mvarPodgrupy.Filled Then
                    mvarPodgrupy.FillCollection()
                End If
                ' ********************
                Podgrupy = mvarPodgrupy
            End Get
            Set(ByVal Value As CPodgrupyCechZapisow)
                mvarPodgrupy = Value
                mvarPodgrupy.Parent = Me
            End Set
        End Property

        ''' <summary>
        ''' Created for every instance, so Podgrupy is never Nothing. FillObjectFromDb and the Db
        ''' constructor replace it with a new one.
        ''' </summary>
        Private mvarPodgrupy As CPodgrupyCechZapisow = New CPodgrupyCechZapisow(Me)

#End Region

#End Region
    End Class

End Class
#Region "COLLECTION"
''' <summary>
''' Rows of one subgroup, loaded by IdPodgrupy from tbCechyZapisow and ordered by Nr and then Nazwa.
''' </summary>
Public Class CCechyZapisow
    Inherits CBaseDbCollection
#Region "PROTECTED"
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            ParentFieldName = "IdPodgrupy"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbCechyZapisow"
    End Function
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Nr, Nazwa"
    End Function
    ''' <summary>
    ''' The item is created with its parent before Fill, so FillObjectFromDb reuses that parent
    ''' instead of loading it again.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lItem As CBaseDbObject = New CCechaZapisu(lObjParent)
        lItem.Fill(lIntId)
        Return lItem
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lItem As CBaseDbObject = New CCechaZapisu(lObjParent)
        lItem.FillObjectFromXml(lObjXmlElement)
        Return lItem
    End Function


#End Region
    ''' <summary>
    ''' Accepts only a subgroup as parent, which matches ParentFieldName IdPodgrupy.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CCechaZapisu.CPodgrupaCechyZapisu)
        ' *************
        MyBase.New(lObjParent)
    End Sub
    ''' <summary>
    ''' Linear search that compares the formatted Symbol, so the argument must be padded: "007"
    ''' matches Nr 7, but "7" does not. Returns Nothing when no row matches.
    ''' </summary>
    Public Function GetItemBySymbol(ByVal lStrSymbol As String) As CCechaZapisu
        GetItemBySymbol = Nothing
        ' ************************
        Dim lCecha As CCechaZapisu
        For Each lCecha In Me
            If lCecha.Symbol = lStrSymbol Then Return lCecha
        Next
    End Function
End Class
''' <summary>
''' Subgroups of one group, loaded by IdGrupy from tbPodgrupyCechZapisow and ordered by Nr and then
''' Nazwa.
''' </summary>
Public Class CPodgrupyCechZapisow
    Inherits CBaseDbCollection
#Region "PROTECTED"
    Protected Overrides ReadOnly Property ParentFieldName() As String
        Get
            ParentFieldName = "IdGrupy"
        End Get
    End Property
    Protected Overrides Function TableName() As String
        Return "tbPodgrupyCechZapisow"
    End Function
    Protected Overrides Function OrderBy() As String
        Return "ORDER BY Nr, Nazwa"
    End Function
    ''' <summary>
    ''' Passes the group in as parent before Fill, so each subgroup skips loading its group.
    ''' </summary>
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lItem As CBaseDbObject = New CCechaZapisu.CPodgrupaCechyZapisu(lObjParent)
        lItem.Fill(lIntId)
        Return lItem
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        Dim lItem As CBaseDbObject = New CCechaZapisu.CPodgrupaCechyZapisu(lObjParent)
        lItem.FillObjectFromXml(lObjXmlElement)
        Return lItem
    End Function


#End Region
#Region "PUBLIC"
    Friend Sub New(ByVal lObjParent As CCechaZapisu.CGrupaCechyZapisu)
        ' *************
        MyBase.New(lObjParent)
    End Sub
    ''' <summary>
    ''' Compares Nr as a number and returns the first subgroup that matches, or Nothing when none
    ''' does.
    ''' </summary>
    Public Function GetItemByNr(ByVal lIntNr As Integer) As CCechaZapisu.CPodgrupaCechyZapisu
        GetItemByNr = Nothing
        ' ************************
        Dim lPodgrupa As CCechaZapisu.CPodgrupaCechyZapisu
        For Each lPodgrupa In Me
            If lPodgrupa.Nr = lIntNr Then Return lPodgrupa
        Next
    End Function
#End Region
End Class
#End Region
