''' <summary>
''' Search filters that each add their own condition to a shared CSqlCommand. A single item appends
''' a WHERE fragment built from its FieldName and adds a matching named parameter. A composite holds
''' several items and forwards to those whose Is flag is true. ToText gives a readable line for each
''' active item, and the composites join these into one description. A composite reports Is as true
''' when any child is active, regardless of its own stored flag.
''' </summary>
Public Class CFiltrTypRozliczenia
    Inherits torlerel.CBaseFiltrItem

    Private mvarTypRozliczenia As CTypRozliczenia

    ''' <summary>
    ''' The filter starts with an empty CTypRozliczenia, so UpdateSqlCommand and ToText have an
    ''' object to read before a type is chosen.
    ''' </summary>
    Public Sub New(ByVal lStrFieldName As String)
        MyBase.New(lStrFieldName)
        mvarTypRozliczenia = New CTypRozliczenia
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' FieldName goes into the SQL text as is, so it must be a column expression supplied
            ' by code, while the chosen id travels as a parameter. Example: FieldName X.IdTypu
            ' with Id 3 gives X.IdTypu = @IdRozliczenia with the value 3.
            lObjSqlCommand.WhereItems.Add(FieldName & " = @IdRozliczenia")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdRozliczenia", mvarTypRozliczenia.Id))
        End If
    End Sub

    ''' <summary>
    ''' Setting the type does not switch the filter on. Only the inherited Is flag does that.
    ''' </summary>
    Friend Property TypRozliczenia() As CTypRozliczenia
        Get
            Return mvarTypRozliczenia
        End Get
        Set(ByVal value As CTypRozliczenia)
            mvarTypRozliczenia = value
        End Set
    End Property


    Public Overrides Function ToText() As String
        Dim lStr As String
        lStr = ""
        If [Is] Then
            lStr = "Typ rozliczenia: " & mvarTypRozliczenia.Nazwa
        End If
        Return lStr

    End Function

End Class


