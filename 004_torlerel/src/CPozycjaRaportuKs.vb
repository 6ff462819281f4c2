''' <summary>
''' Represents one node of a report tree stored in tbRaportyKs, and owns a Kwoty, a Pozycje and a
''' Rejestry collection. Every other constructor runs the parameterless one first, so the
''' collections exist before anything else is set. Loading from a row rebuilds them bound to this
''' instance. A node loaded without a parent gets one from its IdParent column. GetCopy duplicates
''' the node and its whole subtree as new objects, and ids are not copied.
''' </summary>
Public Class CPozycjaRaportuKs
    Inherits CBasePozycjaRaportu

    Friend Sub New()
        MyBase.New()
        mvarKwoty = New CKwotyRaportuKs(Me)
        mvarPozycje = New CPozycjeRaportuKs(Me)
        mvarRejestry = New CRejestryPozycjiRaportuKs(Me)
    End Sub

    ''' <summary>
    ''' The collections are created a second time after Db is set, replacing the ones made by the
    ''' chained constructor.
    ''' </summary>
    Public Sub New(lObjDb As CDb)
        Me.New()
        Db = lObjDb
        mvarKwoty = New CKwotyRaportuKs(Me)
        mvarPozycje = New CPozycjeRaportuKs(Me)
        mvarRejestry = New CRejestryPozycjiRaportuKs(Me)
    End Sub

    Friend Sub New(ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
    End Sub

    ''' <summary>
    ''' An id of zero or less skips Fill and leaves an empty item.
    ''' </summary>
    Friend Sub New(ByVal lInt32Id As Integer)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Friend Sub New(ByVal lInt32Id As Integer, ByVal lObjParent As CBaseDbObject)
        Me.New()
        Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub

    Protected Overrides Function TableName() As String
        Return "tbRaportyKs"
    End Function

    Protected Overrides Sub SetSqlFields(ByRef lTbFields As Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
    End Sub

    Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' A parent is loaded only when none was given to a constructor and IdParent is not null. A
        ' parent passed in is kept as it is.
        If IsNothing(Parent) And Not IsDBNull(lObjRow.Item("IdParent")) Then
            Parent = New CPozycjaRaportuKs(Db)
            Parent.Fill(CInt(lObjRow.Item("IdParent")))
        End If
        ' The collections are rebuilt after the fields are filled and bound to this item, so no
        ' children from an earlier state remain.
        mvarKwoty = New CKwotyRaportuKs(Me)
        mvarPozycje = New CPozycjeRaportuKs(Me)
        mvarRejestry = New CRejestryPozycjiRaportuKs(Me)
    End Sub

    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        ' Inserts and updates add no parameters beyond those of the base class.
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
        End Select
    End Sub

    ''' <summary>
    ''' Copies the scalar fields, then each Kwoty entry (Konto, Mnoznik, TypKwoty) and each Rejestry
    ''' entry into new objects with the same Db. Nested Pozycje are copied by calling GetCopy on
    ''' each one, so the copy recurses through every level of the subtree.
    ''' </summary>
    Friend Function GetCopy() As CPozycjaRaportuKs
        Dim lObjKwota As CKwotaRaportuKs = Nothing
        Dim lObjRejestr As CRejestrPozycjiRaportuKs = Nothing
        Dim lObjPozycjaRaportu As CPozycjaRaportuKs = Nothing
        Dim lObjNewKwota As CKwotaRaportuKs = Nothing
        Dim lObjNewRejestr As CRejestrPozycjiRaportuKs = Nothing
        Dim lObjNewPozycjaRaportu As CPozycjaRaportuKs = Nothing

        lObjNewPozycjaRaportu = New CPozycjaRaportuKs(Db)
        lObjNewPozycjaRaportu.Nazwa = Nazwa
        lObjNewPozycjaRaportu.Opis = Opis
        lObjNewPozycjaRaportu.Sort = Sort
        lObjNewPozycjaRaportu.TypSumowania = TypSumowania
        lObjNewPozycjaRaportu.Ukryj = Ukryj
        lObjNewPozycjaRaportu.NewPage = NewPage
        lObjNewPozycjaRaportu.Mnoznik = Mnoznik
        lObjNewPozycjaRaportu.Symbol = Symbol
        lObjNewPozycjaRaportu.Formula = Formula
        lObjNewPozycjaRaportu.SumRejestry = SumRejestry
        lObjNewPozycjaRaportu.FormatKwoty = FormatKwoty
        For Each lObjKwota In Kwoty
            lObjNewKwota = New CKwotaRaportuKs(Db)
            lObjNewKwota.Konto = lObjKwota.Konto
            lObjNewKwota.Mnoznik = lObjKwota.Mnoznik
            lObjNewKwota.TypKwoty = lObjKwota.TypKwoty
            lObjNewPozycjaRaportu.Kwoty.Add(lObjNewKwota)
        Next
        For Each lObjRejestr In Rejestry
            lObjNewRejestr = New CRejestrPozycjiRaportuKs(Db)
            lObjNewRejestr.RejestrDokumentow = lObjRejestr.RejestrDokumentow
            lObjNewPozycjaRaportu.Rejestry.Add(lObjNewRejestr)
        Next
        For Each lObjPozycjaRaportu In Pozycje
            lObjNewPozycjaRaportu.Pozycje.Add(lObjPozycjaRaportu.GetCopy)
        Next

        Return lObjNewPozycjaRaportu
    End Function

End Class
