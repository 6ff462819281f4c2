''' <summary>
''' Edits a CFiltrDokumentyPozaksiegowe filter through a form. PVFillForm copies each criterion's
''' on/off flag and values into checkboxes, combos, date pickers and radio buttons. PVFillObject
''' writes them back, storing values only for criteria whose checkbox is ticked. Each criterion
''' checkbox is wired to Chk_CheckedChanged on Load and unwired on Closed, so toggling one reruns
''' PVKlawisze, which enables a criterion's controls only while it is ticked. The security role read
''' in PVFillForm is kept in a field and later decides whether the owner group box is usable.
''' </summary>
Public Class frmFiltrDokumentyPozaksiegowe
    Inherits frmBaseItem

    ''' <summary>
    ''' Starts as a default role object, so PVKlawisze can read AllUsers even if it runs before
    ''' PVFillForm assigns the real role.
    ''' </summary>
    Private mvarUserSecurityRole As CUserSecurityRole = New CUserSecurityRole

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub frmFiltrDokumentyPozaksiegowe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These handlers are attached by hand rather than with Handles, so each one must be
        ' detached again in the Closed handler.
        AddHandler ChkOkresKsiegowy.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkDataDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkTypDokumentow.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkStatusDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        AddHandler ChkOwner.CheckedChanged, AddressOf Chk_CheckedChanged
    End Sub

    Private Sub frmFiltrDokumentyPozaksiegowe_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' This list must mirror the AddHandler calls in Load exactly, or a handler stays attached
        ' to its checkbox.
        RemoveHandler ChkOkresKsiegowy.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkDataDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkTypDokumentow.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkStatusDokumentu.CheckedChanged, AddressOf Chk_CheckedChanged
        RemoveHandler ChkOwner.CheckedChanged, AddressOf Chk_CheckedChanged
    End Sub

    Protected Overrides Sub PVFillForm()
        With CType(Item, CFiltrDokumentyPozaksiegowe)

            '---prawa użytkownika
            mvarUserSecurityRole = ObjApp.CurrentUser.GetUserSecurityRole(CSecurityRoles.eRoleValue.DokumentyPozaksiegowe)
            ' GetUserSecurityRole can yield Nothing here, and falling back to a default object
            ' keeps the AllUsers check in PVKlawisze from failing on a null reference.
            If IsNothing(mvarUserSecurityRole) Then mvarUserSecurityRole = New CUserSecurityRole
            '----

            'okres
            ChkOkresKsiegowy.Checked = .OkresKsiegowy.Is

            'wypełnienie comba i ustalenie defaults
            ObjApp.FillAnyCbo(CboOkresOd, _
                "SELECT Id, Nazwa FROM tbOkresy " & _
                "ORDER BY Rok, Miesiac", _
                New CListItem(.OkresKsiegowy.OkresOd.Id), Nothing)

            'wypełnienie comba i ustalenie defaults
            ObjApp.FillAnyCbo(CboOkresDo, _
                "SELECT Id, Nazwa FROM tbOkresy " & _
                "ORDER BY Rok, Miesiac", _
                New CListItem(.OkresKsiegowy.OkresDo.Id), Nothing)


            'data dokumentu
            ChkDataDokumentu.Checked = .DataDokumentu.Is
            ' The dates are loaded even when the criterion is off, so ticking the checkbox later
            ' shows the last stored range.
            DtDataOd.Value = .DataDokumentu.DataOd
            DtDataDo.Value = .DataDokumentu.DataDo

            'typ dokumentów
            ChkTypDokumentow.Checked = .Typ.Is

            'wypełnienie comba i ustalenie defaults
            ObjApp.FillAnyCbo(CboTypDokumentow, _
                "SELECT Id, Nazwa FROM tbTypyDokumentowPozaksiegowych " & _
                "ORDER BY Nazwa", _
                New CListItem(.Typ.Typ.Id), Nothing)


            'status dokumentu
            ChkStatusDokumentu.Checked = .StatusDokumentu.Is
            ' If the stored value is neither Bufor nor Ksiegi, both buttons stay unchecked, and
            ' PVFillObject would then save Bufor.
            RbStatusBufor.Checked = (.StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor)
            RbStatusKsiegi.Checked = (.StatusDokumentu.Value = CBaseDokument.eStatusType.Ksiegi)

            'właściciel
            ChkOwner.Checked = .Owner.Is

            ' Preselects the owner stored in the filter, or the logged-in user when none is set.
            Dim ownerItem As CListItem
            If .Owner.Is Then
                ownerItem = New CListItem(.Owner.Owner.Id)
            Else
                ' With no owner stored, the combo defaults to the logged-in user, which matters
                ' when the owner group box is disabled by the role check in PVKlawisze.
                ownerItem = New CListItem(ObjApp.Db.CurrentUser.Id)
            End If
            ObjApp.FillAnyCbo(CboOwner, _
                "SELECT Id, Nazwa FROM tbUsers " & _
                "ORDER BY Nazwa", ownerItem, Nothing)

            Text = "Kryteria - dokumenty pozaksięgowe"

        End With
    End Sub

    Protected Overrides Sub PVFillObject()
        With CType(Item, CFiltrDokumentyPozaksiegowe)

            'okres
            .OkresKsiegowy.Is = ChkOkresKsiegowy.Checked
            ' An unticked criterion only clears its Is flag and leaves the previous OkresOd and
            ' OkresDo in the object.
            If ChkOkresKsiegowy.Checked Then
                .OkresKsiegowy.OkresOd = _
                    New COkres(CType(CboOkresOd.SelectedItem, CListItem).Id)
                .OkresKsiegowy.OkresDo = _
                    New COkres(CType(CboOkresDo.SelectedItem, CListItem).Id)
            End If

            'data dokumentu
            .DataDokumentu.Is = ChkDataDokumentu.Checked
            If ChkDataDokumentu.Checked Then
                .DataDokumentu.DataOd = DtDataOd.Value
                .DataDokumentu.DataDo = DtDataDo.Value
            End If

            'typ dokumentow
            .Typ.Is = ChkTypDokumentow.Checked
            If ChkTypDokumentow.Checked Then
                .Typ.Typ = New CTypDokumentuPozaksiegowego( _
                    CType(CboTypDokumentow.SelectedItem, CListItem).Id)
            End If

            'status dokumentu
            .StatusDokumentu.Is = ChkStatusDokumentu.Checked
            If ChkStatusDokumentu.Checked Then
                ' Any state other than Ksiegi checked, including neither button checked, is saved
                ' as Bufor.
                If RbStatusKsiegi.Checked Then
                    .StatusDokumentu.Value = CBaseDokument.eStatusType.Ksiegi
                Else
                    .StatusDokumentu.Value = CBaseDokument.eStatusType.Bufor
                End If
            End If

            'owners
            .Owner.Is = ChkOwner.Checked
            ' The owner value is taken from the combo even when the group box was disabled, so a
            ' restricted user saves the preselected owner.
            If ChkOwner.Checked Then
                .Owner.Owner = New CUser(CType(CboOwner.SelectedItem, CListItem).Id)
            End If

        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        ' The base class runs first, then each criterion's inputs follow their checkbox state.
        MyBase.PVKlawisze()

        CboOkresOd.Enabled = ChkOkresKsiegowy.Checked
        CboOkresDo.Enabled = ChkOkresKsiegowy.Checked

        DtDataOd.Enabled = ChkDataDokumentu.Checked
        DtDataDo.Enabled = ChkDataDokumentu.Checked

        CboTypDokumentow.Enabled = ChkTypDokumentow.Checked

        RbStatusBufor.Enabled = ChkStatusDokumentu.Checked
        RbStatusKsiegi.Enabled = ChkStatusDokumentu.Checked

        CboOwner.Enabled = ChkOwner.Checked
        ' This is independent of ChkOwner: when AllUsers is not Yes, the whole owner group is
        ' locked regardless of the checkbox.
        GBoxOwner.Enabled = (mvarUserSecurityRole.AllUsers = CApp.YesNo.Yes)
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bRes As Boolean = True

        With CType(Item, CFiltrDokumentyPozaksiegowe)
            ' Validity rests entirely on the filter's own Is property, so the initial True is
            ' always overwritten.
            bRes = .Is
        End With

        Return New CRet(bRes)
    End Function

    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Every criterion checkbox shares this handler, so any toggle refreshes the enabled state
        ' of all inputs at once.
        PVKlawisze()
    End Sub

End Class
