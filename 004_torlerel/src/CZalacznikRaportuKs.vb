''' <summary>
''' Represents one attachment of an accounting report: a row of tbZalacznikiRaportowKs tied to its
''' parent report through IdRaportuKs, holding layout and amount settings plus two child collections
''' of accounts and registers. SetSqlFields, SetSqlParams and FillObjectFromDb map the public fields
''' to columns of the same names, with the enums stored as integers. The child collections are
''' filled on first access through Konta and Rejestry. They are saved after the attachment row is
''' inserted or updated, and emptied and saved before it is deleted. The shared FillCbo methods load
''' combo boxes with enum values and Polish captions and reselect an item by Id.
''' </summary>
Public Class CZalacznikRaportuKs
    Inherits CBaseDbItemSort

#Region "Enums"

    Public Enum ERodzaj
        Konta = 1
        Tekst = 2
    End Enum

    Public Enum ETypKwoty
        Wn = 1
        Ma = 2
        WnMinusMa = 3
        MaMinusWn = 4
    End Enum

    Public Enum EPodzial
        Okresy = 1
        Dokumenty = 2
        Pozycje = 3
    End Enum

    Public Enum ERejestryAkcja
        All = 0
        Include = 1
        Exclude = 2
    End Enum

#End Region


    ''' <summary>
    ''' Defaults below apply to new attachments; FillObjectFromDb overwrites all of them from the
    ''' stored row.
    ''' </summary>
    Public Rodzaj As ERodzaj = ERodzaj.Konta
    Public Podzial As EPodzial = EPodzial.Dokumenty
    ''' <summary>
    ''' Selects how the amount is computed from debit (Wn) and credit (Ma) sides, defaulting to
    ''' debit minus credit.
    ''' </summary>
    Public TypKwoty As ETypKwoty = ETypKwoty.WnMinusMa
    Public NazwaKwoty As String = "Wartość"
    Public SumaKwoty As CApp.YesNo = CApp.YesNo.No
    Public TekstRtf As String = ""
    Public TekstStopkiRtf As String = ""
    Public Aktywny As CApp.YesNo = CApp.YesNo.Yes
    Public NowaStrona As CApp.YesNo = CApp.YesNo.Yes
    Public UkryjDataWydruku As CApp.YesNo = CApp.YesNo.Yes
    Public UkryjNrStrony As CApp.YesNo = CApp.YesNo.Yes
    Public RejestryAkcja As ERejestryAkcja = ERejestryAkcja.All
    Private mvarKonta As CKontaZalacznikaRaportuKs
    Private mvarRejestry As CRejestryZalacznikaRaportuKs

    Friend Sub New()
        MyBase.New()
        ' Both child collections are created with this attachment as owner; the other constructors
        ' build them again after setting Db or Parent.
        mvarKonta = New CKontaZalacznikaRaportuKs(Me)
        mvarRejestry = New CRejestryZalacznikaRaportuKs(Me)
    End Sub

    Public Sub New(ByVal lObjDb As CDb)
        Me.New()
        ' The collections built by the parameterless constructor are replaced here, so the ones
        ' kept are created after Db is assigned.
        Me.Db = lObjDb
        mvarKonta = New CKontaZalacznikaRaportuKs(Me)
        mvarRejestry = New CRejestryZalacznikaRaportuKs(Me)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        ' The collections are rebuilt after Parent is assigned, replacing those from the
        ' parameterless constructor.
        Me.Parent = lObjParent
        mvarKonta = New CKontaZalacznikaRaportuKs(Me)
        mvarRejestry = New CRejestryZalacznikaRaportuKs(Me)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbZalacznikiRaportowKs"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdRaportuKs")
        lTbFields.Add("Rodzaj")
        lTbFields.Add("TypKwoty")
        lTbFields.Add("NazwaKwoty")
        lTbFields.Add("SumaKwoty")
        lTbFields.Add("TekstRtf")
        lTbFields.Add("TekstStopkiRtf")
        lTbFields.Add("Aktywny")
        lTbFields.Add("NowaStrona")
        lTbFields.Add("Podzial")
        lTbFields.Add("UkryjDataWydruku")
        lTbFields.Add("UkryjNrStrony")
        lTbFields.Add("RejestryAkcja")
    End Sub

    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' An attachment loaded on its own gets its parent report read from IdRaportuKs, so
        ' Parent.Id is available when the row is saved again.
        If IsNothing(Parent) Then
            Parent = New CRaportKs(Db)
            Parent.Fill(CInt(lObjRow("IdRaportuKs")))
        End If
        ' The Integer values are stored in the enum-typed fields without checking that they are
        ' defined members.
        Rodzaj = CInt(lObjRow("Rodzaj"))
        TypKwoty = CInt(lObjRow("TypKwoty"))
        NazwaKwoty = CStr(lObjRow("NazwaKwoty"))
        SumaKwoty = CInt(lObjRow("SumaKwoty"))
        TekstRtf = CStr(lObjRow("TekstRtf"))
        TekstStopkiRtf = CStr(lObjRow("TekstStopkiRtf"))
        Aktywny = CInt(lObjRow("Aktywny"))
        NowaStrona = CInt(lObjRow("NowaStrona"))
        Podzial = CInt(lObjRow("Podzial"))
        UkryjDataWydruku = CInt(lObjRow("UkryjDataWydruku"))
        UkryjNrStrony = CInt(lObjRow("UkryjNrStrony"))
        RejestryAkcja = CInt(lObjRow("RejestryAkcja"))
        ' Fresh collections are made for the loaded row, and Konta and Rejestry fill them on first
        ' access whenever they are not yet Filled.
        mvarKonta = New CKontaZalacznikaRaportuKs(Me)
        mvarRejestry = New CRejestryZalacznikaRaportuKs(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                ' Parent must be set at insert or update time, since its Id becomes the foreign
                ' key.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdRaportuKs", Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Rodzaj", Rodzaj))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TypKwoty", TypKwoty))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NazwaKwoty", NazwaKwoty))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@SumaKwoty", SumaKwoty))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TekstRtf", TekstRtf))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@TekstStopkiRtf", TekstStopkiRtf))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Aktywny", Aktywny))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NowaStrona", NowaStrona))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Podzial", Podzial))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UkryjDataWydruku", UkryjDataWydruku))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@UkryjNrStrony", UkryjNrStrony))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@RejestryAkcja", RejestryAkcja))
        End Select
    End Sub

    ''' <summary>
    ''' On delete, accounts and then registers are cleared and saved before the attachment row goes;
    ''' each step runs only while the previous result succeeded, and the first failure is returned.
    ''' </summary>
    Protected Overrides Function BeforeUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As New CRet
        lRet = MyBase.BeforeUpdate(e)
        Select Case e
            Case SqlCommandType.SqlCommandTypeDelete
                If lRet.BResult Then
                    ' Reading Konta fills the collection first if needed, so the stored accounts
                    ' are the ones cleared.
                    Konta.Clear()
                    lRet = Konta.Save()
                End If
                If lRet.BResult Then
                    Rejestry.Clear()
                    lRet = Rejestry.Save()
                End If
        End Select
        Return lRet
    End Function

    ''' <summary>
    ''' After the row is written, each child collection is saved only if it has items or pending
    ''' deletions, with its Parent reset to this object; a failure skips the later save and is
    ''' returned.
    ''' </summary>
    Protected Overrides Function AfterUpdate(ByVal e As SqlCommandType) As CRet
        Dim lRet As New CRet
        lRet = MyBase.AfterUpdate(e)
        Select Case e
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                If lRet.BResult Then
                    If (Konta.Count > 0 Or Konta.DeletedItems.Count > 0) Then
                        Konta.Parent = Me
                        lRet = Konta.Save()
                    End If
                End If
                If lRet.BResult Then
                    If (Rejestry.Count > 0 Or Rejestry.DeletedItems.Count > 0) Then
                        Rejestry.Parent = Me
                        lRet = Rejestry.Save()
                    End If
                End If
        End Select
        Return lRet
    End Function

    ''' <summary>
    ''' Rebuilds the list each call; the selection matches by Id, and an Id not in the list leaves
    ''' nothing selected.
    ''' </summary>
    Public Shared Sub FillCboRodzaj(ByVal lObjCbo As System.Windows.Forms.ComboBox, Optional ByVal lObjSelectedItem As CListItem = Nothing)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(ERodzaj.Konta, "Zapisy kont"))
        lObjCbo.Items.Add(New CListItem(ERodzaj.Tekst, "Tekst"))
        If Not IsNothing(lObjSelectedItem) Then
            Dim i As Integer
            For i = 0 To lObjCbo.Items.Count - 1
                If CType(lObjCbo.Items(i), CListItem).Id = lObjSelectedItem.Id Then
                    lObjCbo.SelectedItem = lObjCbo.Items(i)
                    Exit For
                End If
            Next
        End If
    End Sub

    Public Shared Sub FillCboTypKwoty(ByVal lObjCbo As System.Windows.Forms.ComboBox, Optional ByVal lObjSelectedItem As CListItem = Nothing)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(ETypKwoty.Wn, "Wn"))
        lObjCbo.Items.Add(New CListItem(ETypKwoty.Ma, "Ma"))
        lObjCbo.Items.Add(New CListItem(ETypKwoty.WnMinusMa, "Wn - Ma"))
        lObjCbo.Items.Add(New CListItem(ETypKwoty.MaMinusWn, "Ma - Wn"))
        If Not IsNothing(lObjSelectedItem) Then
            Dim i As Integer
            For i = 0 To lObjCbo.Items.Count - 1
                If CType(lObjCbo.Items(i), CListItem).Id = lObjSelectedItem.Id Then
                    lObjCbo.SelectedItem = lObjCbo.Items(i)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only the Dokumenty option is offered, so an attachment stored with another Podzial value
    ''' finds no match to select.
    ''' </summary>
    Public Shared Sub FillCboPodzial(ByVal lObjCbo As System.Windows.Forms.ComboBox, Optional ByVal lObjSelectedItem As CListItem = Nothing)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(EPodzial.Dokumenty, "Dokumenty"))
        If Not IsNothing(lObjSelectedItem) Then
            Dim i As Integer
            For i = 0 To lObjCbo.Items.Count - 1
                If CType(lObjCbo.Items(i), CListItem).Id = lObjSelectedItem.Id Then
                    lObjCbo.SelectedItem = lObjCbo.Items(i)
                    Exit For
                End If
            Next
        End If
    End Sub

    Public ReadOnly Property Konta() As CKontaZalacznikaRaportuKs
        Get
            ' Lazy load: the query runs only on the first access after the collection was created.
            If Not mvarKonta.Filled Then mvarKonta.FillCollection(False)
            Return mvarKonta
        End Get
    End Property

    Public ReadOnly Property Rejestry() As CRejestryZalacznikaRaportuKs
        Get
            ' Registers load the same way as accounts, on first access.
            If Not mvarRejestry.Filled Then mvarRejestry.FillCollection(False)
            Return mvarRejestry
        End Get
    End Property

End Class
