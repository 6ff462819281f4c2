' Shows the opening-balance ledger entries of one account for one period in a read-only grid, and
' opens or creates the accounting document behind a row. The base grid form drives the work: it
' reads the query from PVSqlCommand, the columns from PVFillDataGridColumns and the row's document
' from PVGetDbItem. The matching edit form comes from PVGetFormDbItem. All of these read the
' shared filter, which holds a period and an account and is set by Load if nothing assigned it
' earlier. Whether editing and the Add and Delete buttons are enabled depends on the status of the
' filter's period.
Imports System.Windows.Forms

Public NotInheritable Class frmBoRozrach
    Inherits frmBaseDataGrid

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds a new query on every read, limited to the filter's account. Single quotes are
    ''' doubled, so 20'1 becomes '20''1', and appending "" turns Nothing into an empty string. Each
    ''' read also refreshes the window caption.
    ''' </summary>
    Protected Overrides ReadOnly Property PVSqlCommand() As CSqlCommand
        Get
            Dim LObjSQLCommand As New CSqlCommand
            Dim LObjFiltr As CFiltrBoRozrach = Me.Filtr
            LObjSQLCommand.Command = "SELECT IdDokumentu AS Id, NrKsiegowy, DataDokumentu, NrDokumentu, KwotaWn, KwotaMa "

            LObjSQLCommand.From = " FROM V_DOKUMENTY_KSIEGOWE_ZAPISY "
            LObjSQLCommand.WhereItems.Add("NrKonta = '" & Replace(LObjFiltr.Konto.NrKonta & "", "'", "''") & "'")

            Me.SetCaptionText("Dokumenty bilansu otwarcia " & LObjFiltr.Okres.Rok & " konta " & LObjFiltr.Konto.NrKonta & " - " & LObjFiltr.Konto.Nazwa)
            Return LObjSQLCommand
        End Get
    End Property

    ''' <summary>
    ''' Lays out five columns and starts the grid as not editable. PVKlawisze can later turn editing
    ''' on when the period is open.
    ''' </summary>
    Protected Overrides Sub PVFillDataGridColumns(lObjColumns As CFormDataGridColumns)
        lObjColumns.Add(New CFormDataGridColumn("DataDokumentu", "Data dokumentu", 100, HorizontalAlignment.Left, "yyyy-MM-dd", True))
        lObjColumns.Add(New CFormDataGridColumn("NrKsiegowy", "Nr księgowy", 150, HorizontalAlignment.Left, "", True))
        lObjColumns.Add(New CFormDataGridColumn("NrDokumentu", "Nr dokumentu", 150, HorizontalAlignment.Left, "", False))
        lObjColumns.Add(New CFormDataGridColumn("KwotaWn", "Kwota wn", 100, HorizontalAlignment.Right, "### ### ##0.00", False))
        lObjColumns.Add(New CFormDataGridColumn("KwotaMa", "Kwota ma", 100, HorizontalAlignment.Right, "### ### ##0.00", False))
        Me.DtGrid.FullRowSelect = True
        Me.DtGrid.IsEditable = False

    End Sub

    ''' <summary>
    ''' Runs the base toolbar logic first and then overrides it. Editing and Add are allowed only
    ''' while the period status is Otwarty. Open needs a current row, meaning an index of 0 or more,
    ''' and Delete needs both conditions.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim LObjFiltr As CFiltrBoRozrach = Me.Filtr
        MyBase.PVKlawisze()
        Me.SetCaptionText("Dokumenty bilansu otwarcia " & LObjFiltr.Okres.Rok & " konta " & LObjFiltr.Konto.NrKonta & " - " & LObjFiltr.Konto.Nazwa)
        If Not IsNothing(LObjFiltr) Then
            Me.DtGrid.IsEditable = (LObjFiltr.Okres.Status = COkres.StatusOkresu.Otwarty)
            Me.IsEditable = (LObjFiltr.Okres.Status = COkres.StatusOkresu.Otwarty)
        End If

        Me.PVSetEnabledToolStripItem(eToolStripItemType.Add, LObjFiltr.Okres.Status = COkres.StatusOkresu.Otwarty)
        Me.PVSetEnabledToolStripItem(eToolStripItemType.Open, Me.DtGrid.CurrentRowIndex >= 0)
        Me.PVSetEnabledToolStripItem(eToolStripItemType.Delete, LObjFiltr.Okres.Status = COkres.StatusOkresu.Otwarty And Me.DtGrid.CurrentRowIndex >= 0)
    End Sub

    ''' <summary>
    ''' Assigns Text only when it differs, because both PVSqlCommand and PVKlawisze call this again
    ''' and again with the same caption.
    ''' </summary>
    Private Sub SetCaptionText(lStrText As String)
        If Me.Text <> lStrText Then
            Me.Text = lStrText
        End If
    End Sub

    Private Sub frmBoRozrach_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If no filter was assigned before Load, it falls back to the user's configured
        ' opening-balance period and an empty account.
        If IsNothing(Filtr) Then Me.Filtr = New CFiltrBoRozrach(ObjApp.CurrentUser.Config.Okres.OkresBo, New CKonto)
    End Sub

    Protected Overrides Sub PVButtonClick(lStrButtonTag As String)

        Dim LObjFiltr As CFiltrBoRozrach = Me.Filtr
        Dim LObjRet As New CRet

        ' Lets pending window messages run before the button is handled.
        Application.DoEvents()
        Select Case lStrButtonTag
            Case "OPEN"
                MyBase.PVButtonClick(lStrButtonTag)
                ' After the base class opens the item form, focus moves to its "ListVPozycje"
                ' control. The cast holds because PVGetFormDbItem returns frmDokumentKsiegowy.
                If Not IsNothing(FrmDbItem) Then CType(FrmDbItem, frmDokumentKsiegowy).PVSetFocus("ListVPozycje")
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub

    Protected Overrides Function PVGetFormDbItem(Optional DbItem As CBaseDbObject = Nothing) As frmBaseDbItem
        Return New frmDokumentKsiegowy
    End Function

    ''' <summary>
    ''' A positive tag Id loads the existing document and stamps it with the filter's account
    ''' number. Zero or a negative Id builds a new opening-balance document, which is Nothing when
    ''' no Bo register exists.
    ''' </summary>
    Protected Overrides Function PVGetDbItem(lObjTag As CTag) As CBaseDbObject
        Dim LObjFiltr As CFiltrBoRozrach = Me.Filtr
        Dim LObjDokument As New CDokumentKsiegowy

        If lObjTag.Id > 0 Then
            LObjDokument.Fill(lObjTag.Id)
            LObjDokument.NrKontaBo = LObjFiltr.Konto.NrKonta
        Else
            LObjDokument = CreateNewDokumentBo(LObjFiltr.Konto)
        End If

        Return LObjDokument

    End Function
    ''' <summary>
    ''' Returns Nothing after a message if no document register has the Bo role. Otherwise the new
    ''' document is dated on the period's first day, numbered "BO " plus the year, and given one
    ''' item holding one entry on the account.
    ''' </summary>
    Private Function CreateNewDokumentBo(lObjKonto As CKonto) As CDokumentKsiegowy

        Dim LObjDokument As New CDokumentKsiegowy
        Dim LObjPozycja As CPozycjaDokumentu
        Dim LObjZapis As CZapisKsiegowy
        Dim LObjFiltr As CFiltrBoRozrach = Me.Filtr

        If IsNothing(ObjApp.RejestryDokumentow.GetItemByRole(CRejestrDokumentow.eRole.Bo)) Then
            MsgBox("Nie określono rejestru dokumentów dla bilansu otwarcia", MsgBoxStyle.OkOnly, Application.ProductName)
            Return Nothing
        End If

        LObjDokument.DataDokumentu = LObjFiltr.Okres.MinDate()
        LObjDokument.DataZdarzenia = LObjFiltr.Okres.MinDate()
        LObjDokument.DataWprowadzenia = ObjApp.DataSystemowa
        LObjDokument.NrDokumentu = "BO " & LObjFiltr.Okres.Rok
        LObjDokument.Okres = New COkres(LObjFiltr.Okres.Id)
        LObjDokument.RejestrDokumentow = New CRejestrDokumentow(ObjApp.RejestryDokumentow.GetItemByRole(CRejestrDokumentow.eRole.Bo).Id)
        LObjDokument.TerminPlatnosci = ObjApp.DataSystemowa
        LObjDokument.Tresc = "Bilans otwarcia konta: " & lObjKonto.NrKonta
        LObjDokument.NrKontaBo = lObjKonto.NrKonta
        LObjPozycja = New CPozycjaDokumentu
        LObjPozycja.Opis = "BO " & LObjFiltr.Okres.Rok
        LObjDokument.Pozycje.Add(LObjPozycja)
        LObjZapis = New CZapisKsiegowy
        ' A dictionary-item account passes its dictionary item Id, and any other account passes 0.
        If lObjKonto.TypKonta = CBaseKonto.eTypKonta.PozycjaSlownika Then
            LObjZapis.Konto = New CKonto(lObjKonto.Id, lObjKonto.PozycjaSlownika.Id)
        Else
            LObjZapis.Konto = New CKonto(lObjKonto.Id, 0)
        End If
        LObjDokument.Pozycje.Item(0).Zapisy.Add(LObjZapis)

        Return LObjDokument
    End Function

    ''' <summary>
    ''' Access to this form is checked against the Bo security role.
    ''' </summary>
    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.Bo)
    End Function

End Class