Public Class CFiltrZespolKont
    Inherits torlerel.CBaseFiltrItem

    ''' <summary>
    ''' Zero until set. The value is matched for equality, not as a range.
    ''' </summary>
    Private mvarValue As Integer

    Public Sub New(ByVal lStrFieldName As String)
        MyBase.New(lStrFieldName)
        mvarValue = 0
    End Sub
    Public Property Value() As Integer
        Get
            Return mvarValue
        End Get
        Set(ByVal value As Integer)
            mvarValue = value
        End Set
    End Property

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' The parameter name @Value is fixed, so this item cannot share one command with
            ' another item that also adds @Value.
            lObjSqlCommand.WhereItems.Add(FieldName & " = @Value")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Value", Value))
        End If
    End Sub

    Public Overrides Function ToText() As String
        Dim lStr As String
        lStr = ""
        If [Is] Then
            ' The integer is concatenated as text, so Value 12 gives "Zespół kont: 12".
            lStr = "Zespół kont: " & mvarValue
        End If
        Return lStr

    End Function
End Class

Public Class CFiltrTypDokumentuPozaksiegowego
    Inherits torlerel.CBaseFiltrItem

    Private mvarTyp As CTypDokumentuPozaksiegowego

    Public Sub New(ByVal lStrFieldName As String)
        MyBase.New(lStrFieldName)
        ' The default empty type means Typ is not Nothing unless a caller assigns Nothing.
        mvarTyp = New CTypDokumentuPozaksiegowego
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            lObjSqlCommand.WhereItems.Add(FieldName & " = @IdTypu")
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdTypu", mvarTyp.Id))
        End If
    End Sub

    Public Property Typ() As CTypDokumentuPozaksiegowego
        Get
            Return mvarTyp
        End Get
        Set(ByVal value As CTypDokumentuPozaksiegowego)
            mvarTyp = value
        End Set
    End Property


    Public Overrides Function ToText() As String
        Dim lStr As String
        lStr = ""
        If [Is] Then
            lStr = "Typ dokumentów: " & mvarTyp.Nazwa
        End If
        Return lStr

    End Function
End Class
Public Class CFiltrYesNo
    Inherits torlerel.CBaseFiltrItem

    ''' <summary>
    ''' Defaults to No, so switching the filter on without setting Value matches rows whose field
    ''' equals the No value.
    ''' </summary>
    Public Value As CApp.YesNo
    Private mvarInfo As String
    Public Sub New(ByVal lStrFieldName As String)
        MyBase.New(lStrFieldName)
        Value = CApp.YesNo.No
        mvarInfo = ""
    End Sub

    Public Overrides Function ToText() As String
        If [Is] Then
            ' IIf returns an Object that is converted to String on return. Any Value other than
            ' Yes is shown as Nie.
            Return IIf(Value = CApp.YesNo.Yes, "Tak", "Nie")
        Else
            Return ""
        End If
    End Function

    Public Overrides Sub UpdateSqlCommand(lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' The parameter name comes from FieldName with dots replaced by underscores, because a
            ' dot cannot appear in a parameter name. PSPL.EmailSendOplaty gives
            ' PSPL.EmailSendOplaty = @PSPL_EmailSendOplaty, so different field names give
            ' different parameters.
            lObjSqlCommand.WhereItems.Add(FieldName & " = @" & FieldName.Replace(".", "_"))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@" & FieldName.Replace(".", "_"), Value))
        End If
    End Sub
End Class







''' <summary>
''' The date passed to the constructor reaches only the CFiltrPlatnikWlasciciel child.
''' </summary>
Public Class CFiltrZasoby
    Inherits CBaseFiltr

    ''' <summary>
    ''' The constructor gives each child its SQL column expression, so the query these filters feed
    ''' must expose the aliases used there: TDC, B, L and PSPL.
    ''' </summary>
    Public TypDokumentu As CFiltrTypDokumentuCzynszowego
    Public Osiedle As CFiltrDbObject
    Public Budynek As CFiltrDbObject
    Public Lokal As CFiltrDbObject
    Public Nieruchomosc As CFiltrDbObject
    Public TypLokalu As CFiltrDbObject
    Public PlatnikWlasciciel As CFiltrPlatnikWlasciciel
    Public Tekst As CFiltrTekst
    Public Cecha As CFiltrStringValue
    Public StatusLokalu As CFiltrDbObject
    Public EmailSendOplaty As CFiltrYesNo

    Public Sub New(ByVal lData As Date)
        TypDokumentu = New CFiltrTypDokumentuCzynszowego("TDC.Id")
        Osiedle = New CFiltrDbObject("B.IdOsiedla", New COsiedle, "Osiedle", "")
        Budynek = New CFiltrDbObject("L.IdBudynku", New CBudynek(), "Budynek", "")
        Lokal = New CFiltrDbObject("L.Id", New CLokal(), "Lokal", "")
        Nieruchomosc = New CFiltrDbObject("B.IdNieruchomosci", New CNieruchomosc, "Nieruchomość", "")
        ' IdTypuLokalu has no alias, so only one source in the query may have a column of that
        ' name, or SQL Server reports it as ambiguous.
        TypLokalu = New CFiltrDbObject("IdTypuLokalu", New CTypLokalu, "Rodzaj lokalu", "")
        Cecha = New CFiltrStringValue("L.Cecha")
        ' lData.Date drops the time of day before the date reaches CFiltrPlatnikWlasciciel.
        PlatnikWlasciciel = New CFiltrPlatnikWlasciciel(lData.Date)
        Tekst = New CFiltrTekst("Id")
        StatusLokalu = New CFiltrDbObject("L.IdStatusuLokalu", New CStatusLokalu, "Status lokalu", "")
        EmailSendOplaty = New CFiltrYesNo("PSPL.EmailSendOplaty")
    End Sub

    ''' <summary>
    ''' Each active child adds its own fragment and parameter to the same command. For the
    ''' CFiltrYesNo child, the Is check is repeated inside its own UpdateSqlCommand.
    ''' </summary>
    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If Osiedle.Is Then
            Osiedle.UpdateSqlCommand(lObjSqlCommand)
        End If

        If Budynek.Is Then
            Budynek.UpdateSqlCommand(lObjSqlCommand)
        End If

        If Lokal.Is Then
            Lokal.UpdateSqlCommand(lObjSqlCommand)
        End If

        If Nieruchomosc.Is Then
            Nieruchomosc.UpdateSqlCommand(lObjSqlCommand)
        End If

        If TypLokalu.Is Then
            TypLokalu.UpdateSqlCommand(lObjSqlCommand)
        End If

        If TypDokumentu.Is Then
            TypDokumentu.UpdateSqlCommand(lObjSqlCommand)
        End If

        If Cecha.Is Then
            Cecha.UpdateSqlCommand(lObjSqlCommand)
        End If

        If StatusLokalu.Is Then
            StatusLokalu.UpdateSqlCommand(lObjSqlCommand)
        End If

        If PlatnikWlasciciel.Is Then
            PlatnikWlasciciel.UpdateSqlCommand(lObjSqlCommand)
        End If
        If EmailSendOplaty.Is Then
            EmailSendOplaty.UpdateSqlCommand(lObjSqlCommand)
        End If
    End Sub

    ''' <summary>
    ''' Lines follow this order, which differs from the order used in UpdateSqlCommand. It affects
    ''' only the description.
    ''' </summary>
    Public Overrides Function ToText() As String
        Dim lStr As String = ""

        If Osiedle.Is Then
            ' Each active child adds one line ending in a line feed followed by a carriage return,
            ' the reverse of vbCrLf.
            lStr &= Osiedle.ToText & vbLf + vbCr
        End If
        If Nieruchomosc.Is Then
            lStr &= Nieruchomosc.ToText & vbLf + vbCr
        End If

        If Budynek.Is Then
            lStr &= Budynek.ToText & vbLf + vbCr
        End If

        If TypLokalu.Is Then
            lStr &= TypLokalu.ToText & vbLf + vbCr
        End If

        If Lokal.Is Then
            lStr &= Lokal.ToText & vbLf + vbCr
        End If

        If PlatnikWlasciciel.Is Then
            lStr &= PlatnikWlasciciel.ToText & vbLf + vbCr
        End If

        If StatusLokalu.Is Then
            lStr &= StatusLokalu.ToText & vbLf + vbCr
        End If

        If Cecha.Is Then
            ' Cecha adds its raw Value without a label, unlike the children that use ToText.
            lStr &= Cecha.Value & vbLf + vbCr
        End If

        If TypDokumentu.Is Then
            lStr &= TypDokumentu.ToText & vbLf + vbCr
        End If

        ' This uses its own wording instead of the child's ToText, which gives only Tak or Nie.
        ' Yes reads as only e-mail recipients and No as only printout recipients.
        If EmailSendOplaty.Is Then
            Select Case EmailSendOplaty.Value
                Case CApp.YesNo.Yes
                    lStr &= "Tylko odbiorcy e-mail" & vbLf + vbCr
                Case CApp.YesNo.No
                    lStr &= "Tylko odbiorcy wydruków" & vbLf + vbCr
            End Select
        End If
        Return lStr

    End Function

    ''' <summary>
    ''' Computed from the children, not stored: true when at least one child is active. The setter
    ''' writes the base flag, which this getter never reads, so assigning to Is does not change what
    ''' it returns.
    ''' </summary>
    Public Overrides Property [Is] As Boolean
        Get
            Dim lBln As Boolean = False
            If TypDokumentu.Is Then
                lBln = True
            End If

            If Osiedle.Is Then
                lBln = True
            End If

            If Budynek.Is Then
                lBln = True
            End If

            If Lokal.Is Then
                lBln = True
            End If

            If Nieruchomosc.Is Then
                lBln = True
            End If

            If TypLokalu.Is Then
                lBln = True
            End If

            If Cecha.Is Then
                lBln = True
            End If

            If StatusLokalu.Is Then
                lBln = True
            End If

            If PlatnikWlasciciel.Is Then
                lBln = True
            End If

            If EmailSendOplaty.Is Then
                lBln = True
            End If

            Return lBln
        End Get
        Set(ByVal value As Boolean)
            MyBase.Is = value
        End Set
    End Property
End Class


''' <summary>
''' The children are private and exposed through read-only Friend properties, so code in the
''' assembly can set each child up but cannot replace it.
''' </summary>
Public Class CFiltrUsterki
    Inherits CBaseFiltr

    ' typ usterki
    Private mvarFiltrTypUsterki As CFiltrDbObject
    ' data zgloszenia
    Private mvarFiltrDataZgl As CFiltrDataOdDo
    ' data usuniecia
    Private mvarFiltrDataUsun As CFiltrDataOdDo
    ' filtr budynek
    Private mvarFiltrBudynek As CFiltrDbObject
    ' filtr lokal
    Private mvarFiltrLokal As CFiltrDbObject
    ' filtr wykonawca
    Private mvarFiltrWykonawca As CFiltrDbObject
    ' filtr status usterki
    Private mvarFiltrStatus As CFiltrListItem

    Public Sub New(ByVal lData As Date)
        mvarFiltrTypUsterki = New CFiltrDbObject("tbUsterki.IdTypuUsterki", New CTypUsterki, "Rodzaj usterki", "IdTypuUsterki")

        ' Both date-range children start from the same date. DataZgl and DataUsun are passed
        ' without a table prefix, unlike the other columns, so no other joined table may have
        ' columns with those names.
        mvarFiltrDataZgl = New CFiltrDataOdDo("DataZgl", lData)
        mvarFiltrDataUsun = New CFiltrDataOdDo("DataUsun", lData)
        mvarFiltrBudynek = New CFiltrDbObject("tbUsterki.IdBudynku", New CBudynek, "Budynek", "IdBudynku")
        mvarFiltrLokal = New CFiltrDbObject("tbUsterki.IdLokalu", New CLokal, "Lokal", "IdLokalu")
        mvarFiltrWykonawca = New CFiltrDbObject("tbUsterki.IdWykonawcy", New CPozycjaSlownika, "Wykonawca", "IdWykonawcy")
        ' Status is filtered through a CFiltrListItem built on an empty CListItem, not through a
        ' database object.
        mvarFiltrStatus = New CFiltrListItem("tbUsterki.Status", New CListItem, "Status")
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)

        If FiltrTypUsterki.Is Then
            FiltrTypUsterki.UpdateSqlCommand(lObjSqlCommand)
        End If
        If FiltrDataZgl.Is Then
            FiltrDataZgl.UpdateSqlCommand(lObjSqlCommand)
        End If

        If FiltrDataUsun.Is Then
            FiltrDataUsun.UpdateSqlCommand(lObjSqlCommand)
        End If

        If FiltrBudynek.Is Then
            FiltrBudynek.UpdateSqlCommand(lObjSqlCommand)
        End If

        If FiltrLokal.Is Then
            FiltrLokal.UpdateSqlCommand(lObjSqlCommand)
        End If

        If FiltrStatus.Is Then
            FiltrStatus.UpdateSqlCommand(lObjSqlCommand)
        End If

        If FiltrWykonawca.Is Then
            FiltrWykonawca.UpdateSqlCommand(lObjSqlCommand)
        End If



    End Sub

    Public Overrides Function ToText() As String
        Dim lStr As String

        lStr = ""


        If FiltrTypUsterki.Is Then
            lStr &= FiltrTypUsterki.ToText & vbLf + vbCr
        End If
        If FiltrDataZgl.Is Then
            lStr &= FiltrDataZgl.ToText & vbLf + vbCr
        End If
        If FiltrDataUsun.Is Then
            lStr &= FiltrDataUsun.ToText & vbLf + vbCr
        End If
        If FiltrBudynek.Is Then
            lStr &= FiltrBudynek.ToText & vbLf + vbCr
        End If
        If FiltrLokal.Is Then
            lStr &= FiltrLokal.ToText & vbLf + vbCr
        End If
        If FiltrWykonawca.Is Then
            lStr &= FiltrWykonawca.ToText & vbLf + vbCr
        End If
        If FiltrStatus.Is Then
            lStr &= FiltrStatus.ToText & vbLf + vbCr
        End If

        Return lStr

    End Function
    ''' <summary>
    ''' As in CFiltrZasoby, this is true when any of the seven children is active. The setter
    ''' reaches only the base flag.
    ''' </summary>
    Public Overrides Property [Is]() As Boolean
        Get
            Dim lBlnIs As Boolean = False

            If FiltrTypUsterki.Is Then
                lBlnIs = True
            End If
            If FiltrDataZgl.Is Then
                lBlnIs = True
            End If

            If FiltrDataUsun.Is Then
                lBlnIs = True
            End If

            If FiltrBudynek.Is Then
                lBlnIs = True
            End If

            If FiltrLokal.Is Then
                lBlnIs = True
            End If

            If FiltrWykonawca.Is Then
                lBlnIs = True
            End If

            If FiltrStatus.Is Then
                lBlnIs = True
            End If

            Return lBlnIs

        End Get
        Set(ByVal value As Boolean)
            MyBase.Is = value
        End Set
    End Property

    ''' <summary>
    ''' The child object is fixed at construction, but its own state can be changed through the
    ''' returned reference.
    ''' </summary>
    Friend ReadOnly Property FiltrTypUsterki() As CFiltrDbObject
        Get
            Return mvarFiltrTypUsterki
        End Get
    End Property
    Friend ReadOnly Property FiltrDataZgl() As CFiltrDataOdDo
        Get
            Return mvarFiltrDataZgl
        End Get
    End Property

    Friend ReadOnly Property FiltrDataUsun() As CFiltrDataOdDo
        Get
            Return mvarFiltrDataUsun
        End Get
    End Property

    Friend ReadOnly Property FiltrBudynek() As CFiltrDbObject
        Get
            Return mvarFiltrBudynek
        End Get
    End Property

    Friend ReadOnly Property FiltrLokal() As CFiltrDbObject
        Get
            Return mvarFiltrLokal
        End Get
    End Property

    Friend ReadOnly Property FiltrStatus() As CFiltrListItem
        Get
            Return mvarFiltrStatus
        End Get
    End Property

    Friend ReadOnly Property FiltrWykonawca() As CFiltrDbObject
        Get
            Return mvarFiltrWykonawca
        End Get
    End Property
End Class
