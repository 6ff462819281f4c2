''' <summary>
''' Stores a cash document type in tbTypyDokumentowKasowych: a Kp or Kw kind and a symbol, plus a
''' lazily loaded list of template children. Saves cascade to the templates. A delete clears the
''' list and saves it before the type row goes, while an insert or update saves the list afterwards
''' with this type as its parent. CreateDefaultValues seeds an empty table with a KP type and a KW
''' type, three templates each.
''' </summary>
Public Class CTypDokumentuKasowego
    Inherits CBaseDbItemSort

    ''' <summary>
    ''' Stored in IdTypuKpw as 0 for Kp and 1 for Kw. FillCboKpw's item ids and the Kp and Kw sums
    ''' in CRaportKasowy depend on this order.
    ''' </summary>
    Public Enum eTypKpw
        Kp
        Kw
    End Enum

    Private mvarTypKpw As eTypKpw = eTypKpw.Kp
    Private mvarSymbol As String = ""
    ''' <summary>
    ''' Re-created in the CDb constructor and in FillObjectFromDb. The Wzorce getter fills it on
    ''' first access.
    ''' </summary>
    Private mvarWzorce As New CWzorceDokumentowKasowych(Me)

    Friend Property TypKpw As eTypKpw
        Get
            Return Me.mvarTypKpw
        End Get
        Set(ByVal value As eTypKpw)
            Me.mvarTypKpw = value
        End Set
    End Property

    Friend Property Symbol As String
        Get
            Return Me.mvarSymbol
        End Get
        Set(ByVal value As String)
            Me.mvarSymbol = value
        End Set
    End Property

    Friend ReadOnly Property Wzorce As CWzorceDokumentowKasowych
        Get
            ' The first access loads the templates from the database. Later reads reuse the filled
            ' list.
            If Me.mvarWzorce.Filled = False Then
                Me.mvarWzorce.FillCollection(False)
            End If
            Return Me.mvarWzorce
        End Get
    End Property


    Friend Sub New()
        MyBase.New()
    End Sub

    Public Sub New(lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        Me.mvarWzorce = New CWzorceDokumentowKasowych(Me)
    End Sub

    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then
            Me.Fill(lInt32Id)
        End If
    End Sub

    Public Overrides Sub RollbackId()
        MyBase.RollbackId()
        ' Reading Wzorce loads the templates if needed, so their ids roll back together with the
        ' type.
        Me.Wzorce.RollbackId()
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbTypyDokumentowKasowych"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdTypuKpw")
        lTbFields.Add("Symbol")
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Symbol", Me.mvarSymbol))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdTypuKpw", Me.mvarTypKpw))
        End Select
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' The stored integer is assigned straight to the enum field, so 0 becomes Kp and 1 becomes
        ' Kw.
        Me.mvarTypKpw = CInt(lObjRow.Item("IdTypuKpw"))
        Me.mvarSymbol = CStr(lObjRow.Item("Symbol"))
        Me.mvarWzorce = New CWzorceDokumentowKasowych(Me)
    End Sub

    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        ' The result starts as a new CRet rather than as the base class result.
        Dim lRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
            Case SqlCommandType.SqlCommandTypeUpdate
            Case SqlCommandType.SqlCommandTypeDelete
                'usuń wzorce
                If lRet.BResult = True Then
                    ' The templates are removed and saved first, before the type row is deleted.
                    ' If that save fails, its result becomes this method's result.
                    Me.Wzorce.Clear()
                    lRet = Me.Wzorce.Save()
                End If
        End Select
        Return lRet
    End Function

    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As New CRet
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert
                If lRet.BResult = True Then
                    ' Saves only when there are current or deleted templates. The collection's
                    ' Parent is reset to this object, so the templates see this type's Id after
                    ' the row is written.
                    If Me.Wzorce.Count > 0 Or Me.Wzorce.DeletedItems.Count > 0 Then
                        Me.Wzorce.Parent = Me
                        lRet = Me.Wzorce.Save()
                    End If
                End If
            Case SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult = True Then
                    ' The same cascade as after an insert, so template edits made through Wzorce
                    ' are stored along with the type.
                    If Me.Wzorce.Count > 0 Or Me.Wzorce.DeletedItems.Count > 0 Then
                        Me.Wzorce.Parent = Me
                        lRet = Me.Wzorce.Save()
                    End If
                End If
        End Select
        Return lRet
    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''

    Friend Sub FillCboKpw(ByVal lObjCbo As ComboBox, Optional ByVal lObjSelectedItem As CListItem = Nothing)
        ' Rebuilds the list with KP at index 0 and KW at index 1, matching the enum values, so an
        ' item Id maps straight to SelectedIndex. An Id outside 0 to 1 leaves nothing selected.
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(0, "KP"))
        lObjCbo.Items.Add(New CListItem(1, "KW"))
        If Not IsNothing(lObjSelectedItem) Then
            If (lObjSelectedItem.Id >= 0) And (lObjSelectedItem.Id <= (lObjCbo.Items.Count - 1)) Then
                lObjCbo.SelectedIndex = lObjSelectedItem.Id
            End If
        End If
    End Sub

    Public Overrides Function CreateDefaultValues(lObjDb As CDb) As CRet
        Dim lTbValues As New Collection
        Dim lTytuly() As String
        Dim lObjTypDokumentuKasowego As CTypDokumentuKasowego
        Dim lObjWzorzecDokumentuKasowego As CWzorzecDokumentuKasowego
        ' Seeding runs only when the table has no rows at all. Even one existing type skips it
        ' completely.
        Dim lDstb As DataTable = lObjDb.GetDataTableBySql("SELECT TOP 1 * FROM " & Me.TableName)
        If lDstb.Rows.Count = 0 Then
            lObjTypDokumentuKasowego = New CTypDokumentuKasowego(lObjDb)
            With lObjTypDokumentuKasowego
                .Symbol = "KP"
                .Nazwa = "Kasa przyjmie"
                .TypKpw = eTypKpw.Kp
                ' The type is saved before its templates are built, because the templates take
                ' this type's Id through their Parent.
                .Sort = 0
                'zapamiętaj typy dokumentów
                .Save()
                'zapisz wzorce dokumentów
                lTbValues.Add(mdlPvFunctions.PVToStrArray("0" & ";" & "Wpłata - czynsz" & ";" & "Wpłata czynszu" & ";" & "204" & ";" & "204", ";"))
                lTbValues.Add(mdlPvFunctions.PVToStrArray("1" & ";" & "Wpłata - odsetki" & ";" & "Odsetki" & ";" & "204" & ";" & "204", ";"))
                lTbValues.Add(mdlPvFunctions.PVToStrArray("2" & ";" & "Wpłata - rozliczenie zaliczki" & ";" & "Rozliczenie zaliczki" & ";" & "" & ";" & "", ";"))
                ' Each entry is an array read by index 0 to 4 as sort, name, text, from-account
                ' and to-account. An empty field gives an empty account number.
                For Each lTytuly In lTbValues
                    ' Created with the type as its parent, so the template's SetSqlParams writes
                    ' that type's Id.
                    lObjWzorzecDokumentuKasowego = New CWzorzecDokumentuKasowego(lObjTypDokumentuKasowego)
                    With lObjWzorzecDokumentuKasowego
                        .Sort = CInt(lTytuly(0))
                        .Nazwa = lTytuly(1)
                        .Tresc = lTytuly(2)
                        .NrKontaOd = lTytuly(3)
                        .NrKontaDo = lTytuly(4)
                        .Save()
                    End With
                Next
            End With
            ' A new collection, so the KW type does not save the KP templates again.
            lTbValues = New Collection
            lObjTypDokumentuKasowego = New CTypDokumentuKasowego(lObjDb)
            With lObjTypDokumentuKasowego
                .Symbol = "KW"
                .Nazwa = "Kasa wypłaci"
                .TypKpw = eTypKpw.Kw
                .Sort = 1
                'zapamiętaj typy dokumentów
                .Save()
                'zapisz wzorce dokumentów
                lTbValues.Add(mdlPvFunctions.PVToStrArray("1" & ";" & "Zapłata za fakturę" & ";" & "Za FV nr " & ";" & "200" & ";" & "200", ";"))
                lTbValues.Add(mdlPvFunctions.PVToStrArray("2" & ";" & "Wypłata - rozliczenie zaliczki" & ";" & "Rozliczenie zaliczki" & ";" & "" & ";" & "", ";"))
                lTbValues.Add(mdlPvFunctions.PVToStrArray("3" & ";" & "Wypłata wynagrodzenia" & ";" & "Wynagrodzenie" & ";" & "" & ";" & "", ";"))
                For Each lTytuly In lTbValues
                    lObjWzorzecDokumentuKasowego = New CWzorzecDokumentuKasowego(lObjTypDokumentuKasowego)
                    With lObjWzorzecDokumentuKasowego
                        .Sort = CInt(lTytuly(0))
                        .Nazwa = lTytuly(1)
                        .Tresc = lTytuly(2)
                        .NrKontaOd = lTytuly(3)
                        .NrKontaDo = lTytuly(4)
                        .Save()
                    End With
                Next
            End With
        End If
        lObjTypDokumentuKasowego = Nothing
        lDstb = Nothing
        ' The results of the individual Save calls are not checked here. A new CRet is returned in
        ' every case.
        Return New CRet
    End Function

End Class
