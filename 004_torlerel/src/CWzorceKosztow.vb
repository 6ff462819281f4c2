' Splits one cost amount across several accounts by a chosen distribution key and books the split
' into an accounting document. A CWzorzecKosztow template is saved in tbWzorceKosztow. It owns a
' lazily loaded CPozycjeWzorcaKosztow collection of CPozycjaWzorcaKosztow positions, stored in
' tbPozycjeWzorcowKosztow and linked to the template by IdWzorcaKosztow. The calls must run in
' order: RefreshPozycje sets each position's key value from the resource linked to its account's
' parent account, RozliczKwote turns those values into shares and rounded amounts, and
' AppendToDokKs writes one credit to KontoAnal and one debit per position. Key values, shares and
' amounts are not among the columns these classes save, so they exist only in memory between these
' calls.
Imports System.Xml
''' <summary>
''' One target account of a template. Only its template link and account number are saved; WrKlucza,
''' UdzialKonta and Kwota are filled by the template's refresh and split calls.
''' </summary>
Public Class CPozycjaWzorcaKosztow
    Inherits CBaseDbObjectItem

    Private mvarKonto As CKonto
    ''' <summary>
    ''' WrKlucza is the position's key value. UdzialKonta is WrKlucza divided by the sum over all
    ''' positions. Kwota is that share of the amount, rounded to two decimals. All three start at
    ''' zero.
    ''' </summary>
    Private mvarWrKlucza As Decimal
    Private mvarUdzialKonta As Decimal
    Private mvarKwota As Decimal

    'standard constructors for spawned object
    Friend Sub New()
        MyBase.New()
        ' Starting with an empty CKonto lets SetSqlParams read NrKonta on a new position before
        ' any account is assigned.
        Me.mvarKonto = New CKonto()
        Me.mvarWrKlucza = 0
        Me.mvarUdzialKonta = 0
        Me.mvarKwota = 0
    End Sub
    Friend Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        ' Ids of zero or below skip Fill and leave an empty position.
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        ' Parent is set before Fill so FillObjectFromDb finds it and does not load a separate
        ' template for this position.
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    'class name for table selecting and updating
    Protected Overrides Function TableName() As String
        TableName = "tbPozycjeWzorcowKosztow"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Pozycja rozksięgowania kosztów"
    End Function

    'copy object instance to SQL insert statement
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        ' These column names pair by name with the parameters SetSqlParams adds, so a new column
        ' needs both.
        lTbFields.Add("IdWzorcaKosztow")
        lTbFields.Add("NrKonta")
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                ' Parent.Id is read here, so a position must have its template, with an id, as
                ' Parent before an insert or update.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdWzorcaKosztow", Me.Parent.Id))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKonta", Me.mvarKonto.NrKonta))
        End Select
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        ' A position loaded on its own by id has no parent. A template is then loaded from the
        ' row's IdWzorcaKosztow with the same Db, so Parent.Id is available on save and
        ' RefreshWrKlucza can read the template's key settings.
        If Microsoft.VisualBasic.IsNothing(Me.Parent) Then
            Me.Parent = New CWzorzecKosztow(Me.Db)
            Me.Parent.Fill(lObjRow.Item("IdWzorcaKosztow"))
        End If

        ' The account is looked up by its number, which is the link the table stores.
        Me.mvarKonto = New CKonto(Me.Db)
        Me.mvarKonto.FillNrKonta(lObjRow.Item("NrKonta"))
    End Sub

    ''' <summary>
    ''' Sets WrKlucza for key lKlucz from the Osiedle, Nieruchomosc, Budynek or TypLokalu resource
    ''' linked to the parent of this position's account. Keys that need a period use the current
    ''' user's Okres. Problems come back as a CRet carrying a message rather than as exceptions; in
    ''' that case WrKlucza holds zero or a partial sum.
    ''' </summary>
    Friend Function RefreshWrKlucza(ByVal lKlucz As CWzorzecKosztow.eKlucz) As CRet
        Dim lRet As New CRet
        Dim lObjZasob As CBaseDbObject
        Dim lObjOsiedle As New COsiedle
        Dim lObjBudynek As New CBudynek
        Dim lObjNieruchomosc As New CNieruchomosc
        Dim lObjTypLokalu As New CTypLokalu
        Dim lObjKonto As CKonto
        Dim lObjSkladnikRef As CSkladnik
        Dim lObjKluczPodzialowyKosztow As CKluczPodzialowyKosztow
        Dim lObjSkladnikKluczaPodzialowego As CSkladnikKluczaPodzialowegoKosztow

        ' Resetting to zero matters because the WrKluczaPodzialowegoKosztow branches add onto
        ' WrKlucza. The early returns below also leave it at zero.
        Me.WrKlucza = Nothing

        ' The resource comes from the parent account of Konto, not from Konto itself, so Konto
        ' must have a CKonto parent here.
        lObjZasob = CType(Me.Konto.Parent, CKonto).RefObjectZasoby

        ' A WrNettoNaliczeniaSkladnika key needs the template's Skladnik, and a
        ' WrKluczaPodzialowegoKosztow key needs its KluczPodzialowyKosztow. Both are checked
        ' before any lookup. For other keys, the references are only copied, even if they are
        ' Nothing.
        If lKlucz = CWzorzecKosztow.eKlucz.WrNettoNaliczeniaSkladnika And Microsoft.VisualBasic.IsNothing(CType(Me.Parent, CWzorzecKosztow).Skladnik) Then
            lRet = New CRet(False, "Nie wybrano składnika opłat dla klucza podziałowego! ")
            Return lRet
        Else
            lObjSkladnikRef = CType(Me.Parent, CWzorzecKosztow).Skladnik
        End If

        If lKlucz = CWzorzecKosztow.eKlucz.WrKluczaPodzialowegoKosztow And Microsoft.VisualBasic.IsNothing(CType(Me.Parent, CWzorzecKosztow).KluczPodzialowyKosztow) Then
            lRet = New CRet(False, "Nie wybrano klucza podziałowego kosztów! ")
            Return lRet
        Else
            lObjKluczPodzialowyKosztow = CType(Me.Parent, CWzorzecKosztow).KluczPodzialowyKosztow
        End If

        ' A parent account with no linked resource object goes to the final Else and fails.
        If Not Microsoft.VisualBasic.IsNothing(lObjZasob) Then
            ' Each resource is looked up again by Id in the application-wide collection, so values
            ' come from that shared instance. An Id missing from the collection gives the failure
            ' about a non-existing resource.
            Select Case CType(Me.Konto.Parent, CKonto).RefTypeZasoby
                Case CKonto.eRefTypeZasoby.Osiedle
                    lObjOsiedle = CType(ObjApp.OsiedlaAll.ItemById(lObjZasob.Id), COsiedle)
                    If Not Microsoft.VisualBasic.IsNothing(lObjOsiedle) Then
                        Select Case lKlucz
                            Case CWzorzecKosztow.eKlucz.WrKluczaPodzialowegoKosztow
                                ' Sums the period value of every component of the cost key. For
                                ' example, components worth 120.50 and 30.00 give WrKlucza =
                                ' 150.50, and an empty component list leaves 0.
                                For Each lObjSkladnikKluczaPodzialowego In lObjKluczPodzialowyKosztow.Skladniki
                                    Me.WrKlucza = Me.WrKlucza + lObjOsiedle.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikKluczaPodzialowego.Skladnik)
                                Next lObjSkladnikKluczaPodzialowego
                            Case CWzorzecKosztow.eKlucz.WrNettoNaliczeniaSkladnika
                                Me.WrKlucza = lObjOsiedle.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikRef)
                            Case CWzorzecKosztow.eKlucz.IloscGodzKonserwatorowUsterki
                                Me.WrKlucza = lObjOsiedle.GetIloscGodzinKonserwatorowUsterki(ObjApp.CurrentUser.Config.Okres)
                            Case Else
                                ' The remaining keys, such as Powierzchnia or IloscOsob, are read
                                ' by key alone, without a period.
                                Me.WrKlucza = lObjOsiedle.GetWartosc(lKlucz)
                        End Select
                    Else
                        lRet = New CRet(False, "Konto " & CType(Me.Konto.Parent, CKonto).NrKonta & " jest powiązane z nie istniejącym zasobem! ")
                    End If
                ' Uses the same four key branches as Osiedle, run against the Nieruchomosc found
                ' by Id.
                Case CKonto.eRefTypeZasoby.Nieruchomosc
                    lObjNieruchomosc = CType(ObjApp.NieruchomosciAll.ItemById(lObjZasob.Id), CNieruchomosc)
                    If Not Microsoft.VisualBasic.IsNothing(lObjNieruchomosc) Then
                        Select Case lKlucz
                            Case CWzorzecKosztow.eKlucz.WrKluczaPodzialowegoKosztow
                                For Each lObjSkladnikKluczaPodzialowego In lObjKluczPodzialowyKosztow.Skladniki
                                    Me.WrKlucza = Me.WrKlucza + lObjNieruchomosc.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikKluczaPodzialowego.Skladnik)
                                Next lObjSkladnikKluczaPodzialowego
                            Case CWzorzecKosztow.eKlucz.WrNettoNaliczeniaSkladnika
                                Me.WrKlucza = lObjNieruchomosc.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikRef)
                            Case CWzorzecKosztow.eKlucz.IloscGodzKonserwatorowUsterki
                                Me.WrKlucza = lObjNieruchomosc.GetIloscGodzinKonserwatorowUsterki(ObjApp.CurrentUser.Config.Okres)
                            Case Else
                                Me.WrKlucza = lObjNieruchomosc.GetWartosc(lKlucz)
                        End Select
                    Else
                        lRet = New CRet(False, "Konto " & CType(Me.Konto.Parent, CKonto).NrKonta & " jest powiązane z nie istniejącym zasobem! ")
                    End If
                ' Uses the same four key branches again, run against the Budynek found by Id.
                Case CKonto.eRefTypeZasoby.Budynek
                    lObjBudynek = CType(ObjApp.BudynkiAll.ItemById(lObjZasob.Id), CBudynek)
                    If Not Microsoft.VisualBasic.IsNothing(lObjBudynek) Then
                        Select Case lKlucz
                            Case CWzorzecKosztow.eKlucz.WrKluczaPodzialowegoKosztow
                                For Each lObjSkladnikKluczaPodzialowego In lObjKluczPodzialowyKosztow.Skladniki
                                    Me.WrKlucza = Me.WrKlucza + lObjBudynek.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikKluczaPodzialowego.Skladnik)
                                Next lObjSkladnikKluczaPodzialowego
                            Case CWzorzecKosztow.eKlucz.WrNettoNaliczeniaSkladnika
                                Me.WrKlucza = lObjBudynek.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikRef)
                            Case CWzorzecKosztow.eKlucz.IloscGodzKonserwatorowUsterki
                                Me.WrKlucza = lObjBudynek.GetIloscGodzinKonserwatorowUsterki(ObjApp.CurrentUser.Config.Okres)
                            Case Else
                                Me.WrKlucza = lObjBudynek.GetWartosc(lKlucz)
                        End Select
                    Else
                        lRet = New CRet(False, "Konto " & CType(Me.Konto.Parent, CKonto).NrKonta & " jest powiązane z nie istniejącym zasobem! ")
                    End If
                ' For a TypLokalu, each key branch below reads the grandparent account (the parent
                ' of Konto's parent). It passes that account's Osiedle, Nieruchomosc or Budynek
                ' resource, or Nothing when its type is None, to scope the TypLokalu value.
                Case CKonto.eRefTypeZasoby.TypLokalu
                    lObjTypLokalu = CType(ObjApp.TypyLokali.ItemById(lObjZasob.Id), CTypLokalu)
                    If Not Microsoft.VisualBasic.IsNothing(lObjTypLokalu) Then
                        Select Case lKlucz
                            Case CWzorzecKosztow.eKlucz.WrKluczaPodzialowegoKosztow
                                Try
                                    ' If the grandparent is missing or is not a CKonto, the
                                    ' exception raised here is caught below, as is any exception
                                    ' raised while reading values. The failure is reported against
                                    ' the parent account's number.
                                    lObjKonto = CType((CType(Me.Konto.Parent, CKonto)).Parent, CKonto)
                                    Select Case lObjKonto.RefTypeZasoby
                                        Case CKonto.eRefTypeZasoby.Osiedle
                                            For Each lObjSkladnikKluczaPodzialowego In lObjKluczPodzialowyKosztow.Skladniki
                                                Me.WrKlucza = Me.WrKlucza + lObjTypLokalu.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikKluczaPodzialowego.Skladnik, CType(lObjKonto.RefObjectZasoby, COsiedle))
                                            Next lObjSkladnikKluczaPodzialowego
                                        Case CKonto.eRefTypeZasoby.Nieruchomosc
                                            For Each lObjSkladnikKluczaPodzialowego In lObjKluczPodzialowyKosztow.Skladniki
                                                Me.WrKlucza = Me.WrKlucza + lObjTypLokalu.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikKluczaPodzialowego.Skladnik, CType(lObjKonto.RefObjectZasoby, CNieruchomosc))
                                            Next lObjSkladnikKluczaPodzialowego
                                        Case CKonto.eRefTypeZasoby.Budynek
                                            For Each lObjSkladnikKluczaPodzialowego In lObjKluczPodzialowyKosztow.Skladniki
                                                Me.WrKlucza = Me.WrKlucza + lObjTypLokalu.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikKluczaPodzialowego.Skladnik, CType(lObjKonto.RefObjectZasoby, CBudynek))
                                            Next lObjSkladnikKluczaPodzialowego
                                        Case CKonto.eRefTypeZasoby.None
                                            For Each lObjSkladnikKluczaPodzialowego In lObjKluczPodzialowyKosztow.Skladniki
                                                Me.WrKlucza = Me.WrKlucza + lObjTypLokalu.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikKluczaPodzialowego.Skladnik, Nothing)
                                            Next lObjSkladnikKluczaPodzialowego
                                        Case Else
                                            ' Any other resource type on the grandparent fails
                                            ' with the grandparent's own account number.
                                            lRet = New CRet(False, "Konto " & lObjKonto.NrKonta & " nie jest powiązane z zasobem typu (Osiedle, Nieruchomosc, Budynek)! ")
                                    End Select
                                Catch ex As Exception
                                    ' An exception in the middle of the summing loop leaves the
                                    ' amount added so far in WrKlucza.
                                    lRet = New CRet(False, "Konto nadrzędne konta " & CType(Me.Konto.Parent, CKonto).NrKonta & " nie jest powiązane z zasobem typu (Osiedle, Nieruchomosc, Budynek)! ")
                                End Try
                            Case CWzorzecKosztow.eKlucz.WrNettoNaliczeniaSkladnika
                                Try
                                    lObjKonto = CType(CType(Me.Konto.Parent, CKonto).Parent, CKonto)
                                    Select Case lObjKonto.RefTypeZasoby
                                        Case CKonto.eRefTypeZasoby.Osiedle
                                            ' Reads the single component's net value for the
                                            ' period within the grandparent's scope, as the
                                            ' non-TypLokalu branches do without a scope.
                                            Me.WrKlucza = lObjTypLokalu.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikRef, CType(lObjKonto.RefObjectZasoby, COsiedle))
                                        Case CKonto.eRefTypeZasoby.Nieruchomosc
                                            Me.WrKlucza = lObjTypLokalu.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikRef, CType(lObjKonto.RefObjectZasoby, CNieruchomosc))
                                        Case CKonto.eRefTypeZasoby.Budynek
                                            Me.WrKlucza = lObjTypLokalu.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikRef, CType(lObjKonto.RefObjectZasoby, CBudynek))
                                        Case CKonto.eRefTypeZasoby.None
                                            Me.WrKlucza = lObjTypLokalu.GetWartosc(ObjApp.CurrentUser.Config.Okres, lObjSkladnikRef, Nothing)
                                        Case Else
                                            lRet = New CRet(False, "Konto " & lObjKonto.NrKonta & " nie jest powiązane z zasobem typu (Osiedle, Nieruchomosc, Budynek)! ")
                                    End Select
                                Catch ex As Exception
                                    lRet = New CRet(False, "Konto nadrzędne konta " & CType(Me.Konto.Parent, CKonto).NrKonta & " nie jest powiązane z zasobem typu (Osiedle, Nieruchomosc, Budynek)! ")
                                End Try
                            Case CWzorzecKosztow.eKlucz.IloscGodzKonserwatorowUsterki
                                Try
                                    lObjKonto = CType(CType(Me.Konto.Parent, CKonto).Parent, CKonto)
                                    Select Case lObjKonto.RefTypeZasoby
                                        Case CKonto.eRefTypeZasoby.Osiedle
                                            ' Reads maintenance hours for the period, limited to
                                            ' the grandparent's resource.
                                            Me.WrKlucza = lObjTypLokalu.GetIloscGodzinKonserwatorowUsterki(ObjApp.CurrentUser.Config.Okres, CType(lObjKonto.RefObjectZasoby, COsiedle))
                                        Case CKonto.eRefTypeZasoby.Nieruchomosc
                                            Me.WrKlucza = lObjTypLokalu.GetIloscGodzinKonserwatorowUsterki(ObjApp.CurrentUser.Config.Okres, CType(lObjKonto.RefObjectZasoby, CNieruchomosc))
                                        Case CKonto.eRefTypeZasoby.Budynek
                                            Me.WrKlucza = lObjTypLokalu.GetIloscGodzinKonserwatorowUsterki(ObjApp.CurrentUser.Config.Okres, CType(lObjKonto.RefObjectZasoby, CBudynek))
                                        Case CKonto.eRefTypeZasoby.None
                                            Me.WrKlucza = lObjTypLokalu.GetIloscGodzinKonserwatorowUsterki(ObjApp.CurrentUser.Config.Okres, Nothing)
                                        Case Else
                                            lRet = New CRet(False, "Konto " & lObjKonto.NrKonta & " nie jest powiązane z zasobem typu (Osiedle, Nieruchomosc, Budynek)! ")
                                    End Select
                                Catch ex As Exception
                                    lRet = New CRet(False, "Konto nadrzędne konta " & CType(Me.Konto.Parent, CKonto).NrKonta & " nie jest powiązane z zasobem typu (Osiedle, Nieruchomosc, Budynek)! ")
                                End Try
                            Case Else
                                Try
                                    lObjKonto = CType(CType(Me.Konto.Parent, CKonto).Parent, CKonto)
                                    Select Case lObjKonto.RefTypeZasoby
                                        Case CKonto.eRefTypeZasoby.Osiedle
                                            ' Other keys pass lKlucz with the scope resource and
                                            ' no period, matching the Case Else branches for the
                                            ' other resource types.
                                            Me.WrKlucza = lObjTypLokalu.GetWartosc(CType(lObjKonto.RefObjectZasoby, COsiedle), lKlucz)
                                        Case CKonto.eRefTypeZasoby.Nieruchomosc
                                            Me.WrKlucza = lObjTypLokalu.GetWartosc(CType(lObjKonto.RefObjectZasoby, CNieruchomosc), lKlucz)
                                        Case CKonto.eRefTypeZasoby.Budynek
                                            Me.WrKlucza = lObjTypLokalu.GetWartosc(CType(lObjKonto.RefObjectZasoby, CBudynek), lKlucz)
                                        Case CKonto.eRefTypeZasoby.None
                                            Me.WrKlucza = lObjTypLokalu.GetWartosc(lKlucz)
                                        Case Else
                                            lRet = New CRet(False, "Konto " & lObjKonto.NrKonta & " nie jest powiązane z zasobem typu (Osiedle, Nieruchomosc, Budynek)! ")
                                    End Select
                                Catch ex As Exception
                                    lRet = New CRet(False, "Konto nadrzędne konta " & CType(Me.Konto.Parent, CKonto).NrKonta & " nie jest powiązane z zasobem typu (Osiedle, Nieruchomosc, Budynek)! ")
                                End Try
                        End Select
                    Else
                        lRet = New CRet(False, "Konto " & CType(Me.Konto.Parent, CKonto).NrKonta & " jest powiązane z nie istniejącym zasobem! ")
                    End If
                Case CKonto.eRefTypeZasoby.None
                    ' This message names Konto itself, while the lookup failures above name its
                    ' parent.
                    lRet = New CRet(False, "Konto " & Me.Konto.NrKonta & " nie jest powiązane z zasobami! ")
            End Select
        Else
            ' Reached when the parent account's RefObjectZasoby is Nothing.
            lRet = New CRet(False, "Konto " & Me.Konto.NrKonta & " nie jest powiązane z zasobami! ")
        End If

        ' The default CRet comes back when no branch recorded a failure. RefreshPozycje treats a
        ' false BResult as the signal to stop.
        Return lRet
    End Function

    'class property method
    Friend Property Konto() As CKonto
        Get
            Konto = Me.mvarKonto
        End Get
        Set(ByVal lObjNewValue As CKonto)
            Me.mvarKonto = lObjNewValue
        End Set
    End Property

    Friend Property WrKlucza() As Decimal
        Get
            WrKlucza = Me.mvarWrKlucza
        End Get
        Set(ByVal lDecNewValue As Decimal)
            Me.mvarWrKlucza = lDecNewValue
        End Set
    End Property

    ''' <summary>
    ''' Set by RozliczKwote. For example, a key value of 30 out of a total of 100 gives 0.3.
    ''' </summary>
    Friend Property UdzialKonta() As Decimal
        Get
            UdzialKonta = Me.mvarUdzialKonta
        End Get
        Set(ByVal lDecNewValue As Decimal)
            Me.mvarUdzialKonta = lDecNewValue
        End Set
    End Property

    ''' <summary>
    ''' Set by RozliczKwote and read by AppendToDokKs as this position's debit amount.
    ''' </summary>
    Friend Property Kwota() As Decimal
        Get
            Kwota = Me.mvarKwota
        End Get
        Set(ByVal lDecNewValue As Decimal)
            Me.mvarKwota = lDecNewValue
        End Set
    End Property

End Class

''' <summary>
''' Holds a template's positions, loaded from rows whose IdWzorcaKosztow matches the parent or built
''' from XML elements.
''' </summary>
Public Class CPozycjeWzorcaKosztow
    Inherits CBaseDbCollection

    Friend Sub New(ByVal lObjParent As CWzorzecKosztow)
        MyBase.New(lObjParent)
    End Sub

    Protected Overrides ReadOnly Property ParentFieldName() As String
        'varrefobject name of parent object 
        Get
            Return ("IdWzorcaKosztow")
        End Get
    End Property

    'define class
    Protected Overrides Function TableName() As String
        TableName = "tbPozycjeWzorcowKosztow"
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        ' Passing the parent to the constructor before Fill stops FillObjectFromDb from loading a
        ' second template for each position.
        GetDbObjectItem = New CPozycjaWzorcaKosztow(lObjParent)
        GetDbObjectItem.Fill(lIntId)
    End Function
    Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
        GetDbObjectItem = New CPozycjaWzorcaKosztow(lObjParent)
        ' The XML path hands over the parent the same way, so positions loaded from XML share this
        ' collection's template.
        GetDbObjectItem.FillObjectFromXml(lObjXmlElement)
    End Function
    Default Public Overridable Shadows Property Item(ByVal Index As Integer) As CPozycjaWzorcaKosztow
        Get
            Item = CType(List(Index), CPozycjaWzorcaKosztow)
        End Get
        Set(ByVal Value As CPozycjaWzorcaKosztow)
            ' Assigning through the indexer re-parents the position and sets its Index to the
            ' slot. Because SetSqlParams reads Parent.Id, a position moved here from another
            ' template is then saved under this one.
            Value.Parent = Me.Parent
            Value.Index = Index
            List(Index) = Value
        End Set

    End Property

End Class

''' <summary>
''' Template that holds two accounts read by number (KontoSynt and KontoAnal, the credit side in
''' AppendToDokKs), the key type and its inputs Skladnik and KluczPodzialowyKosztow, and the
''' positions the amount is split across.
''' </summary>
Public Class CWzorzecKosztow
    Inherits CBaseDbObjectItem

    Private mvarKontoSynt As CKonto
    Private mvarKontoAnal As CKonto
    Private mvarKlucz As eKlucz
    Private mvarKwota As Decimal
    Private mvarSkladnik As CSkladnik
    Private mvarKluczPodzialowyKosztow As CKluczPodzialowyKosztow
    Private mvarPozycje As CPozycjeWzorcaKosztow

    ''' <summary>
    ''' These values are stored as integers in the Klucz column and also serve as combo indexes in
    ''' FillCboKlucz. Renumbering them changes the meaning of saved templates and breaks the combo
    ''' selection.
    ''' </summary>
    Enum eKlucz
        Powierzchnia = 0
        PowierzchniaDod = 1
        PowierzchniaDod2 = 2
        IloscOsob = 3
        IloscLokali = 4
        UdzialWNieruchomosci = 5
        WrNettoNaliczeniaSkladnika = 6
        IloscGodzKonserwatorowUsterki = 7
        WrKluczaPodzialowegoKosztow = 8
        WrKluczaKosztowBudynku = 9
    End Enum

    'standard constructors for spawned object
    Friend Sub New()
        MyBase.New()
        ' Empty accounts let SetSqlParams read NrKonta before real accounts are assigned. Skladnik
        ' and KluczPodzialowyKosztow start as Nothing, which RefreshWrKlucza checks for the keys
        ' that need them.
        Me.mvarKontoSynt = New CKonto()
        Me.mvarKontoAnal = New CKonto()
        Me.mvarKlucz = eKlucz.Powierzchnia
        Me.mvarKwota = 0
        Me.mvarSkladnik = Nothing
        Me.mvarKluczPodzialowyKosztow = Nothing
        ' The collection gets this template as parent but stays unfilled until Pozycje is first
        ' read.
        Me.mvarPozycje = New CPozycjeWzorcaKosztow(Me)
    End Sub
    Friend Sub New(ByVal lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
        Me.mvarPozycje = New CPozycjeWzorcaKosztow(Me)
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32)
        Me.New()
        ' Ids of zero or below leave an empty template.
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub
    Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Me.Fill(lInt32Id)
    End Sub

    'class name for table selecting and updating
    Protected Overrides Function TableName() As String
        TableName = "tbWzorceKosztow"
    End Function
    Public Overrides Function FriendName() As String
        FriendName = "Wzorzec rozksięgowania kosztów"
    End Function

    'copy object instance to SQL insert statement
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        ' Kwota and KluczPodzialowyKosztow are not among the columns saved here; they are set in
        ' memory before the split.
        lTbFields.Add("NrKontaSynt")
        lTbFields.Add("NrKontaAnal")
        lTbFields.Add("Klucz")
        lTbFields.Add("IdSkladnika")
    End Sub
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, ByVal lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case CBaseDbObject.SqlCommandType.SqlCommandTypeInsert, CBaseDbObject.SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaSynt", Me.mvarKontoSynt.NrKonta))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@NrKontaAnal", Me.mvarKontoAnal.NrKonta))
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Klucz", Me.mvarKlucz))
                ' Skladnik must be set before an insert or update, since its Id is read without a
                ' check.
                lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdSkladnika", Me.mvarSkladnik.Id))
        End Select
    End Sub
    Protected Overrides Sub FillObjectFromDb(ByVal lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)

        Me.mvarKontoSynt = New CKonto(Me.Db)
        Me.mvarKontoSynt.FillNrKonta(lObjRow.Item("NrKontaSynt"))
        Me.mvarKontoAnal = New CKonto(Me.Db)
        Me.mvarKontoAnal.FillNrKonta(lObjRow.Item("NrKontaAnal"))

        ' The stored integer converts straight back to eKlucz, which relies on the enum numbering
        ' above.
        Me.mvarKlucz = lObjRow.Item("Klucz")

        Me.mvarSkladnik = New CSkladnik(Me.Db)
        ' Skladnik is created and filled from IdSkladnika on every load, so afterwards it is not
        ' Nothing and passes the Skladnik check in RefreshWrKlucza.
        Me.mvarSkladnik.Fill(lObjRow.Item("IdSkladnika"))

        ' A fresh collection drops positions from any earlier load; they are reloaded for this
        ' template on the next Pozycje read.
        Me.mvarPozycje = New CPozycjeWzorcaKosztow(Me)
    End Sub

    ''' <summary>
    ''' Item ids are the eKlucz values, and the items are added in enum order 0 to 9, so an id is
    ''' also its own list index. For example, an item with Id 8 selects "Wartość klucza podziałowego
    ''' kosztów".
    ''' </summary>
    Friend Overloads Sub FillCboKlucz(ByVal lObjCbo As ComboBox, Optional ByVal lObjSelectedItem As CListItem = Nothing)
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(eKlucz.Powierzchnia, "Powierzchnia"))
        lObjCbo.Items.Add(New CListItem(eKlucz.PowierzchniaDod, "Powierzchnia dod."))
        lObjCbo.Items.Add(New CListItem(eKlucz.PowierzchniaDod2, "Powierzchnia dod. 2"))
        lObjCbo.Items.Add(New CListItem(eKlucz.IloscOsob, "Ilość osób"))
        lObjCbo.Items.Add(New CListItem(eKlucz.IloscLokali, "Ilość lokali"))
        lObjCbo.Items.Add(New CListItem(eKlucz.UdzialWNieruchomosci, "Udział w nieruchomości"))
        lObjCbo.Items.Add(New CListItem(eKlucz.WrNettoNaliczeniaSkladnika, "Wartość naliczenia składnika"))
        lObjCbo.Items.Add(New CListItem(eKlucz.IloscGodzKonserwatorowUsterki, "Ilość godzin pracy konserwatorów"))
        lObjCbo.Items.Add(New CListItem(eKlucz.WrKluczaPodzialowegoKosztow, "Wartość klucza podziałowego kosztów"))
        lObjCbo.Items.Add(New CListItem(eKlucz.WrKluczaKosztowBudynku, "Wartość klucza kosztów budynku"))
        If Not Microsoft.VisualBasic.IsNothing(lObjSelectedItem) Then
            ' Ids outside 0 to Count - 1 (0 to 9 here) are ignored, which leaves the freshly
            ' cleared combo with no selection.
            If lObjSelectedItem.Id >= 0 And lObjSelectedItem.Id <= lObjCbo.Items.Count - 1 Then
                lObjCbo.SelectedIndex = lObjSelectedItem.Id
            End If
        End If
    End Sub

    'class property method
    Friend Property KontoSynt() As CKonto
        Get
            KontoSynt = Me.mvarKontoSynt
        End Get
        Set(ByVal lObjNewValue As CKonto)
            Me.mvarKontoSynt = lObjNewValue
        End Set
    End Property

    Friend Property KontoAnal() As CKonto
        Get
            KontoAnal = Me.mvarKontoAnal
        End Get
        Set(ByVal lObjNewValue As CKonto)
            Me.mvarKontoAnal = lObjNewValue
        End Set
    End Property

    Friend Property Klucz() As eKlucz
        Get
            Klucz = Me.mvarKlucz
        End Get
        Set(ByVal lEnuNewValue As eKlucz)
            Me.mvarKlucz = lEnuNewValue
        End Set
    End Property

    Friend Property Kwota() As Decimal
        Get
            Kwota = Me.mvarKwota
        End Get
        Set(ByVal lDecNewValue As Decimal)
            Me.mvarKwota = lDecNewValue
        End Set
    End Property

    Friend Property Skladnik() As CSkladnik
        Get
            Skladnik = Me.mvarSkladnik
        End Get
        Set(ByVal lObjNewValue As CSkladnik)
            Me.mvarSkladnik = lObjNewValue
        End Set
    End Property

    Friend Property KluczPodzialowyKosztow() As CKluczPodzialowyKosztow
        Get
            KluczPodzialowyKosztow = Me.mvarKluczPodzialowyKosztow
        End Get
        Set(ByVal lObjNewValue As CKluczPodzialowyKosztow)
            Me.mvarKluczPodzialowyKosztow = lObjNewValue
        End Set
    End Property

    Friend Property Pozycje() As CPozycjeWzorcaKosztow
        Get
            ' Positions load on the first read only. Later reads return the same in-memory
            ' positions, including the values computed for them.
            If Not Me.mvarPozycje.Filled Then
                Me.mvarPozycje.FillCollection()
            End If
            Pozycje = Me.mvarPozycje
        End Get
        Set(ByVal lObjNewValue As CPozycjeWzorcaKosztow)
            Me.mvarPozycje = lObjNewValue
            ' The incoming collection is re-parented so the positions it loads link to this
            ' template.
            Me.mvarPozycje.Parent = Me
        End Set
    End Property

    ''' <summary>
    ''' Recomputes every position's key value using this template's Klucz. It stops at the first
    ''' failure: earlier positions keep their new values, the failing one may hold zero or a partial
    ''' sum, and later ones keep their old values. With no positions the default CRet comes back.
    ''' </summary>
    Friend Function RefreshPozycje() As CRet
        Dim lRet As New CRet
        Dim lObjPozycjaWzorcaKosztow As CPozycjaWzorcaKosztow

        ' This iterates Pozycje, so positions that were never loaded are loaded first.
        For Each lObjPozycjaWzorcaKosztow In Me.Pozycje
            lRet = lObjPozycjaWzorcaKosztow.RefreshWrKlucza(Me.Klucz)
            If Not lRet.BResult Then Exit For
        Next lObjPozycjaWzorcaKosztow

        Return lRet
    End Function

    ''' <summary>
    ''' Splits lDecKwota in proportion to the key values set by RefreshPozycje. For example, key
    ''' values 30 and 70 with 200.00 give shares 0.3 and 0.7 and amounts 60.00 and 140.00.
    ''' </summary>
    Friend Function RozliczKwote(ByVal lDecKwota As Decimal) As CRet
        Dim lRet As New CRet
        Dim lObjPozycjaWzorcaKosztow As CPozycjaWzorcaKosztow
        Dim lDecWrKluczPozycji As Decimal = 0
        Dim lDecWrKluczPozycjiUstalony As Decimal = 0

        ' Kwota is stored before the check, so it holds the new amount even when the split fails.
        Me.Kwota = lDecKwota
        For Each lObjPozycjaWzorcaKosztow In Me.Pozycje
            lDecWrKluczPozycji = lDecWrKluczPozycji + lObjPozycjaWzorcaKosztow.WrKlucza
        Next lObjPozycjaWzorcaKosztow
        ' Guards the division below. When the total is zero or less, every position keeps the
        ' share and amount it held before.
        If lDecWrKluczPozycji > 0D Then
            For Each lObjPozycjaWzorcaKosztow In Me.Pozycje
                lObjPozycjaWzorcaKosztow.UdzialKonta = lObjPozycjaWzorcaKosztow.WrKlucza / lDecWrKluczPozycji
                ' Each amount is formatted to two decimals separately, so the position amounts
                ' need not add up to Kwota. For example, three equal keys with 100.00 give 33.33
                ' each, 99.99 in total, against a credit of 100.00 in AppendToDokKs.
                lObjPozycjaWzorcaKosztow.Kwota = PVToDecimal(Format(lDecKwota * lObjPozycjaWzorcaKosztow.UdzialKonta, "### ### ##0.00"), 2)
            Next lObjPozycjaWzorcaKosztow
        Else
            lRet = New CRet(False, "Zerowa wartość klucza !")
        End If
        Return lRet
    End Function

    ''' <summary>
    ''' This adds one document line: a credit entry for Kwota to KontoAnal and a debit entry per
    ''' position to its account. Kwota and the position amounts come from RozliczKwote, so that must
    ''' run first. With no positions nothing is added and Nothing is returned.
    ''' </summary>
    Friend Function AppendToDokKs(ByVal lObjDokumentKsiegowy As CDokumentKsiegowy) As CPozycjaDokumentu
        Dim lObjPozycjaDokumentu As CPozycjaDokumentu
        Dim lObjZapisKsiegowy As CZapisKsiegowy
        Dim lObjPozycjaWzorcaKosztow As CPozycjaWzorcaKosztow

        If Me.Pozycje.Count > 0 Then
            lObjPozycjaDokumentu = New CPozycjaDokumentu(lObjDokumentKsiegowy)
            ' The document's text becomes the line description.
            lObjPozycjaDokumentu.Opis = lObjDokumentKsiegowy.Tresc

            'dodaj główny zapis ma...
            lObjZapisKsiegowy = Nothing
            ' Each entry is built with the document line as owner and then added to its Zapisy.
            ' The credit entry goes in first, ahead of the debits.
            lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
            lObjZapisKsiegowy.Konto = KontoAnal
            lObjZapisKsiegowy.KwotaMa = Kwota
            lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)

            ' dodaj zapisy wn do podwpisku konta syntetycznego (rozbicie na kolejne konta analityczne)
            For Each lObjPozycjaWzorcaKosztow In Pozycje
                lObjZapisKsiegowy = Nothing
                lObjZapisKsiegowy = New CZapisKsiegowy(lObjPozycjaDokumentu)
                ' Each debit goes to the position's own Konto, using the rounded Kwota from
                ' RozliczKwote.
                lObjZapisKsiegowy.Konto = lObjPozycjaWzorcaKosztow.Konto
                lObjZapisKsiegowy.KwotaWn = lObjPozycjaWzorcaKosztow.Kwota
                lObjPozycjaDokumentu.Zapisy.Add(lObjZapisKsiegowy)
            Next lObjPozycjaWzorcaKosztow

            ' The line is added to the document only after all its entries are in place.
            lObjDokumentKsiegowy.Pozycje.Add(lObjPozycjaDokumentu)

            Return lObjPozycjaDokumentu
        Else
            Return Nothing
        End If
    End Function

End Class
