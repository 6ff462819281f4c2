''' <summary>
''' Stores one payer assignment for a parent object in tbPlatnicyLokali. The assignment holds a
''' payer, an owner, an optional recipient, a validity range and an optional alternative debit
''' account number. The SetSqlFields, SetSqlParams and FillObjectFromDb overrides plug the fields
''' into the CBaseDbObject save and load cycle, and the parent's Id is written as IdLokalu. The
''' MinDataWOkresie and MaxDataWOkresie overloads clip the validity range to a period, given either
''' as a COkres or as a pair of dates widened to whole months. GetKontoWn resolves the alternative
''' account only when it is switched on.
''' </summary>
Public Class CPlatnikLokalu
    Inherits CBaseDbObject

    Private mvarPlatnik As CPozycjaSlownika = New CPozycjaSlownika
    Private mvarWlasciciel As CPozycjaSlownika = New CPozycjaSlownika
    ''' <summary>
    ''' A new assignment starts at the current moment, including the time of day, and stays
    ''' open-ended because DataDo is set to the largest date the picker allows.
    ''' </summary>
    Private mvarDataOd As System.DateTime = Now
    Private mvarDataDo As System.DateTime = DateTimePicker.MaxDateTime
    ''' <summary>
    ''' Nothing means there is no recipient, and it is saved as NULL. Unlike the other dictionary
    ''' fields, it is not pre-created.
    ''' </summary>
    Private mvarOdbiorca As CPozycjaSlownika = Nothing
    Public InneKontoWn As CApp.YesNo = CApp.YesNo.No
    Public NrKontaWn As String = ""
    Friend Sub New()
    End Sub
    Public Sub New(lObjDb As CDb)
        Me.New()
        Me.Db = lObjDb
    End Sub
    Friend Sub New(lInt32Id As Int32)
        Me.New()
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Friend Sub New(lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
    End Sub
    ''' <summary>
    ''' Parent is assigned before Fill so that FillObjectFromDb keeps it and does not build a CLokal
    ''' from IdLokalu.
    ''' </summary>
    Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
        Me.New()
        Me.Parent = lObjParent
        If lInt32Id > 0 Then Fill(lInt32Id)
    End Sub
    Protected Overrides Function TableName() As String
        Return "tbPlatnicyLokali"
    End Function
    Public Overrides Function FriendName() As String
        Return "Płatnik"
    End Function
    ''' <summary>
    ''' Each column added here has a matching @-named parameter in SetSqlParams.
    ''' </summary>
    Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
        MyBase.SetSqlFields(lTbFields)
        lTbFields.Add("IdLokalu")
        lTbFields.Add("IdPlatnika")
        lTbFields.Add("IdWlasciciela")
        lTbFields.Add("DataOd")
        lTbFields.Add("DataDo")
        lTbFields.Add("IdOdbiorcy")
        lTbFields.Add("InneKontoWn")
        lTbFields.Add("NrKontaWn")
    End Sub
    ''' <summary>
    ''' Parameters are added only for insert and update. IdLokalu comes from Parent.Id, so Parent
    ''' must be set before saving or this line throws.
    ''' </summary>
    Protected Overrides Sub SetSqlParams(ByRef lObjCmd As System.Data.SqlClient.SqlCommand, lCommandType As CBaseDbObject.SqlCommandType)
        MyBase.SetSqlParams(lObjCmd, lCommandType)
        Select Case lCommandType
            Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdLokalu", Parent.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdPlatnika", mvarPlatnik.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdWlasciciela", mvarWlasciciel.Id))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataOd", mvarDataOd))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@DataDo", mvarDataDo))
                If IsNothing(mvarOdbiorca) = False Then
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdOdbiorcy", mvarOdbiorca.Id))
                Else
                    lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@IdOdbiorcy", System.DBNull.Value))
                End If
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@InneKontoWn", InneKontoWn))
                lObjCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter("@NrKontaWn", NrKontaWn))
        End Select
    End Sub
    Protected Overrides Sub FillObjectFromDb(lObjRow As System.Data.DataRow)
        MyBase.FillObjectFromDb(lObjRow)
        ' Parent is loaded from the row only when no parent was supplied, which happens in the
        ' Int32-only constructor path.
        If IsNothing(Parent) Then
            Parent = New CLokal(Db)
            Parent.Fill(lObjRow("IdLokalu"))
        End If
        ' Each dictionary reference is rebuilt and filled by its own Id, so every load of this row
        ' also loads the payer, the owner and, if present, the recipient.
        mvarPlatnik = New CPozycjaSlownika(Db)
        mvarPlatnik.Fill(lObjRow("IdPlatnika"))
        mvarWlasciciel = New CPozycjaSlownika(Db)
        mvarWlasciciel.Fill(lObjRow("IdWlasciciela"))
        mvarDataOd = lObjRow("DataOd")
        mvarDataDo = lObjRow("DataDo")
        ' A NULL IdOdbiorcy resets the recipient to Nothing, so a recipient left over from an
        ' earlier load is cleared.
        If IsDBNull(lObjRow("IdOdbiorcy")) = False Then
            mvarOdbiorca = New CPozycjaSlownika(Db)
            mvarOdbiorca.Fill(lObjRow("IdOdbiorcy"))
        Else
            mvarOdbiorca = Nothing
        End If
        InneKontoWn = lObjRow("InneKontoWn")
        NrKontaWn = lObjRow("NrKontaWn")
    End Sub
    Friend Property Platnik As CPozycjaSlownika
        Get
            Return mvarPlatnik
        End Get
        Set(value As CPozycjaSlownika)
            mvarPlatnik = value
        End Set
    End Property
    Friend Property Wlasciciel As CPozycjaSlownika
        Get
            Return mvarWlasciciel
        End Get
        Set(value As CPozycjaSlownika)
            mvarWlasciciel = value
        End Set
    End Property
    Friend Property Odbiorca As CPozycjaSlownika
        Get
            Return mvarOdbiorca
        End Get
        Set(value As CPozycjaSlownika)
            mvarOdbiorca = value
        End Set
    End Property
    Friend Property DataOd As System.DateTime
        Get
            Return mvarDataOd
        End Get
        Set(value As System.DateTime)
            mvarDataOd = value
        End Set
    End Property
    Friend Property DataDo As System.DateTime
        Get
            Return mvarDataDo
        End Get
        Set(value As System.DateTime)
            mvarDataDo = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the later of DataOd and the period start, or CApp.EmptyDate when DataOd falls after
    ''' the period end. For a one-month period, a DataOd on the 15th of that month returns the 15th,
    ''' a DataOd in an earlier month returns the period start, and a DataOd in a later month returns
    ''' EmptyDate.
    ''' </summary>
    Friend Function MinDataWOkresie(lObjOkres As COkres) As System.DateTime
        Dim lRet As System.DateTime = CApp.EmptyDate
        If DataOd <= lObjOkres.MinDate Then
            lRet = lObjOkres.MinDate
        ElseIf DataOd >= lObjOkres.MinDate And DataOd <= lObjOkres.MaxDate Then
            lRet = DataOd
        End If
        Return lRet
    End Function
    ''' <summary>
    ''' Mirrors MinDataWOkresie for the end of the range: it returns the earlier of DataDo and the
    ''' period end, or CApp.EmptyDate when DataDo falls before the period start.
    ''' </summary>
    Friend Function MaxDataWOkresie(lObjOkres As COkres) As System.DateTime
        Dim lRet As System.DateTime = CApp.EmptyDate
        If DataDo >= lObjOkres.MaxDate Then
            lRet = lObjOkres.MaxDate
        ElseIf DataDo <= lObjOkres.MaxDate And DataDo >= lObjOkres.MinDate Then
            lRet = DataDo
        End If
        Return lRet
    End Function
    Friend Function MinDataWOkresie(lDataOd As System.DateTime, lDataDo As System.DateTime) As System.DateTime
        Dim lRet As System.DateTime = CApp.EmptyDate
        ' The period is widened to whole months, and the day parts of the arguments are ignored.
        ' If lDataOd falls in March and lDataDo in May, the range runs from March 1 to May 31.
        Dim lMinDate As System.DateTime = CDate(Year(lDataOd) & "-" & Month(lDataOd) & "-01")
        ' Taking the first of the month, adding one month and stepping back one day gives the last
        ' day of any month, whether it has 28 or 31 days.
        Dim lMaxDate As System.DateTime = CDate(Year(lDataDo) & "-" & Month(lDataDo) & "-01").AddMonths(1)
        lMaxDate = lMaxDate.AddDays(-1)
        If DataOd <= lMinDate Then
            lRet = lMinDate
        ElseIf DataOd >= lMinDate And DataOd <= lMaxDate Then
            lRet = Me.DataOd
        End If
        Return lRet
    End Function
    Friend Function MaxDataWOkresie(lDataOd As System.DateTime, lDataDo As System.DateTime) As System.DateTime
        Dim lRet As System.DateTime = CApp.EmptyDate
        Dim lMinDate As System.DateTime = CDate(Year(lDataOd) & "-" & Month(lDataOd) & "-01")
        Dim lMaxDate As System.DateTime = CDate(Year(lDataDo) & "-" & Month(lDataDo) & "-01").AddMonths(1)
        lMaxDate = lMaxDate.AddDays(-1)
        ' The bounds are at midnight, so a DataDo later in the day on the last day of the month
        ' counts as past lMaxDate and clips to lMaxDate.
        If DataDo >= lMaxDate Then
            lRet = lMaxDate
        ElseIf DataDo <= lMaxDate And DataDo >= lMinDate Then
            lRet = Me.DataDo
        End If
        Return lRet
    End Function
    ''' <summary>
    ''' Returns Nothing unless the alternative account is switched on and a number is given. An
    ''' account whose Id comes back as 0 is treated as not found, so callers must handle Nothing.
    ''' </summary>
    Public Function GetKontoWn() As CKonto
        Dim lRet As CKonto = Nothing
        If Me.InneKontoWn = CApp.YesNo.Yes And Me.NrKontaWn <> "" Then
            lRet = New CKonto(Me.NrKontaWn, "")
            If lRet.Id = 0 Then lRet = Nothing
        End If
        Return lRet
    End Function

End Class
