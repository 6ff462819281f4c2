' Holds the criteria for these reports: a period, whether accounts are synthetic or analytical,
' and an optional single dictionary account. UpdateSqlCommand turns them into parameters and WHERE
' items for the report queries, and ToText turns them into the printed criteria. The RodzajKont
' setter and the constructor keep the dictionary-account flag off unless analytical accounts are
' chosen.
Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports torlerel.DataAccess

Public Class CFiltrBo
    Inherits torlerel.CBaseFiltr

    Private mvarOkres As COkres

    Private mvarRodzajKont As CKonto.eRodzajKonta = CKonto.eRodzajKonta.Syntetyczne

    ''' <summary>
    ''' Column names for the account filter; it starts disabled in the constructor.
    ''' </summary>
    Private mvarFiltrKontoSl As New CFiltrKonto(New CKonto, "Id", "IdPozycjiSlownika", "NrKontaValue")

    Public Sub New(ByVal lObjItem As COkres)
        mvarOkres = lObjItem
        ' The whole filter starts enabled; if Is is set to False, UpdateSqlCommand adds nothing
        ' and ToText returns an empty string.
        Me.Is = True
        mvarFiltrKontoSl.Is = False
    End Sub

    Public Overrides Sub UpdateSqlCommand(ByVal lObjSqlCommand As DataAccess.CSqlCommand)
        If Me.Is Then
            ' The lower bound is the year followed by month 00, e.g. Rok 7 formats as "0007" &
            ' "00" = "000700", which CInt makes 700.
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacOd", CInt(VB.Format(mvarOkres.Rok, "0000") & "00")))
            lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@RokMiesiacDo", mvarOkres.RokMiesiac))
            Select Case Me.RodzajKont
                Case CKonto.eRodzajKonta.Syntetyczne
                    ' Keeps top-level accounts, dictionary-linked accounts and any account that
                    ' has children, so only plain leaf accounts are dropped.
                    lObjSqlCommand.WhereItems.Add("(tbKonta.IdParent IS NULL) OR (NOT (tbKonta.IdSlownika IS NULL)) OR EXISTS (SELECT Id FROM tbKonta tKonta WHERE IdParent = tbKonta.Id) ")
                Case CKonto.eRodzajKonta.Analityczne
                    If Me.FiltrKontoSl.Is Then
                        ' Restricts the result to positioned rows of the one chosen account;
                        ' @IdKonta is added right after.
                        lObjSqlCommand.WhereItems.Add("(V_KONTA_ALL.IdPozycjiSlownika > 0) AND (V_KONTA_ALL.Id = @IdKonta) ")
                        lObjSqlCommand.Parameters.Add(New CSqlCommand.CSqlParameter("@IdKonta", mvarFiltrKontoSl.Konto.Id))

                    Else
                        ' Keeps only leaf accounts, those that no other account names as IdParent.
                        lObjSqlCommand.WhereItems.Add("NOT EXISTS (SELECT Id FROM tbKonta tKonta WHERE IdParent = tbKonta.Id)")
                    End If

            End Select

        End If
    End Sub

    Public Overrides Function ToText() As String
        Dim lStrRet As String = ""
        If Me.Is Then

            lStrRet = lStrRet & "Okres ksiegowy: " & mvarOkres.Nazwa
            Select Case Me.RodzajKont
                Case CKonto.eRodzajKonta.Syntetyczne
                    lStrRet = lStrRet & vbCrLf & "Konta syntetyczne"
                Case CKonto.eRodzajKonta.Analityczne
                    If Me.FiltrKontoSl.Is Then
                        lStrRet = lStrRet & vbCrLf & Me.FiltrKontoSl.ToText()
                    Else
                        lStrRet = lStrRet & vbCrLf & "Konta analityczne"
                    End If
            End Select
        End If
        Return (lStrRet)
    End Function
    Public Property Okres() As COkres
        Get
            Okres = mvarOkres
        End Get
        Set(ByVal Value As COkres)
            mvarOkres = Value
        End Set
    End Property

    Public Property RodzajKont() As CKonto.eRodzajKonta
        Get
            RodzajKont = mvarRodzajKont
        End Get
        Set(ByVal Value As CKonto.eRodzajKonta)
            mvarRodzajKont = Value
            ' Choosing synthetic accounts always switches the dictionary-account filter off.
            If mvarRodzajKont = CKonto.eRodzajKonta.Syntetyczne Then
                mvarFiltrKontoSl.Is = False
            End If
        End Set
    End Property

    Friend Property FiltrKontoSl() As torlerel.CFiltrKonto
        Get
            FiltrKontoSl = mvarFiltrKontoSl
        End Get
        Set(ByVal Value As torlerel.CFiltrKonto)
            mvarFiltrKontoSl = Value
        End Set
    End Property
End Class
