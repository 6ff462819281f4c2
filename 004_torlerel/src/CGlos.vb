''' <summary>
''' Represents one stored vote in the tbGlosy table: which premises (Lokal) and which dictionary
''' entry (PozycjaSlownika) voted, with what share, and how, plus internet-voting details. The base
''' class drives persistence by calling TableName, SetSqlFields, SetSqlParams and FillObjectFromDb,
''' and it calls BeforeUpdate and AfterUpdate around each write so the child LokaleGlosow collection
''' is saved in step with this row. The parent is expected to be a CGlosowanie; CreatePrzesylkaEmail
''' reads its name, kind, text, attachment and dates to build a notification email with encrypted
''' "vote for" and "vote against" links.
''' </summary>
Public Class CGlos
	Inherits CBaseDbObject

	Public Lokal As CLokal = Nothing
	Public PozycjaSlownika As CPozycjaSlownika = Nothing
	Public Udzial As Decimal = Nothing
	Public Glos As eGlos = eGlos.Brak
	''' <summary>
	''' Stamped with the current time when the object is created; a load from the database
	''' overwrites it.
	''' </summary>
	Public DataGodzina As Date = Now
	Public INet As CApp.YesNo = CApp.YesNo.No
	Public INetIp As String = ""
	Public INetKlient As String = ""
	Public INetTyp As EINetTyp = EINetTyp.Brak
	''' <summary>
	''' Holds the token used as the "l" parameter of the vote links; SetSqlParams fills it on first
	''' write when it is empty.
	''' </summary>
	Public MvarINetLink As String = ""

	Public Enum eGlos
		Brak = 0
		Za = 1
		Przeciw = 2
	End Enum

#Region "Constructors"
	Friend Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' The collection is built again after Db is set, replacing the one the field initializer made
	''' before Db was known.
	''' </summary>
	Public Sub New(lObjDb As CDb)
		Me.New()
		Db = lObjDb
		mvarLokaleGlosow = New CLokaleGlosow(Me)
	End Sub

	Friend Sub New(lObjParent As CBaseDbObject)
		Me.New()
		Me.Parent = lObjParent
	End Sub

	''' <summary>
	''' An Id of zero or less skips Fill and leaves an empty object with default field values.
	''' </summary>
	Friend Sub New(lInt32Id As Int32)
		Me.New()
		If lInt32Id > 0 Then
			Fill(lInt32Id)
		End If
	End Sub

	Friend Sub New(lInt32Id As Int32, lObjParent As CBaseDbObject)
		Me.New()
		Me.Parent = lObjParent
		If lInt32Id > 0 Then
			Fill(lInt32Id)
		End If
	End Sub
