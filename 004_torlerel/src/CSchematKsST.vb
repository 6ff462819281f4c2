' Holds a fixed-asset posting schema from tbSchematyKsST: a text and nine accounts, plus a child
' collection of positions. Accounts are stored by account number, not by id. FillObjectFromDb
' looks each number up through CKonto.FillByNrKonta, and SetSqlParams writes back each account's
' NrKonta. Positions are loaded lazily through the Pozycje property and are saved with the schema:
' BeforeUpdate removes them before a delete, and AfterUpdate saves them after an insert or update.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient

Public Class CSchematKsST
    Inherits CBaseDbItemSort

    Public Tresc As String = ""
    Public KontoRozlZakupu As CKonto
    Public KontoST As CKonto
    Public KontoSTWBudowie As CKonto
    Public KontoUmorzenia As CKonto
    Public KontoKoszty4XX As CKonto
    Public KontoKoszty490 As CKonto
    Public KontoKoszty5XX As CKonto
    Public KontoPozPrzychOper As CKonto
    Public KontoPozKosztyOper As CKonto

    ''' <summary>
    ''' Built with this schema as its parent; its contents are loaded only on first access through
    ''' Pozycje.
    ''' </summary>
    Private mvarPozycje As New CPozycjeSchematuKs(Me)
    Private Sub New()
        'default constructor
    End Sub
    Public Sub New(ByVal lObjDb As CDb)
        MyClass.New()
        Db = lObjDb
    End Sub

    ''' <summary>
    ''' Sets only Parent, not Db, unlike the CDb overload.
    ''' </summary>
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        MyClass.New()
        Parent = lObjParent

    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbSchematyKsST"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Schemat księgowania ST"
    End Function
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        Call MyBase.SetSqlFields(lTbFields)

        With lTbFields
            .Add("Tresc")
            .Add("NrKontaRozlZakupu")
            .Add("NrKontaST")
            .Add("NrKontaSTWBudowie")
            .Add("NrKontaUmorzenia")
            .Add("NrKontaKoszty4XX")
            .Add("NrKontaKoszty490")
            .Add("NrKontaKoszty5XX")
            .Add("NrKontaPozPrzychOper")
            .Add("NrKontaPozKosztyOper")
        End With
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As DataRow)
        Call MyBase.FillObjectFromDb(lObjRow)

        Tresc = CType(lObjRow!Tresc, String)
        ' A fresh CKonto is made for each account so that no two fields share one object. An
        ' account is kept only when the lookup gives an Id above 0; otherwise the field is set to
        ' Nothing.
        Dim lObjKonto As New CKonto(Db)
        Call lObjKonto.FillByNrKonta(CStr(lObjRow!NrKontaRozlZakupu))
        If lObjKonto.Id > 0 Then
            KontoRozlZakupu = lObjKonto
        Else
            KontoRozlZakupu = Nothing
        End If

        lObjKonto = New CKonto(Db)
        Call lObjKonto.FillByNrKonta(CStr(lObjRow!NrKontaST))
        If lObjKonto.Id > 0 Then
            KontoST = lObjKonto
        Else
            KontoST = Nothing
        End If

        lObjKonto = New CKonto(Db)
        Call lObjKonto.FillByNrKonta(CStr(lObjRow!NrKontaSTWBudowie))
        If lObjKonto.Id > 0 Then
            KontoSTWBudowie = lObjKonto
        Else
            KontoSTWBudowie = Nothing
        End If

        lObjKonto = New CKonto(Db)
        Call lObjKonto.FillByNrKonta(CStr(lObjRow!NrKontaUmorzenia))
        If lObjKonto.Id > 0 Then
            KontoUmorzenia = lObjKonto
        Else
            KontoUmorzenia = Nothing
        End If

        lObjKonto = New CKonto(Db)
        Call lObjKonto.FillByNrKonta(CStr(lObjRow!NrKontaKoszty4XX))
        If lObjKonto.Id > 0 Then
            KontoKoszty4XX = lObjKonto
        Else
            KontoKoszty4XX = Nothing
        End If

        lObjKonto = New CKonto(Db)
        Call lObjKonto.FillByNrKonta(CStr(lObjRow!NrKontaKoszty490))
        If lObjKonto.Id > 0 Then
            KontoKoszty490 = lObjKonto
        Else
            KontoKoszty490 = Nothing
        End If

        lObjKonto = New CKonto(Db)
        Call lObjKonto.FillByNrKonta(CStr(lObjRow!NrKontaKoszty5XX))
        If lObjKonto.Id > 0 Then
            KontoKoszty5XX = lObjKonto
        Else
            KontoKoszty5XX = Nothing
        End If

        lObjKonto = New CKonto(Db)
        Call lObjKonto.FillByNrKonta(CStr(lObjRow!NrKontaPozPrzychOper))
        If lObjKonto.Id > 0 Then
            KontoPozPrzychOper = lObjKonto
        Else
            KontoPozPrzychOper = Nothing
        End If

        lObjKonto = New CKonto(Db)
        Call lObjKonto.FillByNrKonta(CStr(lObjRow!NrKontaPozKosztyOper))
        If lObjKonto.Id > 0 Then
            KontoPozKosztyOper = lObjKonto
        Else
            KontoPozKosztyOper = Nothing
        End If

        ' A new, unfilled collection replaces any positions from an earlier load, so the next read
        ' of Pozycje loads them for this row.
        mvarPozycje = New CPozycjeSchematuKs(Me)

    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlCommand, ByVal lCommandType As SqlCommandType)
        Call MyBase.SetSqlParams(lObjCmd, lCommandType)

        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                With lObjCmd
                    ' The text is cut to its first 100 characters, so a 130-character text is
                    ' saved as its first 100.
                    .Parameters.Add(New SqlClient.SqlParameter("@Tresc", VB.Left(Tresc, 100)))
                    ' An unset account is written as an empty account number rather than DBNull.
                    If Not IsNothing(KontoRozlZakupu) Then
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaRozlZakupu", KontoRozlZakupu.NrKonta))
                    Else
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaRozlZakupu", ""))
                    End If
                    If Not IsNothing(KontoST) Then
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaST", KontoST.NrKonta))
                    Else
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaST", ""))
                    End If
                    If Not IsNothing(KontoSTWBudowie) Then
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaSTWBudowie", KontoSTWBudowie.NrKonta))
                    Else
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaSTWBudowie", ""))
                    End If
                    If Not IsNothing(KontoUmorzenia) Then
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaUmorzenia", KontoUmorzenia.NrKonta))
                    Else
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaUmorzenia", ""))
                    End If
                    If Not IsNothing(KontoKoszty4XX) Then
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaKoszty4XX", KontoKoszty4XX.NrKonta))
                    Else
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaKoszty4XX", ""))
                    End If
                    If Not IsNothing(KontoKoszty490) Then
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaKoszty490", KontoKoszty490.NrKonta))
                    Else
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaKoszty490", ""))
                    End If
                    If Not IsNothing(KontoKoszty5XX) Then
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaKoszty5XX", KontoKoszty5XX.NrKonta))
                    Else
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaKoszty5XX", ""))
                    End If
                    If Not IsNothing(KontoPozPrzychOper) Then
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaPozPrzychOper", KontoPozPrzychOper.NrKonta))
                    Else
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaPozPrzychOper", ""))
                    End If
                    If Not IsNothing(KontoPozKosztyOper) Then
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaPozKosztyOper", KontoPozKosztyOper.NrKonta))
                    Else
                        .Parameters.Add(New SqlClient.SqlParameter("@NrKontaPozKosztyOper", ""))
                    End If
                End With
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' On delete, the positions are cleared and saved first so their rows are handled before the
    ''' schema row goes. Reading Pozycje loads them first if not yet loaded, so Clear acts on the
    ''' stored positions. Other command types only return a new CRet.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lObjRet As New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
            Case Else
        End Select

        ' lObjRet is still the new CRet here, so this check rests on its initial BResult.
        If lObjRet.BResult Then
            Select Case e
                Case SqlCommandType.SqlCommandTypeDelete
                    Pozycje.Clear()
                    lObjRet = Pozycje.Save()
                Case Else
            End Select
        End If

        BeforeUpdate = lObjRet
    End Function
    ''' <summary>
    ''' On insert or update, positions are saved only when there are current items or items marked
    ''' deleted, so an unchanged empty collection costs no save. Reading Pozycje.Count fills the
    ''' collection from the database first if it was not yet loaded.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lObjRet As New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lObjRet.BResult Then
                    If Pozycje.Count > 0 Or Pozycje.DeletedItems.Count > 0 Then
                        ' Parent is reassigned to this object right before saving, so the
                        ' positions are saved under this schema.
                        Pozycje.Parent = Me
                        lObjRet = Pozycje.Save()
                    End If
                End If
            Case Else
        End Select

        AfterUpdate = lObjRet

    End Function
    ''' <summary>
    ''' The getter loads the collection on first use, checked through Filled. The setter replaces it
    ''' and makes this schema its parent, so an assigned collection is saved under this schema.
    ''' </summary>
    Public Property Pozycje() As CPozycjeSchematuKs
        Get
            If Not mvarPozycje.Filled Then
                Call mvarPozycje.FillCollection()
            End If
            Pozycje = mvarPozycje
        End Get
        Set(ByVal Value As CPozycjeSchematuKs)
            mvarPozycje = Value
            mvarPozycje.Parent = Me
        End Set
    End Property

End Class
