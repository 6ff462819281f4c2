''' <summary>
''' Filters accounting documents by period, document date, register, status and owner, and adds the
''' active ones to a CSqlCommand or to a text summary. The sub-filters are held in private fields
''' and exposed through read-write properties. UpdateSqlCommand and ToText read them through the
''' properties, while the Is getter reads the fields, which refer to the same objects. Column names
''' are unqualified, so the target query must expose RokMiesiac, DataDokumentu, IdRejestru, Ksiegi
''' and OwnerId without ambiguity.
''' </summary>
Public Class CFiltrDokumentyKsiegowe
    Inherits CBaseFiltr

    Private mvarOkresKsiegowy As CFiltrOkresRokMiesiacOdDo
    Private mvarDataDokumentu As CFiltrDataOdDo
    Private mvarRejestrDokumentow As CFiltrRejestrDokumentow
    Private mvarStatusDokumentu As CFiltrStatusDokumentu
    Private mvarOwner As CFiltrOwner

    ''' <summary>
    ''' The given period is both the start and the end of the range. Only the period filter is
    ''' switched on here and the date filter is explicitly off. Register, status and owner keep
    ''' their own default Is state.
    ''' </summary>
    Sub New(lData As Date, lObjOkres As COkres)

        Me.mvarOkresKsiegowy = New CFiltrOkresRokMiesiacOdDo("RokMiesiac", lObjOkres, lObjOkres)
        Me.mvarDataDokumentu = New CFiltrDataOdDo("DataDokumentu", lData)
        Me.mvarRejestrDokumentow = New CFiltrRejestrDokumentow("IdRejestru")
        Me.mvarStatusDokumentu = New CFiltrStatusDokumentu("Ksiegi")
        Me.mvarOwner = New CFiltrOwner("OwnerId")
        mvarOkresKsiegowy.Is = True
        mvarDataDokumentu.Is = False

    End Sub

    ''' <summary>
    ''' Delegates to each active sub-filter in a fixed order: period, date, register, status, owner.
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)


        If Me.OkresKsiegowy.Is Then
            Me.OkresKsiegowy.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.DataDokumentu.Is Then
            Me.DataDokumentu.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.RejestrDokumentow.Is Then
            Me.RejestrDokumentow.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.StatusDokumentu.Is Then
            Me.StatusDokumentu.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.Owner.Is Then
            Me.Owner.UpdateSqlCommand(lObjSqlCommand)
        End If

    End Sub

    ''' <summary>
    ''' Adds one line per active sub-filter, in the same order as the SQL conditions. Each line ends
    ''' with vbLf then vbCr, and with nothing active the result is empty.
    ''' </summary>
    Public Overrides Function ToText() As String

        Dim lStrT = ""

        If Me.OkresKsiegowy.Is Then lStrT &= Me.OkresKsiegowy.ToText() & vbLf & vbCr
        If Me.DataDokumentu.Is Then lStrT &= Me.DataDokumentu.ToText() & vbLf & vbCr
        If Me.RejestrDokumentow.Is Then lStrT &= Me.RejestrDokumentow.ToText() & vbLf & vbCr
        If Me.StatusDokumentu.Is Then lStrT &= Me.StatusDokumentu.ToText() & vbLf & vbCr
        If Me.Owner.Is Then lStrT &= Me.Owner.ToText() & vbLf & vbCr

        Return lStrT
    End Function

    ''' <summary>
    ''' Replacing a sub-filter through a setter affects all later SQL and text output. A Nothing
    ''' value fails as soon as its Is flag is read.
    ''' </summary>
    Public Property OkresKsiegowy() As CFiltrOkresRokMiesiacOdDo
        Get
            OkresKsiegowy = mvarOkresKsiegowy
        End Get
        Set(Value As CFiltrOkresRokMiesiacOdDo)
            mvarOkresKsiegowy = Value
        End Set
    End Property

    Public Property DataDokumentu() As CFiltrDataOdDo
        Get
            DataDokumentu = mvarDataDokumentu
        End Get
        Set(Value As CFiltrDataOdDo)
            mvarDataDokumentu = Value
        End Set
    End Property

    Public Property RejestrDokumentow() As CFiltrRejestrDokumentow
        Get
            RejestrDokumentow = mvarRejestrDokumentow
        End Get
        Set(Value As CFiltrRejestrDokumentow)
            mvarRejestrDokumentow = Value
        End Set
    End Property

    Public Property StatusDokumentu() As CFiltrStatusDokumentu
        Get
            StatusDokumentu = mvarStatusDokumentu
        End Get
        Set(Value As CFiltrStatusDokumentu)
            mvarStatusDokumentu = Value
        End Set
    End Property

    Public Property Owner() As CFiltrOwner
        Get
            Owner = mvarOwner
        End Get
        Set(Value As CFiltrOwner)
            mvarOwner = Value
        End Set
    End Property

    ''' <summary>
    ''' True when at least one of the five sub-filters is active. The setter stores its value in the
    ''' base class only.
    ''' </summary>
    Public Overrides Property [Is]() As Boolean
        Get
            Dim lIs As Boolean = False
            If mvarStatusDokumentu.Is Then lIs = True
            If mvarOkresKsiegowy.Is Then lIs = True
            If mvarDataDokumentu.Is Then lIs = True
            If mvarRejestrDokumentow.Is Then lIs = True
            If mvarOwner.Is Then lIs = True
            Return lIs
        End Get
        Set(Value As Boolean)
            MyBase.Is = Value
        End Set
    End Property

End Class
