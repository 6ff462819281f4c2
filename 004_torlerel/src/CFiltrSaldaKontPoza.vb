''' <summary>
''' Filter for off-ledger account balances over a range that starts at the beginning of the chosen
''' period's year and ends at that period. When on, UpdateSqlCommand adds the start and end period
''' parameters, then optionally narrows to one account, one account type and the Sprawozdanie flag.
''' ToText names the period, the account and the type. The account and type start as new objects and
''' apply only when their Id is above 0.
''' </summary>
Public Class CFiltrSaldaKontPoza
    Inherits CBaseFiltr

    Private mvarOkres As COkres
    Private mvarTypKontaPoza As CTypKontaPoza = New CTypKontaPoza
    Private mvarKontoSl As CKontoPozaksiegowe = New CKontoPozaksiegowe
    Private mvarSprawozdanie As CApp.YesNo = CApp.YesNo.No

    Public Sub New(ByVal lObjItem As COkres)
        MyBase.New()
        mvarOkres = lObjItem
        [Is] = True
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As CSqlCommand)
        If [Is] Then
            ' The start value is the year formatted to four digits followed by "00" and converted
            ' to an integer, so year 123 gives "0123" + "00" = 12300.
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacOd", CInt(Format(mvarOkres.Rok, "0000") + "00")))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacDo", mvarOkres.RokMiesiac))
            If mvarKontoSl.Id > 0 Then
                lObjSqlCommand.WhereItems.Add("V_KONTA_POZA_ALL.Id = @IdKonta")
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdKonta", mvarKontoSl.Id))
            End If
            If mvarTypKontaPoza.Id > 0 Then
                lObjSqlCommand.WhereItems.Add("IdTypu = @IdTypuKonta")
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdTypuKonta", mvarTypKontaPoza.Id))
            End If
            ' Only Yes adds a condition; No, the default, adds no Sprawozdanie condition. The enum
            ' value itself is passed as the parameter.
            If mvarSprawozdanie = CApp.YesNo.Yes Then
                lObjSqlCommand.WhereItems.Add("Sprawozdanie = @Sprawozdanie")
                lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@Sprawozdanie", mvarSprawozdanie))
            End If

        End If
    End Sub


    ''' <summary>
    ''' Sprawozdanie does not appear in the caption.
    ''' </summary>
    Public Overrides Function ToText() As String
        Dim lstr As String = ""
        If [Is] Then
            lstr += "Okres ksiegowy: " + mvarOkres.Nazwa
            If mvarKontoSl.Id > 0 Then lstr += ControlChars.NewLine + mvarKontoSl.ToText()
            If mvarTypKontaPoza.Id > 0 Then lstr += ControlChars.NewLine + mvarTypKontaPoza.Nazwa
        End If
        Return lstr
    End Function

    Public Property Okres As COkres
        Get
            Return mvarOkres
        End Get
        Set(ByVal Value As COkres)
            mvarOkres = Value
        End Set
    End Property

    Public Property KontoSl As CKontoPozaksiegowe
        Get
            Return mvarKontoSl
        End Get
        Set(ByVal Value As CKontoPozaksiegowe)
            mvarKontoSl = Value
        End Set
    End Property

    Public Property TypKontaPoza As CTypKontaPoza
        Get
            Return mvarTypKontaPoza
        End Get
        Set(ByVal Value As CTypKontaPoza)
            mvarTypKontaPoza = Value
        End Set
    End Property

    Public Property Sprawozdanie As CApp.YesNo
        Get
            Return mvarSprawozdanie
        End Get
        Set(ByVal Value As CApp.YesNo)
            mvarSprawozdanie = Value
        End Set
    End Property

End Class
