''' <summary>
''' Filters off-ledger documents by accounting period, document date, document type, status and
''' owner, feeding the active ones into a CSqlCommand and into a readable summary. The sub-filters
''' live in private fields behind Friend properties, so only code in the same assembly can swap
''' them. The SQL and text methods go through the properties, while the Is getter reads the fields
''' directly. Column names are unqualified and must resolve unambiguously in the query that receives
''' the command.
''' </summary>
Public Class CFiltrDokumentyPozaksiegowe
    Inherits CBaseFiltr

    Private mvarOkresKsiegowy As CFiltrOkresRokMiesiacOdDo
    Private mvarDataDokumentu As CFiltrDataOdDo
    Private mvarTyp As CFiltrTypDokumentuPozaksiegowego
    Private mvarStatusDokumentu As CFiltrStatusDokumentu
    Private mvarOwner As CFiltrOwner

    ''' <summary>
    ''' A fresh filter covers exactly the passed period. The date filter is created but off, and
    ''' type, status and owner start in whatever Is state their own constructors set.
    ''' </summary>
    Sub New(lData As Date, lObjOkres As COkres)

        Me.mvarOkresKsiegowy = New CFiltrOkresRokMiesiacOdDo("RokMiesiac", lObjOkres, lObjOkres)
        Me.mvarDataDokumentu = New CFiltrDataOdDo("DataDokumentu", lData)
        Me.mvarTyp = New CFiltrTypDokumentuPozaksiegowego("IdTypuDokumentu")
        Me.mvarStatusDokumentu = New CFiltrStatusDokumentu("Ksiegi")
        Me.mvarOwner = New CFiltrOwner("OwnerId")
        mvarOkresKsiegowy.Is = True
        mvarDataDokumentu.Is = False

    End Sub

    ''' <summary>
    ''' Adds conditions for the active sub-filters in the fixed order period, date, type, status,
    ''' owner. Nothing is added when all of them are off.
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)


        If Me.OkresKsiegowy.Is Then
            Me.OkresKsiegowy.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.DataDokumentu.Is Then
            Me.DataDokumentu.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.Typ.Is Then
            Me.Typ.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.StatusDokumentu.Is Then
            Me.StatusDokumentu.UpdateSqlCommand(lObjSqlCommand)
        End If
        If Me.Owner.Is Then
            Me.Owner.UpdateSqlCommand(lObjSqlCommand)
        End If

    End Sub

    ''' <summary>
    ''' Each active sub-filter contributes its own text followed by vbLf and vbCr, in the same order
    ''' as the SQL conditions.
    ''' </summary>
    Public Overrides Function ToText() As String

        Dim lStrT = ""

        If Me.OkresKsiegowy.Is Then lStrT &= Me.OkresKsiegowy.ToText() & vbLf & vbCr
        If Me.DataDokumentu.Is Then lStrT &= Me.DataDokumentu.ToText() & vbLf & vbCr
        If Me.Typ.Is Then lStrT &= Me.Typ.ToText() & vbLf & vbCr
        If Me.StatusDokumentu.Is Then lStrT &= Me.StatusDokumentu.ToText() & vbLf & vbCr
        If Me.Owner.Is Then lStrT &= Me.Owner.ToText() & vbLf & vbCr

        Return lStrT
    End Function

    Friend Property OkresKsiegowy() As CFiltrOkresRokMiesiacOdDo
        Get
            OkresKsiegowy = mvarOkresKsiegowy
        End Get
        Set(Value As CFiltrOkresRokMiesiacOdDo)
            mvarOkresKsiegowy = Value
        End Set
    End Property
    Friend Property DataDokumentu() As CFiltrDataOdDo
        Get
            DataDokumentu = mvarDataDokumentu
        End Get
        Set(Value As CFiltrDataOdDo)
            mvarDataDokumentu = Value
        End Set
    End Property
    Friend Property Typ() As CFiltrTypDokumentuPozaksiegowego
        Get
            Typ = mvarTyp
        End Get
        Set(Value As CFiltrTypDokumentuPozaksiegowego)
            mvarTyp = Value
        End Set
    End Property
    Friend Property StatusDokumentu() As CFiltrStatusDokumentu
        Get
            StatusDokumentu = mvarStatusDokumentu
        End Get
        Set(Value As CFiltrStatusDokumentu)
            mvarStatusDokumentu = Value
        End Set
    End Property
    Friend Property Owner() As CFiltrOwner
        Get
            Owner = mvarOwner
        End Get
        Set(Value As CFiltrOwner)
            mvarOwner = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads true if any of the five sub-filters is active. A value written through the setter goes
    ''' to the base class and is not consulted here.
    ''' </summary>
    Public Overrides Property [Is]() As Boolean
        Get
            Dim lIs As Boolean = False
            If mvarStatusDokumentu.Is Then lIs = True
            If mvarOkresKsiegowy.Is Then lIs = True
            If mvarDataDokumentu.Is Then lIs = True
            If mvarTyp.Is Then lIs = True
            If mvarOwner.Is Then lIs = True
            Return lIs
        End Get
        Set(Value As Boolean)
            MyBase.Is = Value
        End Set
    End Property

End Class
