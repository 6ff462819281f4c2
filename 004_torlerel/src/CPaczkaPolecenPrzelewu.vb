''' <summary>
''' Represents a package of transfer orders stored in tbPaczkiPolecenPrzelewu, which owns a
''' CPoleceniaPrzelewu collection of its orders. FillObjectFromDb reads the header columns, loads
''' the bank by IdBanku and attaches a fresh order collection, which the PoleceniaPrzelewu property
''' fills lazily on first access. On insert or update, SetSqlParams writes the order count, the
''' total amount and a recomputed verification status, all derived from the orders, and AfterUpdate
''' then saves the orders. AddPolecenie turns liabilities into orders, and EksportToFile writes them
''' out using the bank's export format.
''' </summary>
Public Class CPaczkaPolecenPrzelewu
    Inherits CBaseDbObjectItem

    Public Enum eTyp
        Zwykla = 0
        Zbiorcza = 1
    End Enum
    ''' <summary>
    ''' These numeric values (0 and 10) are what is stored in the Status column, and StatusAsText
    ''' maps them to display text.
    ''' </summary>
    Public Enum eStatus
        WersjaRobocza = 0
        Wyslana = 10
    End Enum
    Public Enum eStatusWer
        Ok = 0
        Bledy = 1
    End Enum

    ''' <summary>
    ''' Data and DataStatusu default to the moment the object is created, including the time of day.
    ''' </summary>
    Public Data As DateTime = Now
    ''' <summary>
    ''' This placeholder bank is replaced by a bank loaded from IdBanku in FillObjectFromDb.
    ''' </summary>
    Public Bank As New CBank
    Public Status As eStatus = eStatus.WersjaRobocza
    Public DataStatusu As DateTime = Now

    ''' <summary>
    ''' This is a cached value that is recomputed only when StatusWer(True) is read, which
    ''' SetSqlParams does on every insert and update.
    ''' </summary>
    Private mvarStatusWer As eStatusWer 'Status weryfikacji
    Private mvarPoleceniaPrzelewu As CPoleceniaPrzelewu 'Kolekcja obiektow CPoleceniaPrzelewu

    ''' <summary>
    ''' The other constructors chain here, so every instance starts with an order collection
    ''' parented to itself.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        mvarStatusWer = eStatusWer.Ok
        mvarPoleceniaPrzelewu = New CPoleceniaPrzelewu(Me)
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        Db = lObjDb
        mvarPoleceniaPrzelewu = New CPoleceniaPrzelewu(Me)
    End Sub

    ''' <summary>
    ''' An id of zero or less leaves an empty new package, and a positive id loads the package
    ''' through Fill.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()

        If lInt32Id > 0 Then
            Fill(lInt32Id)
        End If
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        ' Parent is assigned before Fill, so it is already in place while the row is loaded.
        Parent = lObjParent

        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        TableName = "tbPaczkiPolecenPrzelewu"
    End Function

    Protected Overrides Function InnerName() As String
        InnerName = "CPaczkaPolecenPrzelewu"
    End Function

    Public Overrides Function FriendName() As String
        FriendName = "Paczka poleceń przelewu: " & Nazwa
    End Function


    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        With lTbFields
            .Add("Data")
            .Add("IdBanku")
            .Add("Ilosc")
            .Add("Kwota")
            .Add("Status")
            .Add("StatusWer")
            .Add("DataStatusu")
        End With
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        Data = CDate(lObjRow("Data"))
        Bank = New CBank(Db)
        Bank.Fill(CInt(lObjRow("IdBanku")))
        Status = CType(lObjRow("Status"), CPaczkaPolecenPrzelewu.eStatus)
        mvarStatusWer = CType(lObjRow("StatusWer"), CPaczkaPolecenPrzelewu.eStatusWer)
        DataStatusu = CDate(lObjRow("DataStatusu"))
        ' Any orders from an earlier load are discarded here, and the PoleceniaPrzelewu getter
        ' decides again whether to fill the new collection.
        mvarPoleceniaPrzelewu = New CPoleceniaPrzelewu(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Data", Data))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdBanku", Bank.Id))
                ' Ilosc and Kwota are computed from the orders, so building these parameters
                ' forces the order collection to be filled.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Ilosc", Ilosc))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Kwota", Kwota))
                ' Passing True recomputes the flag, so the stored StatusWer reflects the orders as
                ' they are at save time.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@StatusWer", Me.StatusWer(True)))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Status", Status))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataStatusu", DataStatusu))
        End Select
    End Sub

    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            ' Before the package itself is deleted, its order collection is cleared and saved, so
            ' the collection persists the removal of its items.
            Case SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    Me.PoleceniaPrzelewu.Clear()
                    lRet = Me.PoleceniaPrzelewu.Save()
                End If
        End Select

        Return lRet
    End Function

    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As New CRet

        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    ' The orders are saved only when there are items or pending deletions. Parent
                    ' is reassigned just before saving, so the orders are saved against the
                    ' package that was just inserted or updated.
                    If Me.PoleceniaPrzelewu.Count > 0 Or Me.PoleceniaPrzelewu.DeletedItems.Count > 0 Then
                        Me.PoleceniaPrzelewu.Parent = Me
                        lRet = Me.PoleceniaPrzelewu.Save()
                    End If
                End If
        End Select

        Return lRet
    End Function

    ''' <summary>
    ''' Returns False as soon as any order's date is before today, compared by day only. An order
    ''' dated yesterday fails, one dated today passes, and an empty package returns True.
    ''' </summary>
    Public Function WryfikujDatyPrzelewow() As Boolean
        Dim lObjPoleceniePrzelewu As CPoleceniePrzelewu

        For Each lObjPoleceniePrzelewu In Me.PoleceniaPrzelewu
            If lObjPoleceniePrzelewu.DataPrzelewu.Date < Now.Date Then
                Return False
            End If
        Next
        Return True
    End Function


    ''' <summary>
    ''' The export format builds the text, and the file is written in that format's code page. The
    ''' result of the file save is passed back unchanged.
    ''' </summary>
    Public Function EksportToFile(ByVal lStrFileName As String) As CRet
        Dim lRet As New CRet
        Dim lStrLines As String
        Dim lObjEncoding As System.Text.Encoding

        lStrLines = ""
        lStrLines = Me.Bank.FormatEkspPP.GetLines(Me)
        lObjEncoding = System.Text.Encoding.GetEncoding(Me.Bank.FormatEkspPP.CodePage)

        lRet = CFileTools.SaveToTextFile(lStrFileName, lStrLines, lObjEncoding)

        Return lRet
    End Function

    ''' <summary>
    ''' Copies the liability's fields into a new order and truncates text with Left: names and
    ''' addresses to 70 characters, the payment title to 140 and the document number to 30. Both the
    ''' title and the document number come from NrDokumentu.
    ''' </summary>
    Public Function AddPolecenie(ByVal lTyp As CPoleceniePrzelewu.eTyp, ByVal lObjZobowiazanie As CZobowiazanie) As CRet
        Dim lRet As New CRet
        Dim PoleceniePrzelewu As New CPoleceniePrzelewu(Me)

        PoleceniePrzelewu.Typ = lTyp
        PoleceniePrzelewu.SymbolEwidencji = lObjZobowiazanie.SymbolEwidencji
        'Jesli termin platnosci jest wczesniejszy niz dzisiejsza data, to datę przelewu ustawiamy na dzisiejszą datę
        If lObjZobowiazanie.TerminPlatnosci.Date < Now.Date Then
            PoleceniePrzelewu.DataPrzelewu = Now.Date
        Else
            PoleceniePrzelewu.DataPrzelewu = lObjZobowiazanie.TerminPlatnosci
        End If
        PoleceniePrzelewu.NazwaZlec = Left(lObjZobowiazanie.NazwaZlec, 70)
        PoleceniePrzelewu.AdresZlec = Left(lObjZobowiazanie.AdresZlec, 70)
        PoleceniePrzelewu.NrRachunkuZlec = lObjZobowiazanie.NrRachunkuZlec
        PoleceniePrzelewu.NumerZlec = lObjZobowiazanie.NumerZlec
        PoleceniePrzelewu.NazwaBenef = Left(lObjZobowiazanie.NazwaBenef, 70)
        PoleceniePrzelewu.AdresBenef = Left(lObjZobowiazanie.AdresBenef, 70)
        PoleceniePrzelewu.NrRachunkuBenef = lObjZobowiazanie.NrRachunkuBenef
        PoleceniePrzelewu.NumerBenef = lObjZobowiazanie.NumerBenef
        PoleceniePrzelewu.TytulPlatnosci = Left(lObjZobowiazanie.NrDokumentu, 140)
        PoleceniePrzelewu.NrDokumentu = Left(lObjZobowiazanie.NrDokumentu, 30)
        PoleceniePrzelewu.Kwota = lObjZobowiazanie.Kwota
        Me.PoleceniaPrzelewu.Add(PoleceniePrzelewu)

        Return lRet
    End Function

    ''' <summary>
    ''' Any value not listed in eStatus gives an empty string.
    ''' </summary>
    Public Function StatusAsText(ByVal lStatus As eStatus) As String
        StatusAsText = ""
        Select Case lStatus
            Case eStatus.WersjaRobocza
                StatusAsText = "Wersja robocza"
            Case eStatus.Wyslana
                StatusAsText = "Wysłana"
        End Select
    End Function

    Public ReadOnly Property StatusWer(ByVal bRefresh As Boolean) As eStatusWer
        Get
            Dim lObjPoleceniePrzelewu As CPoleceniePrzelewu

            ' Passing False returns the cached value without touching the orders.
            If Not bRefresh Then Return mvarStatusWer

            mvarStatusWer = eStatusWer.Ok
            ' The scan stops at the first order whose IsOk() is false and marks the package Bledy,
            ' and an empty package stays Ok.
            For Each lObjPoleceniePrzelewu In Me.PoleceniaPrzelewu
                If Not lObjPoleceniePrzelewu.IsOk() Then
                    mvarStatusWer = eStatusWer.Bledy
                    Exit For
                End If
            Next
            Return mvarStatusWer
        End Get
    End Property

    Public ReadOnly Property Ilosc() As Integer
        Get
            Ilosc = Me.PoleceniaPrzelewu.Count
        End Get
    End Property

    Public ReadOnly Property Kwota() As Decimal
        Get
            Dim lObjPoleceniePrzelewu As CPoleceniePrzelewu

            ' Sums the order amounts, so an empty package gives 0, and reading this property fills
            ' the orders if they are not yet loaded.
            Kwota = 0
            For Each lObjPoleceniePrzelewu In Me.PoleceniaPrzelewu
                Kwota += lObjPoleceniePrzelewu.Kwota
            Next
        End Get
    End Property

    Friend Property PoleceniaPrzelewu() As CPoleceniaPrzelewu
        Get
            ' The first read triggers FillCollection, and later reads return the same loaded
            ' instance.
            If Not mvarPoleceniaPrzelewu.Filled Then
                mvarPoleceniaPrzelewu.FillCollection()
            End If
            PoleceniaPrzelewu = mvarPoleceniaPrzelewu
        End Get
        Set(ByVal Value As CPoleceniaPrzelewu)
            mvarPoleceniaPrzelewu = Value
            ' Reassigning the parent keeps the collection linked to this package, whose Id becomes
            ' IdPaczki when the orders are saved.
            mvarPoleceniaPrzelewu.Parent = Me
        End Set
    End Property

End Class