#End Region

	Public Overrides Function FriendName() As String
		Return "Głos"
	End Function

	Protected Overrides Function TableName() As String
		Return "tbGlosy"
	End Function

	Protected Overrides Sub SetSqlFields(ByRef lTbFields As System.Collections.Specialized.StringCollection)
		MyBase.SetSqlFields(lTbFields)
		lTbFields.Add("IdGlosowania")
		lTbFields.Add("IdLokalu")
		lTbFields.Add("IdPozycjiSlownika")
		lTbFields.Add("Udzial")
		lTbFields.Add("Glos")
		lTbFields.Add("DataGodzina")
		lTbFields.Add("INet")
		lTbFields.Add("INetIp")
		lTbFields.Add("INetKlient")
		lTbFields.Add("INetTyp")
		lTbFields.Add("INetLink")
		lTbFields.Add("IloscLokali")
	End Sub

	Protected Overrides Sub FillObjectFromDb(lObjRow As DataRow)
		MyBase.FillObjectFromDb(lObjRow)
		' A parent supplied through a constructor is kept; only an orphan row loads its
		' CGlosowanie from IdGlosowania.
		If IsNothing(Me.Parent) Then
			Me.Parent = New CGlosowanie(Db)
			Me.Parent.Fill(lObjRow.Item("IdGlosowania"))
		End If

		Me.Lokal = New CLokal(Me.Db)
		Me.Lokal.Fill(lObjRow.Item("IdLokalu"))

		Me.PozycjaSlownika = New CPozycjaSlownika(Me.Db)
		Me.PozycjaSlownika.Fill(lObjRow.Item("IdPozycjiSlownika"))

		Me.Udzial = CDec(lObjRow.Item("Udzial"))
		Me.Glos = lObjRow.Item("Glos")
		Me.DataGodzina = lObjRow.Item("DataGodzina")
		Me.INet = lObjRow.Item("INet")
		Me.INetIp = lObjRow.Item("INetIp")
		Me.INetKlient = lObjRow.Item("INetKlient")
		Me.INetTyp = lObjRow.Item("INetTyp")
		MvarINetLink = lObjRow.Item("INetLink")

		' A fresh, unfilled collection, so the next read of LokaleGlosow loads the children of the
		' row just read.
		mvarLokaleGlosow = New CLokaleGlosow(Me)
	End Sub

	Protected Overrides Sub SetSqlParams(ByRef lObjCmd As SqlClient.SqlCommand, lCommandType As SqlCommandType)
		MyBase.SetSqlParams(lObjCmd, lCommandType)

		Select Case lCommandType
			Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdGlosowania", Me.Parent.Id))
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdLokalu", Lokal.Id))
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IdPozycjiSlownika", PozycjaSlownika.Id))
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Udzial", Me.Udzial))
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@Glos", Me.Glos))
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@DataGodzina", Me.DataGodzina))
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@INet", Me.INet))
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@INetIp", Me.INetIp))
				' Left caps the client string at 500 characters, for example a 620-character value
				' is sent as its first 500.
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@INetKlient", Left(Me.INetKlient, 500)))
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@INetTyp", Me.INetTyp))
				' The token is written back to the field, not just to the parameter, so later
				' saves reuse it and the same value goes into the email links.
				If MvarINetLink = "" Then
					MvarINetLink = CRandom.GetRandomString(30)
				End If
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@INetLink", Me.INetLink))
				' Reading IloscLokali goes through LokaleGlosow, which may load the child
				' collection from the database first.
				lObjCmd.Parameters.Add(New SqlClient.SqlParameter("@IloscLokali", Me.IloscLokali))
		End Select
	End Sub

	Protected Overrides Function BeforeUpdate(e As SqlCommandType) As CRet
		Dim lRet As New CRet
		Select Case e
			Case SqlCommandType.SqlCommandTypeDelete
				If lRet.BResult Then
					' Child rows are emptied and saved before this row is deleted, so the children
					' are removed first.
					LokaleGlosow.Clear()
					lRet = LokaleGlosow.Save
				End If
		End Select
		Return lRet
	End Function

	Protected Overrides Function AfterUpdate(e As SqlCommandType) As CRet
		Dim lRet As New CRet
		Select Case e
			Case SqlCommandType.SqlCommandTypeInsert, SqlCommandType.SqlCommandTypeUpdate
				If lRet.BResult Then
					' The save is skipped when there is nothing to write: no items and no pending
					' deletions.
					If LokaleGlosow.Count > 0 Or LokaleGlosow.DeletedItems.Count > 0 Then
						' The collection is re-bound to this object just before saving, so it
						' points at this vote after the insert.
						LokaleGlosow.Parent = Me
						lRet = LokaleGlosow.Save
					End If
				End If
		End Select
		Return lRet
	End Function


	Public ReadOnly Property INetLink As String
		Get
			Return MvarINetLink
		End Get
	End Property


	Public ReadOnly Property IloscLokali As Integer
		Get
			Return LokaleGlosow.Count
		End Get
	End Property


	Private mvarLokaleGlosow As New CLokaleGlosow(Me)
	Public Property LokaleGlosow As CLokaleGlosow
		Get
			' Lazy load: the children are read only on first access, through
			' FillCollection(False).
			If Not mvarLokaleGlosow.Filled Then
				mvarLokaleGlosow.FillCollection(False)
			End If
			Return mvarLokaleGlosow
		End Get
		Set(value As CLokaleGlosow)
			mvarLokaleGlosow = value
			' An assigned collection is re-parented to this vote so its later saves belong here.
			mvarLokaleGlosow.Parent = Me
		End Set
	End Property

	''' <summary>
	''' Returns the built message through the ByRef argument; the returned CRet is the new one, left
	''' unchanged. The plain-text body (Tresc) and the HTML body (TrescHtml) are built side by side
	''' with the same wording.
	''' </summary>
	Public Function CreatePrzesylkaEmail(ByRef lObjPrzesylkaEmail As CPrzesylkaEmail,
																		lObjFolderPrzesylekEmail As CFolderPrzesylekEmail,
																		lStrINetKodLicenseOwner As String,
																		lStrINetKodEwidencja As String,
																		lStrHttpAddress As String,
																		lObjUser As CUser,
																		LRokEw As Integer,
																		lGlobalConfig As CGlobalConfig) As CRet

		Dim lRet As New CRet
		Dim lStr As String = ""
		Dim lStrGlosZa As String = ""
		Dim lStrGlosPrzeciw As String = ""

		Dim lObjSimpleCr As New CSimpleCr
		lObjPrzesylkaEmail = New CPrzesylkaEmail
		lObjPrzesylkaEmail.Folder = lObjFolderPrzesylekEmail

		' The single "To" recipient is the dictionary entry's email and name.
		lObjPrzesylkaEmail.AddAdresat(Me.PozycjaSlownika.Email, Me.PozycjaSlownika.Nazwa, CAdresatPrzesylkiEmail.eTyp.Do)

		lObjPrzesylkaEmail.Temat = CType(Me.Parent, CGlosowanie).Nazwa
		lObjPrzesylkaEmail.TrescHtml = "<html lang=""pl"">" & vbNewLine
		lObjPrzesylkaEmail.TrescHtml &= "<head><meta charset=""UTF-8"" /></head>" & vbNewLine
		lObjPrzesylkaEmail.TrescHtml &= "<body>" & vbNewLine
		lObjPrzesylkaEmail.TrescHtml &= "<div>" & vbNewLine

		lObjPrzesylkaEmail.Tresc = "Dzień dobry." & vbNewLine
		lObjPrzesylkaEmail.TrescHtml &= "<p>Dzień dobry.</p>" & vbNewLine

		lObjPrzesylkaEmail.Tresc &= "Uprzejmie informujemy, że dostępna jest nowa"
		lObjPrzesylkaEmail.TrescHtml &= "<p>Uprzejmie informujemy, że dostępna jest nowa"
		' The noun follows the parent's kind, for example an Ankieta gives "...dostępna jest nowa
		' ankieta: " followed by the name; any other kind adds no noun.
		Select Case CType(Me.Parent, CGlosowanie).Rodzaj
			Case CGlosowanie.ERodzaj.Glosowanie
				lObjPrzesylkaEmail.Tresc &= " uchwała"
				lObjPrzesylkaEmail.TrescHtml &= " uchwała"
			Case CGlosowanie.ERodzaj.Ankieta
				lObjPrzesylkaEmail.Tresc &= " ankieta"
				lObjPrzesylkaEmail.TrescHtml &= " ankieta"
		End Select
		lObjPrzesylkaEmail.Tresc &= ": " & CType(Me.Parent, CGlosowanie).Nazwa & "." & vbNewLine
		' Parent text goes into the HTML body through HtmlEncode, while the plain-text body gets
		' it as is.
		lObjPrzesylkaEmail.TrescHtml &= ": " & System.Net.WebUtility.HtmlEncode(CType(Me.Parent, CGlosowanie).Nazwa) & ".</p>" & vbNewLine
		lObjPrzesylkaEmail.Tresc &= vbNewLine
		lObjPrzesylkaEmail.Tresc &= CType(Me.Parent, CGlosowanie).Tresc & vbNewLine
		lObjPrzesylkaEmail.TrescHtml &= "<p>" & System.Net.WebUtility.HtmlEncode(CType(Me.Parent, CGlosowanie).Tresc) & "</p>" & vbNewLine

		' The parent's file is attached to the message and its name is listed in both bodies.
		If CType(Me.Parent, CGlosowanie).IsZalacznik Then
			lObjPrzesylkaEmail.AddZalacznik(CType(Me.Parent, CGlosowanie).ZalFileName, CType(Me.Parent, CGlosowanie).ZalBinaryData)
			lObjPrzesylkaEmail.Tresc &= vbNewLine
			lObjPrzesylkaEmail.Tresc &= "Załącznik: " & CType(Me.Parent, CGlosowanie).ZalFileName
			lObjPrzesylkaEmail.TrescHtml &= "<p>Załącznik: " & System.Net.WebUtility.HtmlEncode(CType(Me.Parent, CGlosowanie).ZalFileName) & "</p>" & vbNewLine
		End If
		lObjPrzesylkaEmail.Tresc &= vbNewLine
		lObjPrzesylkaEmail.Tresc &= vbNewLine
		lObjPrzesylkaEmail.Tresc &= "Aby zagłosować zaloguj się do Internetowej Kartoteki Mieszkańca" & vbNewLine
		lObjPrzesylkaEmail.Tresc &= lStrHttpAddress
		lObjPrzesylkaEmail.Tresc &= vbNewLine
		lObjPrzesylkaEmail.Tresc &= vbNewLine
		lObjPrzesylkaEmail.Tresc &= "lub naciśnij jeden z poniższych linków:" & vbNewLine

		lObjPrzesylkaEmail.TrescHtml &= "<p>Aby zagłosować zaloguj się do Internetowej Kartoteki Mieszkańca</p>" & vbNewLine
		lObjPrzesylkaEmail.TrescHtml &= "<a href=""" & lStrHttpAddress & """ target=""_blank"">Logowanie do ELVONIX</a>" & vbNewLine
		lObjPrzesylkaEmail.TrescHtml &= "<p>lub naciśnij jeden z poniższych linków:</p>" & vbNewLine

		'Głos za
		lStr = lStrINetKodLicenseOwner & lStrINetKodEwidencja & Me.PozycjaSlownika.INetUserName
		' Each encrypted value is then URL-encoded. "g" carries the choice, "l" the stored token,
		' "r" the encrypted year and "ps" the encrypted entry Id. The two links differ only in the
		' "g" value.
		lStrGlosZa = lStrHttpAddress & "/glos.aspx?i=" & CUrlTools.EncodeToUrl(lObjSimpleCr.EncryptString(lStr)) & "&g=GLOS_ZA&l=" & CUrlTools.EncodeToUrl(INetLink) & "&r=" & CUrlTools.EncodeToUrl(lObjSimpleCr.EncryptString(LRokEw)) & "&ps=" & CUrlTools.EncodeToUrl(lObjSimpleCr.EncryptString(Me.PozycjaSlownika.Id))
		lStrGlosPrzeciw = lStrHttpAddress & "/glos.aspx?i=" & CUrlTools.EncodeToUrl(lObjSimpleCr.EncryptString(lStr)) & "&g=GLOS_PRZECIW&l=" & CUrlTools.EncodeToUrl(INetLink) & "&r=" & CUrlTools.EncodeToUrl(lObjSimpleCr.EncryptString(LRokEw)) & "&ps=" & CUrlTools.EncodeToUrl(lObjSimpleCr.EncryptString(Me.PozycjaSlownika.Id))

		lObjPrzesylkaEmail.Tresc &= "Głosuję za:" & vbNewLine
		lObjPrzesylkaEmail.Tresc &= lStrGlosZa & vbNewLine
		lObjPrzesylkaEmail.Tresc &= vbNewLine
		lObjPrzesylkaEmail.Tresc &= vbNewLine & "Głosuję przeciw:" & vbNewLine
		lObjPrzesylkaEmail.Tresc &= lStrGlosPrzeciw & vbNewLine
		lObjPrzesylkaEmail.TrescHtml &= "<p><a href=""" & lStrGlosZa & """ target=""_blank"" style=""color: #009933;"">Głosuję za</a></p>" & vbNewLine
		lObjPrzesylkaEmail.TrescHtml &= "<p><a href=""" & lStrGlosPrzeciw & """ target=""_blank"" style=""color: #FF0000;"">Głosuję przeciw</a></p>" & vbNewLine

		' The voting window is printed year-month-day only when the global setting is Yes.
		If lGlobalConfig.GlosEmailDaty = CApp.YesNo.Yes Then
			lObjPrzesylkaEmail.Tresc &= vbNewLine
			lObjPrzesylkaEmail.Tresc &= "Głosy można oddawać od dnia " & Format(CType(Me.Parent, CGlosowanie).DataOd, "yyyy-MM-dd") & " do dnia " & Format(CType(Me.Parent, CGlosowanie).DataDo, "yyyy-MM-dd") & "." & vbNewLine
			lObjPrzesylkaEmail.TrescHtml &= "<p>Głosy można oddawać od dnia " & Format(CType(Me.Parent, CGlosowanie).DataOd, "yyyy-MM-dd") & " do dnia " & Format(CType(Me.Parent, CGlosowanie).DataDo, "yyyy-MM-dd") & ".</p>" & vbNewLine
		End If

		' Custom text is trimmed and added only when it is not blank; in HTML each line break
		' becomes <br>.
		If Trim(lGlobalConfig.GlosEmailTekst) <> "" Then
			lObjPrzesylkaEmail.Tresc &= vbNewLine
			lObjPrzesylkaEmail.Tresc &= Trim(lGlobalConfig.GlosEmailTekst) & vbNewLine
			lObjPrzesylkaEmail.TrescHtml &= "<p>" & Trim(lGlobalConfig.GlosEmailTekst).Replace(vbNewLine, "<br>") & "</p>" & vbNewLine
		End If

		lObjPrzesylkaEmail.Tresc &= vbNewLine
		lObjPrzesylkaEmail.Tresc &= vbNewLine
		' The plain body ends with the user's plain footer and the HTML body with its HTML form.
		lObjPrzesylkaEmail.Tresc &= lObjUser.SmtpStopka
		lObjPrzesylkaEmail.TrescHtml &= "<p>" & lObjUser.SmtpStopkaAsHtml & "</p>"

		lObjPrzesylkaEmail.TrescHtml &= "</div>"
		lObjPrzesylkaEmail.TrescHtml &= "</body>"
		lObjPrzesylkaEmail.TrescHtml &= "</html>"
		Return lRet
	End Function


#Region "INetTyp"
	Public Enum EINetTyp
		Brak = 0
		Elvonix = 1
		Link = 2
	End Enum
#End Region

End Class
