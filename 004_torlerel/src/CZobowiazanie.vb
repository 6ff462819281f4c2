''' <summary>
''' Holds one payable read from a DataRow, together with derived addresses and a derived amount.
''' FillZobFromDataRow copies the row's columns into an existing instance and reports any failure
''' through a CRet instead of throwing. Kwota gives the debit-minus-credit balance and never goes
''' below zero.
''' </summary>
Public Class CZobowiazanie

#Region "Public methods"
    Public SymbolEwidencji As String = ""
    Public NazwaZlec As String = ""
    Public UlicaZlec As String = ""
    Public PocztaZlec As String = ""
    Public NazwaBankuZlec As String = ""
    Public NrRachunkuZlec As String = ""
    Public NumerZlec As String = ""
    Public NrKontaValue As String = ""

    Public NazwaBenef As String = ""
    Public UlicaBenef As String = ""
    Public PocztaBenef As String = ""
    Public NrRachunkuBenef As String = ""
    Public NumerBenef As String = ""

    Public NrDokumentu As String = ""
    Public DataDokumentu As Date
    Public TerminPlatnosci As Date
    Public Tresc As String = ""

    Public KwotaWn As Decimal = 0
    Public KwotaMa As Decimal = 0

    ''' <summary>
    ''' On success it returns the default CRet. On any exception it returns CRet(False, message); in
    ''' that case the fields assigned before the failing column keep their new values and the later
    ''' fields keep their earlier ones.
    ''' </summary>
    Public Shared Function FillZobFromDataRow(ByVal lObjRow As System.Data.DataRow, ByRef lZobowiazanie As CZobowiazanie) As CRet
        FillZobFromDataRow = New CRet
        With lZobowiazanie
            Try
                .SymbolEwidencji = lObjRow.Item("SymbolEwidencji")
                .NazwaZlec = lObjRow.Item("NazwaZlec")
                .UlicaZlec = lObjRow.Item("UlicaZlec")
                .PocztaZlec = lObjRow.Item("PocztaZlec")

                .NazwaBankuZlec = lObjRow.Item("NazwaBankuZlec")
                .NrRachunkuZlec = lObjRow.Item("NrRachunkuZlec")
                ' NumerZlec is not taken from the row. It is the Nip of the LicenseOwner ledger
                ' keyed by SymbolEwidencji, so SymbolEwidencji must be assigned first, and any
                ' exception from this lookup is caught below.
                .NumerZlec = ObjApp.LicenseOwner.Ewidencje(.SymbolEwidencji).Nip
                .NrKontaValue = lObjRow.Item("NrKontaValue")

                .NazwaBenef = lObjRow.Item("NazwaBenef")
                .UlicaBenef = lObjRow.Item("UlicaBenef")
                .PocztaBenef = lObjRow.Item("PocztaBenef")

                .NrRachunkuBenef = lObjRow.Item("NrRachunkuBenef")
                .NumerBenef = lObjRow.Item("NumerBenef")
                .NrDokumentu = lObjRow.Item("NrDokumentu")
                .DataDokumentu = lObjRow.Item("DataDokumentu")
                .TerminPlatnosci = lObjRow.Item("TerminPlatnosci")
                .Tresc = lObjRow.Item("Tresc")
                .KwotaWn = lObjRow.Item("KwotaWn")
                .KwotaMa = lObjRow.Item("KwotaMa")
            Catch ex As Exception
                FillZobFromDataRow = New CRet(False, ex.Message)
            End Try
        End With
    End Function

    Public ReadOnly Property AdresZlec() As String
        Get
            AdresZlec = UlicaZlec & ", " & PocztaZlec
        End Get
    End Property

    Public ReadOnly Property AdresBenef() As String
        Get
            AdresBenef = UlicaBenef & ", " & PocztaBenef
        End Get
    End Property

    Public ReadOnly Property Kwota() As Decimal
        Get
            ' For example, KwotaWn 150 and KwotaMa 100 give 50, while KwotaWn 100 and KwotaMa 150,
            ' or two equal amounts, give 0.
            If KwotaWn > KwotaMa Then
                Kwota = KwotaWn - KwotaMa
            Else
                Kwota = 0
            End If
        End Get
    End Property

#End Region

End Class
