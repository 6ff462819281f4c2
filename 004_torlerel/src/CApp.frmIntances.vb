Partial Public Class CApp

    ''' <summary>
    ''' Checks the current user's SMTP settings first. If that check fails, its result is returned
    ''' and nothing is sent.
    ''' </summary>
    Friend Function SendEmailMessage(lObjEmailMessage As CEmailMessage) As CRet
        ' This new CRet is replaced by the result of SmtpCfgIsOk on the next step, so the caller
        ' never receives it in its default state.
        Dim lObjRet As New CRet
        Dim lObjSmtp As New CSmtpTools
        ' CurrentUser is read before anything else, so it must be set before this method is
        ' called.
        lObjRet = CurrentUser.SmtpCfgIsOk
        If lObjRet.BResult = True Then
            ' When the settings check passes, the CRet from Send replaces the check result, so
            ' BResult then reports the send itself; YesNo.Yes is passed unchanged as Send's second
            ' argument.
            lObjRet = lObjSmtp.Send(lObjEmailMessage, YesNo.Yes)
        End If
        ' Drops only the local reference; CSmtpTools is not disposed here.
        lObjSmtp = Nothing
        Return lObjRet
    End Function

#Region "Forms"

    ''' <summary>
    ''' A plain reference to the main window, set from outside. ResetValues does not clear it.
    ''' </summary>
    Friend Property FrmMdi() As FrmMain
        Get
            ' Returns Nothing until some caller has assigned the main window through the setter.
            FrmMdi = mvarFrmMdi
        End Get
        Set(ByVal value As FrmMain)
            ' The value is stored without any check, so assigning Nothing clears the reference.
            mvarFrmMdi = value
        End Set
    End Property

    ''' <summary>
    ''' Single-instance window: the same form is returned while it exists, and a new one is created
    ''' once the previous one has been disposed. The form is not shown here; the caller shows it.
    ''' </summary>
    Friend ReadOnly Property FrmAbout() As frmAbout
        Get
            ' Nothing must be tested before IsDisposed, because reading IsDisposed on a Nothing
            ' reference would throw a NullReferenceException; both branches build the same fresh
            ' form.
            If mvarFrmAbout Is Nothing Then
                mvarFrmAbout = New frmAbout
            ElseIf mvarFrmAbout.IsDisposed Then
                mvarFrmAbout = New frmAbout
            End If
            ' When neither condition holds, the cached form is returned with whatever state the
            ' user left in it.
            FrmAbout = mvarFrmAbout
        End Get
    End Property

    ''' <summary>
    ''' Same single-instance rule as FrmAbout, with no setup after construction; ResetValues drops
    ''' the field on a switch.
    ''' </summary>
    Friend ReadOnly Property FrmLicense() As frmLicense
        Get
            If mvarFrmLicense Is Nothing Then
                mvarFrmLicense = New frmLicense
            ElseIf mvarFrmLicense.IsDisposed Then
                mvarFrmLicense = New frmLicense
            End If
            FrmLicense = mvarFrmLicense
        End Get
    End Property

    ''' <summary>
    ''' Same pattern as FrmLicense; this getter gives the form no filter or data.
    ''' </summary>
    Friend ReadOnly Property FrmLicenseOwner() As frmLicenseOwner
        Get
            If mvarFrmLicenseOwner Is Nothing Then
                mvarFrmLicenseOwner = New frmLicenseOwner
            ElseIf mvarFrmLicenseOwner.IsDisposed Then
                mvarFrmLicenseOwner = New frmLicenseOwner
            End If
            FrmLicenseOwner = mvarFrmLicenseOwner
        End Get
    End Property

    ''' <summary>
    ''' Cleared by ResetValues like most windows here, so an ewidencja switch gives a new instance
    ''' on the next read.
    ''' </summary>
    Friend ReadOnly Property fEwidencje() As frmEwidencje
        Get
            If mvarfEwidencje Is Nothing Then
                mvarfEwidencje = New frmEwidencje
            ElseIf mvarfEwidencje.IsDisposed Then
                mvarfEwidencje = New frmEwidencje
            End If
            fEwidencje = mvarfEwidencje
        End Get
    End Property

    ''' <summary>
    ''' Created bare, with no filter and no list load, and dropped by ResetValues.
    ''' </summary>
    Friend ReadOnly Property fINetCfg() As frmINetCfg
        Get
            If mvarfINetCfg Is Nothing Then
                mvarfINetCfg = New frmINetCfg
            ElseIf mvarfINetCfg.IsDisposed Then
                mvarfINetCfg = New frmINetCfg
            End If
            fINetCfg = mvarfINetCfg
        End Get
    End Property

    ''' <summary>
    ''' Same bare pattern as fINetCfg; any content the window shows comes from the form itself.
    ''' </summary>
    Friend ReadOnly Property fDokZewnCfg() As frmDokZewnCfg
        Get
            If mvarfDokZewnCfg Is Nothing Then
                mvarfDokZewnCfg = New frmDokZewnCfg
            ElseIf mvarfDokZewnCfg.IsDisposed Then
                mvarfDokZewnCfg = New frmDokZewnCfg
            End If
            fDokZewnCfg = mvarfDokZewnCfg
        End Get
    End Property

    ''' <summary>
    ''' PVFillForm runs only when a new form is created; a reused window keeps its current content.
    ''' </summary>
    Friend ReadOnly Property FrmPlanKont() As frmPlanKont
        Get
            If mvarFrmPlanKont Is Nothing Then
                mvarFrmPlanKont = New frmPlanKont
                ' PVFillForm runs before the getter returns, so a caller that shows the form sees
                ' content straight away.
                mvarFrmPlanKont.PVFillForm()
            ElseIf mvarFrmPlanKont.IsDisposed Then
                mvarFrmPlanKont = New frmPlanKont
                mvarFrmPlanKont.PVFillForm()
            End If
            FrmPlanKont = mvarFrmPlanKont
        End Get
    End Property

    ''' <summary>
    ''' The filter is created only with the form, so a reused window keeps whatever filter the user
    ''' set.
    ''' </summary>
    Friend ReadOnly Property fKontaKsZnacznikiJPK() As FrmKontaKsZnacznikiJpk
        Get
            If mvarfKontaKsZnacznikiJpk Is Nothing Then
                mvarfKontaKsZnacznikiJpk = New FrmKontaKsZnacznikiJpk
                ' The filter is assigned right after construction, so no caller receives this form
                ' with Filtr unset.
                mvarfKontaKsZnacznikiJpk.Filtr = New CFiltrKontaKsZnacznikiJpk
            ElseIf mvarfKontaKsZnacznikiJpk.IsDisposed Then
                mvarfKontaKsZnacznikiJpk = New FrmKontaKsZnacznikiJpk
                mvarfKontaKsZnacznikiJpk.Filtr = New CFiltrKontaKsZnacznikiJpk
            End If
            fKontaKsZnacznikiJPK = mvarfKontaKsZnacznikiJpk
        End Get
    End Property

    Friend ReadOnly Property fPlanKontPoza() As frmPlanKontPoza
        Get
            If mvarfPlanKontPoza Is Nothing Then
                mvarfPlanKontPoza = New frmPlanKontPoza
                ' Filled once with PVFillForm at creation, as FrmPlanKont is; a reused window is
                ' not refilled.
                mvarfPlanKontPoza.PVFillForm()
            ElseIf mvarfPlanKontPoza.IsDisposed Then
                mvarfPlanKontPoza = New frmPlanKontPoza
                mvarfPlanKontPoza.PVFillForm()
            End If
            fPlanKontPoza = mvarfPlanKontPoza
        End Get
    End Property

    ''' <summary>
    ''' RefreshListV("", 0) loads the list once, at creation. Reading the property again for an
    ''' existing window does not refresh it.
    ''' </summary>
    Friend ReadOnly Property fSekcjeSprFinPoza() As frmSekcjeSprFinPoza
        Get
            If mvarfSekcjeSprFinPoza Is Nothing Then
                mvarfSekcjeSprFinPoza = New frmSekcjeSprFinPoza
                mvarfSekcjeSprFinPoza.RefreshListV("", 0)
            ElseIf mvarfSekcjeSprFinPoza.IsDisposed Then
                mvarfSekcjeSprFinPoza = New frmSekcjeSprFinPoza
                mvarfSekcjeSprFinPoza.RefreshListV("", 0)
            End If
            fSekcjeSprFinPoza = mvarfSekcjeSprFinPoza
        End Get
    End Property

    Friend ReadOnly Property fGrupyCechZapisow() As frmGrupyCechZapisow
        Get
            If mvarfGrupyCechZapisow Is Nothing Then
                mvarfGrupyCechZapisow = New frmGrupyCechZapisow
                ' The list is loaded once, with RefreshListV("", 0), when the form is created; the
                ' meaning of the two arguments lies in the form.
                mvarfGrupyCechZapisow.RefreshListV("", 0)
            ElseIf mvarfGrupyCechZapisow.IsDisposed Then
                mvarfGrupyCechZapisow = New frmGrupyCechZapisow
                mvarfGrupyCechZapisow.RefreshListV("", 0)
            End If
            fGrupyCechZapisow = mvarfGrupyCechZapisow
        End Get
    End Property

    ''' <summary>
    ''' The Kraje list is cleared only by ResetCollections and this window only by ResetValues; an
    ''' ewidencja switch runs both, so both are rebuilt on their next read.
    ''' </summary>
    Friend ReadOnly Property FrmKraje() As frmKraje
        Get
            If mvarFrmKraje Is Nothing Then
                mvarFrmKraje = New frmKraje
                mvarFrmKraje.RefreshListV("", 0)
            ElseIf mvarFrmKraje.IsDisposed Then
                mvarFrmKraje = New frmKraje
                mvarFrmKraje.RefreshListV("", 0)
            End If
            FrmKraje = mvarFrmKraje
        End Get
    End Property

    ''' <summary>
    ''' Loaded once at creation; reading the property again returns the same list as first loaded.
    ''' </summary>
    Friend ReadOnly Property FrmFormatyWbCsv() As FrmFormatyWbCsv
        Get
            If mvarFrmFormatyWbCsv Is Nothing Then
                mvarFrmFormatyWbCsv = New FrmFormatyWbCsv
                mvarFrmFormatyWbCsv.RefreshListV("", 0)
            ElseIf mvarFrmFormatyWbCsv.IsDisposed Then
                mvarFrmFormatyWbCsv = New FrmFormatyWbCsv
                mvarFrmFormatyWbCsv.RefreshListV("", 0)
            End If
            FrmFormatyWbCsv = mvarFrmFormatyWbCsv
        End Get
    End Property


    ''' <summary>
    ''' The property name is singular and the form type plural; both refer to the same cached field.
    ''' </summary>
    Friend ReadOnly Property FrmOpisyPozycjiDokumentu() As frmOpisyPozycjiDokumentow
        Get
            If mvarFrmOpisyPozycjiDokumentu Is Nothing Then
                mvarFrmOpisyPozycjiDokumentu = New frmOpisyPozycjiDokumentow
                mvarFrmOpisyPozycjiDokumentu.RefreshListV("", 0)
            ElseIf mvarFrmOpisyPozycjiDokumentu.IsDisposed Then
                mvarFrmOpisyPozycjiDokumentu = New frmOpisyPozycjiDokumentow
                mvarFrmOpisyPozycjiDokumentu.RefreshListV("", 0)
            End If
            FrmOpisyPozycjiDokumentu = mvarFrmOpisyPozycjiDokumentu
        End Get
    End Property

    ''' <summary>
    ''' The window is dropped by ResetValues, while the SposobyZaplaty list field is dropped by both
    ''' resets.
    ''' </summary>
    Friend ReadOnly Property FrmSposobyZaplaty() As frmSposobyZaplaty
        Get
            If mvarFrmSposobyZaplaty Is Nothing Then
                mvarFrmSposobyZaplaty = New frmSposobyZaplaty
                mvarFrmSposobyZaplaty.RefreshListV("", 0)
            ElseIf mvarFrmSposobyZaplaty.IsDisposed Then
                mvarFrmSposobyZaplaty = New frmSposobyZaplaty
                mvarFrmSposobyZaplaty.RefreshListV("", 0)
            End If
            FrmSposobyZaplaty = mvarFrmSposobyZaplaty
        End Get
    End Property

    ''' <summary>
    ''' Backed by mvarDokumentyElvonix, which ResetValues clears along with the collections.
    ''' </summary>
    Friend ReadOnly Property FrmDokumentyElvonix() As frmDokumentyElvonix
        Get
            If mvarDokumentyElvonix Is Nothing Then
                mvarDokumentyElvonix = New frmDokumentyElvonix
                ' Loaded with RefreshListV("", 0) at creation, in the same way as the dictionary
                ' windows.
                mvarDokumentyElvonix.RefreshListV("", 0)
            ElseIf mvarDokumentyElvonix.IsDisposed Then
                mvarDokumentyElvonix = New frmDokumentyElvonix
                mvarDokumentyElvonix.RefreshListV("", 0)
            End If
            FrmDokumentyElvonix = mvarDokumentyElvonix
        End Get
    End Property

    ''' <summary>
    ''' The window is dropped by ResetValues; the RodzajeOdsetek list field is dropped by both
    ''' resets.
    ''' </summary>
    Friend ReadOnly Property FrmRodzajeOdsetek() As frmRodzajeOdsetek
        Get
            If mvarFrmRodzajeOdsetek Is Nothing Then
                mvarFrmRodzajeOdsetek = New frmRodzajeOdsetek
                mvarFrmRodzajeOdsetek.RefreshListV("", 0)
            ElseIf mvarFrmRodzajeOdsetek.IsDisposed Then
                mvarFrmRodzajeOdsetek = New frmRodzajeOdsetek
                mvarFrmRodzajeOdsetek.RefreshListV("", 0)
            End If
            FrmRodzajeOdsetek = mvarFrmRodzajeOdsetek
        End Get
    End Property

    ''' <summary>
    ''' Both this window and the Okresy list are cleared only by ResetValues, so ResetCollections on
    ''' its own leaves them as they are.
    ''' </summary>
    Friend ReadOnly Property FrmOkresy() As frmOkresy
        Get
            If mvarFrmOkresy Is Nothing Then
                mvarFrmOkresy = New frmOkresy
                mvarFrmOkresy.RefreshListV("", 0)
            ElseIf mvarFrmOkresy.IsDisposed Then
                mvarFrmOkresy = New frmOkresy
                mvarFrmOkresy.RefreshListV("", 0)
            End If
            FrmOkresy = mvarFrmOkresy
        End Get
    End Property

    ''' <summary>
    ''' The window is cleared by ResetValues and the RejestryDokumentow list by both resets.
    ''' </summary>
    Friend ReadOnly Property FrmRejestryDokumentow() As frmRejestryDokumentow
        Get
            If mvarFrmRejestryDokumentow Is Nothing Then
                mvarFrmRejestryDokumentow = New frmRejestryDokumentow
                mvarFrmRejestryDokumentow.RefreshListV("", 0)
            ElseIf mvarFrmRejestryDokumentow.IsDisposed Then
                mvarFrmRejestryDokumentow = New frmRejestryDokumentow
                mvarFrmRejestryDokumentow.RefreshListV("", 0)
            End If
            FrmRejestryDokumentow = mvarFrmRejestryDokumentow
        End Get
    End Property

    ''' <summary>
    ''' The RejestryVat list is cleared only by ResetCollections, while this window is cleared only
    ''' by ResetValues.
    ''' </summary>
    Friend ReadOnly Property FrmRejestryVat() As frmRejestryVat
        Get
            If mvarFrmRejestryVat Is Nothing Then
                mvarFrmRejestryVat = New frmRejestryVat
                mvarFrmRejestryVat.RefreshListV("", 0)
            ElseIf mvarFrmRejestryVat.IsDisposed Then
                mvarFrmRejestryVat = New frmRejestryVat
                mvarFrmRejestryVat.RefreshListV("", 0)
            End If
            FrmRejestryVat = mvarFrmRejestryVat
        End Get
    End Property

    ''' <summary>
    ''' Same list-once pattern; the StawkiVat list behind it is cleared by both resets.
    ''' </summary>
    Friend ReadOnly Property fStawkiVat() As frmStawkiVat
        Get
            If mvarfStawkiVat Is Nothing Then
                mvarfStawkiVat = New frmStawkiVat
                mvarfStawkiVat.RefreshListV("", 0)
            ElseIf mvarfStawkiVat.IsDisposed Then
                mvarfStawkiVat = New frmStawkiVat
                mvarfStawkiVat.RefreshListV("", 0)
            End If
            fStawkiVat = mvarfStawkiVat
        End Get
    End Property

    ''' <summary>
    ''' Same list-once pattern; the TypyVat list is cleared by both resets.
    ''' </summary>
    Friend ReadOnly Property fTypyVat() As frmTypyVat
        Get
            If mvarfTypyVat Is Nothing Then
                mvarfTypyVat = New frmTypyVat
                mvarfTypyVat.RefreshListV("", 0)
            ElseIf mvarfTypyVat.IsDisposed Then
                mvarfTypyVat = New frmTypyVat
                mvarfTypyVat.RefreshListV("", 0)
            End If
            fTypyVat = mvarfTypyVat
        End Get
    End Property

    ''' <summary>
    ''' Both this window and the Users list are cleared by ResetValues, so a switch rebuilds them
    ''' together.
    ''' </summary>
    Friend ReadOnly Property FrmUsers() As frmUsers
        Get
            If mvarFrmUsers Is Nothing Then
                mvarFrmUsers = New frmUsers
                mvarFrmUsers.RefreshListV("", 0)
            ElseIf mvarFrmUsers.IsDisposed Then
                mvarFrmUsers = New frmUsers
                mvarFrmUsers.RefreshListV("", 0)
            End If
            FrmUsers = mvarFrmUsers
        End Get
    End Property

    ''' <summary>
    ''' The filter captures DataSystemowa and the current period when the form is created. Later
    ''' changes to either do not reach a window that is already open.
    ''' </summary>
    Friend ReadOnly Property FrmDokumentyKsiegowe() As frmDokumentyKsiegowe
        Get
            If mvarFrmDokumentyKsiegowe Is Nothing Then
                mvarFrmDokumentyKsiegowe = New frmDokumentyKsiegowe
                ' CurrentUser and its Config are read here, so both must be set before the first
                ' read of this property.
                mvarFrmDokumentyKsiegowe.Filtr = New CFiltrDokumentyKsiegowe(DataSystemowa, CurrentUser.Config.Okres)
            ElseIf mvarFrmDokumentyKsiegowe.IsDisposed Then
                mvarFrmDokumentyKsiegowe = New frmDokumentyKsiegowe
                mvarFrmDokumentyKsiegowe.Filtr = New CFiltrDokumentyKsiegowe(DataSystemowa, CurrentUser.Config.Okres)
            End If
            FrmDokumentyKsiegowe = mvarFrmDokumentyKsiegowe
        End Get
    End Property
    ''' <summary>
    ''' Starts with a default filter; this property triggers no list load.
    ''' </summary>
    Friend ReadOnly Property fDokumentyKsef() As FrmDokumentyKsef
        Get
            If mvarfDokumentyKsef Is Nothing Then
                mvarfDokumentyKsef = New FrmDokumentyKsef
                ' CFiltrDokumentyKsef is built with no arguments, so unlike FrmDokumentyKsiegowe
                ' the starting filter does not depend on the current date or period.
                mvarfDokumentyKsef.Filtr = New CFiltrDokumentyKsef
            ElseIf mvarfDokumentyKsef.IsDisposed Then
                mvarfDokumentyKsef = New FrmDokumentyKsef
                mvarfDokumentyKsef.Filtr = New CFiltrDokumentyKsef
            End If
            fDokumentyKsef = mvarfDokumentyKsef
        End Get
    End Property
    ''' <summary>
    ''' As with fDokumentyKsef: a default filter and no list load here.
    ''' </summary>
    Friend ReadOnly Property fZadaniaKsef() As FrmZadaniaKsef
        Get
            If mvarfZadaniaKsef Is Nothing Then
                mvarfZadaniaKsef = New FrmZadaniaKsef
                ' The argument-free filter means the task list does not start from the current
                ' period either.
                mvarfZadaniaKsef.Filtr = New CFiltrZadaniaKsef
            ElseIf mvarfZadaniaKsef.IsDisposed Then
                mvarfZadaniaKsef = New FrmZadaniaKsef
                mvarfZadaniaKsef.Filtr = New CFiltrZadaniaKsef
            End If
            fZadaniaKsef = mvarfZadaniaKsef
        End Get
    End Property

    ''' <summary>
    ''' The filter must be assigned before FillDataGrid, which loads the grid for
    ''' CurrentUser.Config.Okres.OkresBo.
    ''' </summary>
    Friend ReadOnly Property FrmBo() As frmBo
        Get
            If mvarFrmBo Is Nothing Then
                mvarFrmBo = New frmBo
                ' OkresBo is read from the current period at creation, so a reused window keeps
                ' the opening-balance period it was built with.
                mvarFrmBo.Filtr = New CFiltrBo2(CurrentUser.Config.Okres.OkresBo)
                ' The grid is filled inside the getter, so the first read of FrmBo does the
                ' loading work before the caller shows the form.
                mvarFrmBo.FillDataGrid()
            ElseIf mvarFrmBo.IsDisposed Then
                mvarFrmBo = New frmBo
                mvarFrmBo.Filtr = New CFiltrBo2(CurrentUser.Config.Okres.OkresBo)
                mvarFrmBo.FillDataGrid()
            End If
            FrmBo = mvarFrmBo
        End Get
    End Property

#Region "Konta"
    ''' <summary>
    ''' The current period is passed as both start and end, with an empty CKonto, so the window
    ''' opens on a single period and no account.
    ''' </summary>
    Friend ReadOnly Property fKartotekaKonta() As frmKartotekaKonta
        Get
            If mvarfKartotekaKonta Is Nothing Then
                mvarfKartotekaKonta = New frmKartotekaKonta
                ' DataSystemowa is captured too; with the current period P, the filter starts on
                ' an empty account over the range P to P.
                mvarfKartotekaKonta.Filtr = New CFiltrKartotekaKonta(New CKonto, DataSystemowa, CurrentUser.Config.Okres, CurrentUser.Config.Okres)
            ElseIf mvarfKartotekaKonta.IsDisposed Then
                mvarfKartotekaKonta = New frmKartotekaKonta
                mvarfKartotekaKonta.Filtr = New CFiltrKartotekaKonta(New CKonto, DataSystemowa, CurrentUser.Config.Okres, CurrentUser.Config.Okres)
            End If
            fKartotekaKonta = mvarfKartotekaKonta
        End Get
    End Property
#End Region

    ''' <summary>
    ''' The current period is passed as both start and end, so the window opens on a single period.
    ''' </summary>
    Friend ReadOnly Property fKartotekaCechZapisow() As frmKartotekaCechZapisow
        Get
            If mvarfKartotekaCechZapisow Is Nothing Then
                mvarfKartotekaCechZapisow = New frmKartotekaCechZapisow
                ' Both arguments are the same object, CurrentUser.Config.Okres, so start and end
                ' refer to one COkres instance.
                mvarfKartotekaCechZapisow.Filtr = New CFiltrKartotekaCechy(CurrentUser.Config.Okres, CurrentUser.Config.Okres)
            ElseIf mvarfKartotekaCechZapisow.IsDisposed Then
                mvarfKartotekaCechZapisow = New frmKartotekaCechZapisow
                mvarfKartotekaCechZapisow.Filtr = New CFiltrKartotekaCechy(CurrentUser.Config.Okres, CurrentUser.Config.Okres)
            End If
            fKartotekaCechZapisow = mvarfKartotekaCechZapisow
        End Get
    End Property

    ''' <summary>
    ''' Same single-period range as fKartotekaKonta, with an empty CKontoPozaksiegowe.
    ''' </summary>
    Friend ReadOnly Property fKartotekaKontaPoza() As frmKartotekaKontaPoza
        Get
            If mvarfKartotekaKontaPoza Is Nothing Then
                mvarfKartotekaKontaPoza = New frmKartotekaKontaPoza
                ' Unlike fKartotekaKonta, no DataSystemowa is passed; only the account and the two
                ' period bounds.
                mvarfKartotekaKontaPoza.Filtr = New CFiltrKartotekaKontaPoza(New CKontoPozaksiegowe, CurrentUser.Config.Okres, CurrentUser.Config.Okres)
            ElseIf mvarfKartotekaKontaPoza.IsDisposed Then
                mvarfKartotekaKontaPoza = New frmKartotekaKontaPoza
                mvarfKartotekaKontaPoza.Filtr = New CFiltrKartotekaKontaPoza(New CKontoPozaksiegowe, CurrentUser.Config.Okres, CurrentUser.Config.Okres)
            End If
            fKartotekaKontaPoza = mvarfKartotekaKontaPoza
        End Get
    End Property

    ''' <summary>
    ''' New COkres(Id) builds a separate period object from the Id, so the filter does not share the
    ''' instance held in CurrentUser.Config.
    ''' </summary>
    Friend ReadOnly Property fObrotyCechZapisow() As frmObrotyCechZapisow
        Get
            If mvarfObrotyCechZapisow Is Nothing Then
                mvarfObrotyCechZapisow = New frmObrotyCechZapisow
                mvarfObrotyCechZapisow.Filtr = New CFiltrObrotyCechZapisow(New COkres(CurrentUser.Config.Okres.Id))
            ElseIf mvarfObrotyCechZapisow.IsDisposed Then
                mvarfObrotyCechZapisow = New frmObrotyCechZapisow
                mvarfObrotyCechZapisow.Filtr = New CFiltrObrotyCechZapisow(New COkres(CurrentUser.Config.Okres.Id))
            End If
            fObrotyCechZapisow = mvarfObrotyCechZapisow
        End Get
    End Property

    ''' <summary>
    ''' Also builds a separate COkres from the current period Id.
    ''' </summary>
    Friend ReadOnly Property fObrotySalda() As frmObrotySalda
        Get
            If mvarfObrotySalda Is Nothing Then
                mvarfObrotySalda = New frmObrotySalda
                mvarfObrotySalda.Filtr = New CFiltrObrotySalda(New COkres(CurrentUser.Config.Okres.Id))
            ElseIf mvarfObrotySalda.IsDisposed Then
                mvarfObrotySalda = New frmObrotySalda
                mvarfObrotySalda.Filtr = New CFiltrObrotySalda(New COkres(CurrentUser.Config.Okres.Id))
            End If
            fObrotySalda = mvarfObrotySalda
        End Get
    End Property

    Friend ReadOnly Property fSaldaKontPoza() As frmSaldaKontPoza
        Get
            If mvarfSaldaKontPoza Is Nothing Then
                mvarfSaldaKontPoza = New frmSaldaKontPoza
                ' Builds its period from the Id like fObrotySalda; fDziennik and fDokumentyVat do
                ' the same.
                mvarfSaldaKontPoza.Filtr = New CFiltrSaldaKontPoza(New COkres(CurrentUser.Config.Okres.Id))
            ElseIf mvarfSaldaKontPoza.IsDisposed Then
                mvarfSaldaKontPoza = New frmSaldaKontPoza
                mvarfSaldaKontPoza.Filtr = New CFiltrSaldaKontPoza(New COkres(CurrentUser.Config.Okres.Id))
            End If
            fSaldaKontPoza = mvarfSaldaKontPoza
        End Get
    End Property

    Friend ReadOnly Property fDziennik() As frmDziennik
        Get
            If mvarfDziennik Is Nothing Then
                mvarfDziennik = New frmDziennik
                ' The journal starts on a COkres rebuilt from the current period Id, not on the
                ' Config object itself.
                mvarfDziennik.Filtr = New CFiltrDziennik(New COkres(CurrentUser.Config.Okres.Id))
            ElseIf mvarfDziennik.IsDisposed Then
                mvarfDziennik = New frmDziennik
                mvarfDziennik.Filtr = New CFiltrDziennik(New COkres(CurrentUser.Config.Okres.Id))
            End If
            fDziennik = mvarfDziennik
        End Get
    End Property

    Friend ReadOnly Property fRaportyKs() As frmRaportyKs
        Get
            If mvarfRaportyKs Is Nothing Then
                mvarfRaportyKs = New frmRaportyKs
                ' A plain list window, loaded once at creation, with no period filter.
                mvarfRaportyKs.RefreshListV("", 0)
            ElseIf mvarfRaportyKs.IsDisposed Then
                mvarfRaportyKs = New frmRaportyKs
                mvarfRaportyKs.RefreshListV("", 0)
            End If
            fRaportyKs = mvarfRaportyKs
        End Get
    End Property

    Friend ReadOnly Property fDokumentyVat() As frmDokumentyVat
        Get
            If mvarfDokumentyVat Is Nothing Then
                mvarfDokumentyVat = New frmDokumentyVat
                ' The VAT document filter gets its own COkres built from the current period Id.
                mvarfDokumentyVat.Filtr = New CFiltrDokumentyVat(New COkres(CurrentUser.Config.Okres.Id))
            ElseIf mvarfDokumentyVat.IsDisposed Then
                mvarfDokumentyVat = New frmDokumentyVat
                mvarfDokumentyVat.Filtr = New CFiltrDokumentyVat(New COkres(CurrentUser.Config.Okres.Id))
            End If
            fDokumentyVat = mvarfDokumentyVat
        End Get
    End Property


    Friend ReadOnly Property fJednostkiMiar() As frmJednostkiMiar
        Get
            If mvarfJednostkiMiar Is Nothing Then
                mvarfJednostkiMiar = New frmJednostkiMiar
                ' The window is cleared by ResetValues; the JednostkiMiar list field is cleared by
                ' both resets.
                mvarfJednostkiMiar.RefreshListV("", 0)
            ElseIf mvarfJednostkiMiar.IsDisposed Then
                mvarfJednostkiMiar = New frmJednostkiMiar
                mvarfJednostkiMiar.RefreshListV("", 0)
            End If
            fJednostkiMiar = mvarfJednostkiMiar
        End Get
    End Property

    Friend ReadOnly Property fTypyLokali() As frmTypyLokali
        Get
            If mvarfTypyLokali Is Nothing Then
                mvarfTypyLokali = New frmTypyLokali
                ' The window is cleared by ResetValues; the TypyLokali list is cleared by both
                ' resets.
                mvarfTypyLokali.RefreshListV("", 0)
            ElseIf mvarfTypyLokali.IsDisposed Then
                mvarfTypyLokali = New frmTypyLokali
                mvarfTypyLokali.RefreshListV("", 0)
            End If
            fTypyLokali = mvarfTypyLokali
        End Get
    End Property

    Friend ReadOnly Property fNieruchomosci() As frmNieruchomosci
        Get
            If mvarfNieruchomosci Is Nothing Then
                mvarfNieruchomosci = New frmNieruchomosci
                ' The window is cleared by ResetValues; the NieruchomosciAll collection is cleared
                ' by both resets.
                mvarfNieruchomosci.RefreshListV("", 0)
            ElseIf mvarfNieruchomosci.IsDisposed Then
                mvarfNieruchomosci = New frmNieruchomosci
                mvarfNieruchomosci.RefreshListV("", 0)
            End If
            fNieruchomosci = mvarfNieruchomosci
        End Get
    End Property

    Friend ReadOnly Property fZestawySkladnikow() As frmZestawySkladnikow
        Get
            If mvarfZestawySkladnikow Is Nothing Then
                mvarfZestawySkladnikow = New frmZestawySkladnikow
                ' The window is cleared by ResetValues; the ZestawySkladnikow list is cleared by
                ' both resets.
                mvarfZestawySkladnikow.RefreshListV("", 0)
            ElseIf mvarfZestawySkladnikow.IsDisposed Then
                mvarfZestawySkladnikow = New frmZestawySkladnikow
                mvarfZestawySkladnikow.RefreshListV("", 0)
            End If
            fZestawySkladnikow = mvarfZestawySkladnikow
        End Get
    End Property

    Friend ReadOnly Property fSkladniki() As frmSkladniki
        Get
            If mvarfSkladniki Is Nothing Then
                mvarfSkladniki = New frmSkladniki
                ' The Skladniki list is cleared only by ResetCollections, while this window is
                ' cleared only by ResetValues.
                mvarfSkladniki.RefreshListV("", 0)
            ElseIf mvarfSkladniki.IsDisposed Then
                mvarfSkladniki = New frmSkladniki
                mvarfSkladniki.RefreshListV("", 0)
            End If
            fSkladniki = mvarfSkladniki
        End Get
    End Property

    Friend ReadOnly Property fOsiedla() As frmOsiedla
        Get
            If mvarfOsiedla Is Nothing Then
                mvarfOsiedla = New frmOsiedla
                ' The window is cleared by ResetValues; the OsiedlaAll collection is cleared by
                ' both resets.
                mvarfOsiedla.RefreshListV("", 0)
            ElseIf mvarfOsiedla.IsDisposed Then
                mvarfOsiedla = New frmOsiedla
                mvarfOsiedla.RefreshListV("", 0)
            End If
            fOsiedla = mvarfOsiedla
        End Get
    End Property

    Friend ReadOnly Property fBudynki() As frmBudynki
        Get
            If mvarfBudynki Is Nothing Then
                mvarfBudynki = New frmBudynki
                ' The window is cleared by ResetValues; the BudynkiAll collection is cleared by
                ' both resets.
                mvarfBudynki.RefreshListV("", 0)
            ElseIf mvarfBudynki.IsDisposed Then
                mvarfBudynki = New frmBudynki
                mvarfBudynki.RefreshListV("", 0)
            End If
            fBudynki = mvarfBudynki
        End Get
    End Property

    ''' <summary>
    ''' The CZasoby item is bound to Me.Db at creation. ResetValues drops this form, so after a
    ''' switch the next read creates one on the new Db.
    ''' </summary>
    Friend ReadOnly Property fZasoby() As frmZasoby
        Get
            If mvarfZasoby Is Nothing Then
                mvarfZasoby = New frmZasoby
                mvarfZasoby.Item = New CZasoby(Me.Db)
            ElseIf mvarfZasoby.IsDisposed Then
                mvarfZasoby = New frmZasoby
                mvarfZasoby.Item = New CZasoby(Me.Db)
            End If
            fZasoby = mvarfZasoby
        End Get
    End Property

    Friend ReadOnly Property fTypyDokumentowCzynszowych() As frmTypyDokumentowCzynszowych
        Get
            If mvarfTypyDokumentowCzynszowych Is Nothing Then
                mvarfTypyDokumentowCzynszowych = New frmTypyDokumentowCzynszowych
                ' Loaded once at creation; the TypyDokumentowCzynszowych list is cleared by both
                ' resets.
                mvarfTypyDokumentowCzynszowych.RefreshListV("", 0)
            ElseIf mvarfTypyDokumentowCzynszowych.IsDisposed Then
                mvarfTypyDokumentowCzynszowych = New frmTypyDokumentowCzynszowych
                mvarfTypyDokumentowCzynszowych.RefreshListV("", 0)
            End If
            fTypyDokumentowCzynszowych = mvarfTypyDokumentowCzynszowych
        End Get
    End Property

    Friend ReadOnly Property fTypyDokumentowPozaksiegowych() As FrmTypyDokumentowPozaksiegowych
        Get
            If mvarfTypyDokumentowPozaksiegowych Is Nothing Then
                mvarfTypyDokumentowPozaksiegowych = New FrmTypyDokumentowPozaksiegowych
                ' Loaded once at creation; the TypyDokumentowPozaksiegowych list is cleared by
                ' both resets.
                mvarfTypyDokumentowPozaksiegowych.RefreshListV("", 0)
            ElseIf mvarfTypyDokumentowPozaksiegowych.IsDisposed Then
                mvarfTypyDokumentowPozaksiegowych = New FrmTypyDokumentowPozaksiegowych
                mvarfTypyDokumentowPozaksiegowych.RefreshListV("", 0)
            End If
            fTypyDokumentowPozaksiegowych = mvarfTypyDokumentowPozaksiegowych
        End Get
    End Property

    Friend ReadOnly Property fKontaPozaksiegowe() As frmKontaPozaksiegowe
        Get
            If mvarfKontaPozaksiegowe Is Nothing Then
                mvarfKontaPozaksiegowe = New frmKontaPozaksiegowe
                ' Loaded once at creation, as the other dictionary windows are; the window is
                ' dropped by ResetValues.
                mvarfKontaPozaksiegowe.RefreshListV("", 0)
            ElseIf mvarfKontaPozaksiegowe.IsDisposed Then
                mvarfKontaPozaksiegowe = New frmKontaPozaksiegowe
                mvarfKontaPozaksiegowe.RefreshListV("", 0)
            End If
            fKontaPozaksiegowe = mvarfKontaPozaksiegowe
        End Get
    End Property

    ''' <summary>
    ''' One window is shared by all dictionary-type combinations. It is refilled when it is new or
    ''' when any of the three types differs from its current setting; otherwise it is returned
    ''' unchanged. The second and third types default to Any.
    ''' </summary>
    Friend ReadOnly Property fPozycjeSlownikow(ByVal lTypSlownika As CSlownik.eTypSlownika, Optional ByVal lTypSlownika2 As CSlownik.eTypSlownika = CSlownik.eTypSlownika.Any, Optional ByVal lTypSlownika3 As CSlownik.eTypSlownika = CSlownik.eTypSlownika.Any) As frmPozycjeSlownikow
        Get
            ' Starts False; any of the branches below can set it, and PVFillForm still runs only
            ' once however many of them fire.
            Dim lRefreshList As Boolean = False

            ' For example, a first read with (A) on an empty field creates the form and sets this
            ' flag, so the form is filled even if its default types already match A, Any and Any.
            If mvarfPozycjeSlownikow Is Nothing Then
                mvarfPozycjeSlownikow = New frmPozycjeSlownikow
                lRefreshList = True
            ElseIf mvarfPozycjeSlownikow.IsDisposed Then
                mvarfPozycjeSlownikow = New frmPozycjeSlownikow
                lRefreshList = True
            End If

            ' Each type is compared with the form's current setting, so only a real change marks
            ' the list for refilling.
            If Not lTypSlownika = mvarfPozycjeSlownikow.TypSlownika Then
                mvarfPozycjeSlownikow.TypSlownika = lTypSlownika
                lRefreshList = True
            End If

            ' For example, a read with (A, B) after a read with (A) fires only this branch:
            ' TypSlownika2 changes from Any to B and the list is refilled once. A second read with
            ' (A, B) fires nothing.
            If Not lTypSlownika2 = mvarfPozycjeSlownikow.TypSlownika2 Then
                mvarfPozycjeSlownikow.TypSlownika2 = lTypSlownika2
                lRefreshList = True
            End If

            If Not lTypSlownika3 = mvarfPozycjeSlownikow.TypSlownika3 Then
                mvarfPozycjeSlownikow.TypSlownika3 = lTypSlownika3
                lRefreshList = True
            End If
            ' PVFillForm runs at most once per read, and only after all three types have been set.
            If lRefreshList = True Then
                mvarfPozycjeSlownikow.PVFillForm()
            End If

            ' The cached form is returned whether or not it was refilled on this read.
            Return mvarfPozycjeSlownikow
        End Get
    End Property


    ''' <summary>
    ''' One window serves every dictionary. The IdSlownika filter gets a new CSlownik only when the
    ''' requested Id differs, so a freshly created form is refreshed only once.
    ''' </summary>
    Friend ReadOnly Property fPozycjeSlownika(ByVal lObjSlownik As CSlownik) As frmPozycjeSlownika
        Get
            If mvarfPozycjeSlownika Is Nothing Then
                mvarfPozycjeSlownika = New frmPozycjeSlownika
                ' The SQL text is fixed and set only at creation; a reused form keeps it.
                mvarfPozycjeSlownika.SqlCommandText = "SELECT Id, Nazwa, Ulica FROM tbPozycjeSlownikow"
                ' Only lObjSlownik.Id is used, and reading it needs a non-Nothing argument.
                mvarfPozycjeSlownika.Filtr = New CFiltrDbObject("IdSlownika", New CSlownik(lObjSlownik.Id), "Słownik: ", "")
                ' The Is flag is set on the filter right after it is built; its effect lies inside
                ' CFiltrDbObject.
                CType(mvarfPozycjeSlownika.Filtr, CFiltrDbObject).Is = True
                mvarfPozycjeSlownika.RefreshListV("", 0)
            ElseIf mvarfPozycjeSlownika.IsDisposed Then
                mvarfPozycjeSlownika = New frmPozycjeSlownika
                mvarfPozycjeSlownika.SqlCommandText = "SELECT Id, Nazwa, Ulica FROM tbPozycjeSlownikow"
                mvarfPozycjeSlownika.Filtr = New CFiltrDbObject("IdSlownika", New CSlownik(lObjSlownik.Id), "Słownik: ", "")
                CType(mvarfPozycjeSlownika.Filtr, CFiltrDbObject).Is = True
                mvarfPozycjeSlownika.RefreshListV("", 0)
            End If
            ' For example, a form built for Id 5 passes this test with 5 = 5, so it is not loaded
            ' twice. A later read for Id 7 replaces the item and reloads, and a further read for 7
            ' returns the form unchanged. A Nothing argument throws here, even on a reused form.
            If Not CType(mvarfPozycjeSlownika.Filtr, CFiltrDbObject).Item.Id = lObjSlownik.Id Then
                ' A new CSlownik is built from the Id rather than storing the caller's object, so
                ' the filter does not share that instance.
                CType(mvarfPozycjeSlownika.Filtr, CFiltrDbObject).Item = New CSlownik(lObjSlownik.Id)
                mvarfPozycjeSlownika.RefreshListV("", 0)
            End If
            fPozycjeSlownika = mvarfPozycjeSlownika
        End Get
    End Property

    Friend ReadOnly Property fPozycjeSlownikaEmail() As frmPozycjeSlownikowEmail
        Get
            If mvarfPozycjeSlownikaEmail Is Nothing Then
                mvarfPozycjeSlownikaEmail = New frmPozycjeSlownikowEmail
                ' The email dictionary window is loaded once at creation and is not tied to a
                ' dictionary Id the way fPozycjeSlownika is.
                mvarfPozycjeSlownikaEmail.RefreshListV("", 0)
            ElseIf mvarfPozycjeSlownikaEmail.IsDisposed Then
                mvarfPozycjeSlownikaEmail = New frmPozycjeSlownikowEmail
                mvarfPozycjeSlownikaEmail.RefreshListV("", 0)
            End If
            fPozycjeSlownikaEmail = mvarfPozycjeSlownikaEmail
        End Get
    End Property


    Friend ReadOnly Property fTypyMiernikow() As frmTypyMiernikow
        Get
            If mvarfTypyMiernikow Is Nothing Then
                mvarfTypyMiernikow = New frmTypyMiernikow
                ' Loaded once at creation and dropped by ResetValues.
                mvarfTypyMiernikow.RefreshListV("", 0)
            ElseIf mvarfTypyMiernikow.IsDisposed Then
                mvarfTypyMiernikow = New frmTypyMiernikow
                mvarfTypyMiernikow.RefreshListV("", 0)
            End If
            fTypyMiernikow = mvarfTypyMiernikow
        End Get
    End Property


    Friend ReadOnly Property fTypyRozliczen() As frmTypyRozliczen
        Get
            If mvarfTypyRozliczen Is Nothing Then
                mvarfTypyRozliczen = New frmTypyRozliczen
                ' Loaded once at creation and dropped by ResetValues.
                mvarfTypyRozliczen.RefreshListV("", 0)
            ElseIf mvarfTypyRozliczen.IsDisposed Then
                mvarfTypyRozliczen = New frmTypyRozliczen
                mvarfTypyRozliczen.RefreshListV("", 0)
            End If
            fTypyRozliczen = mvarfTypyRozliczen
        End Get
    End Property


    Friend ReadOnly Property fRaportyRozliczen() As frmRaportyRozliczen
        Get
            If mvarfRaportyRozliczen Is Nothing Then
                mvarfRaportyRozliczen = New frmRaportyRozliczen
                ' The RaportyRozliczen list is cleared only by ResetCollections, while this window
                ' is cleared only by ResetValues.
                mvarfRaportyRozliczen.RefreshListV("", 0)
            ElseIf mvarfRaportyRozliczen.IsDisposed Then
                mvarfRaportyRozliczen = New frmRaportyRozliczen
                mvarfRaportyRozliczen.RefreshListV("", 0)
            End If
            fRaportyRozliczen = mvarfRaportyRozliczen
        End Get
    End Property

    Friend ReadOnly Property fKasy() As frmKasy
        Get
            If mvarfKasy Is Nothing Then
                mvarfKasy = New frmKasy
                ' A plain list window, loaded once at creation, with no period filter.
                mvarfKasy.RefreshListV("", 0)
            ElseIf mvarfKasy.IsDisposed Then
                mvarfKasy = New frmKasy
                mvarfKasy.RefreshListV("", 0)
            End If
            fKasy = mvarfKasy
        End Get
    End Property

    Friend ReadOnly Property fFormatyEkspPP() As frmFormatyEkspPP
        Get
            If mvarfFormatyEkspPP Is Nothing Then
                mvarfFormatyEkspPP = New frmFormatyEkspPP
                ' Loaded once at creation and dropped by ResetValues.
                mvarfFormatyEkspPP.RefreshListV("", 0)
            ElseIf mvarfFormatyEkspPP.IsDisposed Then
                mvarfFormatyEkspPP = New frmFormatyEkspPP
                mvarfFormatyEkspPP.RefreshListV("", 0)
            End If
            fFormatyEkspPP = mvarfFormatyEkspPP
        End Get
    End Property

    Friend ReadOnly Property fTypyDokumentowKasowych() As frmTypyDokumentowKasowych
        Get
            If mvarfTypyDokumentowKasowych Is Nothing Then
                mvarfTypyDokumentowKasowych = New frmTypyDokumentowKasowych
                ' Loaded once at creation; unlike fRaportyKasowe, this window takes no period.
                mvarfTypyDokumentowKasowych.RefreshListV("", 0)
            ElseIf mvarfTypyDokumentowKasowych.IsDisposed Then
                mvarfTypyDokumentowKasowych = New frmTypyDokumentowKasowych
                mvarfTypyDokumentowKasowych.RefreshListV("", 0)
            End If
            fTypyDokumentowKasowych = mvarfTypyDokumentowKasowych
        End Get
    End Property

    Friend ReadOnly Property fBanki() As frmBanki
        Get
            If mvarfBanki Is Nothing Then
                mvarfBanki = New frmBanki
                ' Loaded once at creation and dropped by ResetValues.
                mvarfBanki.RefreshListV("", 0)
            ElseIf mvarfBanki.IsDisposed Then
                mvarfBanki = New frmBanki
                mvarfBanki.RefreshListV("", 0)
            End If
            fBanki = mvarfBanki
        End Get
    End Property

    ''' <summary>
    ''' Starts with a default filter, created only with the form.
    ''' </summary>
    Friend ReadOnly Property fPaczkiPolecenPrzelewu() As frmPaczkiPolecenPrzelewu
        Get
            If mvarfPaczkiPolecenPrzelewu Is Nothing Then
                mvarfPaczkiPolecenPrzelewu = New frmPaczkiPolecenPrzelewu
                mvarfPaczkiPolecenPrzelewu.Filtr = New CFiltrPaczkiPolecenPrzelewu
            ElseIf mvarfPaczkiPolecenPrzelewu.IsDisposed Then
                mvarfPaczkiPolecenPrzelewu = New frmPaczkiPolecenPrzelewu
                mvarfPaczkiPolecenPrzelewu.Filtr = New CFiltrPaczkiPolecenPrzelewu
            End If
            fPaczkiPolecenPrzelewu = mvarfPaczkiPolecenPrzelewu
        End Get
    End Property

    ''' <summary>
    ''' The CZasobyTech item is bound to Me.Db at creation, as with fZasoby.
    ''' </summary>
    Friend ReadOnly Property fZasobyTech() As frmZasobyTech
        Get
            If mvarfZasobyTech Is Nothing Then
                mvarfZasobyTech = New frmZasobyTech
                mvarfZasobyTech.Item = New CZasobyTech(Me.Db)
            ElseIf mvarfZasobyTech.IsDisposed Then
                mvarfZasobyTech = New frmZasobyTech
                mvarfZasobyTech.Item = New CZasobyTech(Me.Db)
            End If
            fZasobyTech = mvarfZasobyTech
        End Get
    End Property

    Friend ReadOnly Property fTypyInstalacji() As frmTypyInstalacji
        Get
            If mvarfTypyInstalacji Is Nothing Then
                mvarfTypyInstalacji = New frmTypyInstalacji
                ' The installation, repair and defect type windows from here on each load their
                ' list once at creation.
                mvarfTypyInstalacji.RefreshListV("", 0)
            ElseIf mvarfTypyInstalacji.IsDisposed Then
                mvarfTypyInstalacji = New frmTypyInstalacji
                mvarfTypyInstalacji.RefreshListV("", 0)
            End If
            fTypyInstalacji = mvarfTypyInstalacji
        End Get
    End Property

    Friend ReadOnly Property fTypyRemontow() As frmTypyRemontow
        Get
            If mvarfTypyRemontow Is Nothing Then
                mvarfTypyRemontow = New frmTypyRemontow
                mvarfTypyRemontow.RefreshListV("", 0)
            ElseIf mvarfTypyRemontow.IsDisposed Then
                mvarfTypyRemontow = New frmTypyRemontow
                mvarfTypyRemontow.RefreshListV("", 0)
            End If
            fTypyRemontow = mvarfTypyRemontow
        End Get
    End Property

    Friend ReadOnly Property fTypyUsterek() As frmTypyUsterek
        Get
            If mvarfTypyUsterek Is Nothing Then
                mvarfTypyUsterek = New frmTypyUsterek
                mvarfTypyUsterek.RefreshListV("", 0)
            ElseIf mvarfTypyUsterek.IsDisposed Then
                mvarfTypyUsterek = New frmTypyUsterek
                mvarfTypyUsterek.RefreshListV("", 0)
            End If
            fTypyUsterek = mvarfTypyUsterek
        End Get
    End Property


    ''' <summary>
    ''' The filter captures DataSystemowa and the current period at creation only.
    ''' </summary>
    Friend ReadOnly Property fDokumentyCzynszowe() As frmDokumentyCzynszowe
        Get
            If mvarfDokumentyCzynszowe Is Nothing Then
                mvarfDokumentyCzynszowe = New frmDokumentyCzynszowe
                mvarfDokumentyCzynszowe.Filtr = New CFiltrDokumentyCzynszowe(DataSystemowa, CurrentUser.Config.Okres)
            ElseIf mvarfDokumentyCzynszowe.IsDisposed Then
                mvarfDokumentyCzynszowe = New frmDokumentyCzynszowe
                mvarfDokumentyCzynszowe.Filtr = New CFiltrDokumentyCzynszowe(DataSystemowa, CurrentUser.Config.Okres)
            End If
            fDokumentyCzynszowe = mvarfDokumentyCzynszowe
        End Get
    End Property

    ''' <summary>
    ''' Passes CurrentUser.Config.Okres itself, not a COkres rebuilt from its Id as the fObroty
    ''' windows do.
    ''' </summary>
    Friend ReadOnly Property fRozrachunkiKs() As frmRozrachunkiKs
        Get
            If mvarfRozrachunkiKs Is Nothing Then
                mvarfRozrachunkiKs = New frmRozrachunkiKs
                ' Because the same object is shared, the filter refers to whatever COkres
                ' CurrentUser.Config holds when the form is created.
                mvarfRozrachunkiKs.Filtr = New CFiltrRozrachunkiKs(CurrentUser.Config.Okres)
            ElseIf mvarfRozrachunkiKs.IsDisposed Then
                mvarfRozrachunkiKs = New frmRozrachunkiKs
                mvarfRozrachunkiKs.Filtr = New CFiltrRozrachunkiKs(CurrentUser.Config.Okres)
            End If
            fRozrachunkiKs = mvarfRozrachunkiKs
        End Get
    End Property

    Friend ReadOnly Property fRozrachunkiKsPozSlAll() As frmRozrachunkiKsPozSlAll
        Get
            If mvarfRozrachunkiKsPozSlAll Is Nothing Then
                mvarfRozrachunkiKsPozSlAll = New frmRozrachunkiKsPozSlAll
                ' Gets the same COkres instance as fRozrachunkiKs, not a copy built from the Id.
                mvarfRozrachunkiKsPozSlAll.Filtr = New CFiltrRozrachunkiKsSlAll(CurrentUser.Config.Okres)
            ElseIf mvarfRozrachunkiKsPozSlAll.IsDisposed Then
                mvarfRozrachunkiKsPozSlAll = New frmRozrachunkiKsPozSlAll
                mvarfRozrachunkiKsPozSlAll.Filtr = New CFiltrRozrachunkiKsSlAll(CurrentUser.Config.Okres)
            End If
            fRozrachunkiKsPozSlAll = mvarfRozrachunkiKsPozSlAll
        End Get
    End Property

    Friend ReadOnly Property fRozrachunkiPoza() As frmRozrachunkiPoza
        Get
            If mvarfRozrachunkiPoza Is Nothing Then
                mvarfRozrachunkiPoza = New frmRozrachunkiPoza
                ' Gets the Config's COkres instance directly, as the bookkeeping settlement
                ' windows do.
                mvarfRozrachunkiPoza.Filtr = New CFiltrRozrachunkiPoza(CurrentUser.Config.Okres)
            ElseIf mvarfRozrachunkiPoza.IsDisposed Then
                mvarfRozrachunkiPoza = New frmRozrachunkiPoza
                mvarfRozrachunkiPoza.Filtr = New CFiltrRozrachunkiPoza(CurrentUser.Config.Okres)
            End If
            fRozrachunkiPoza = mvarfRozrachunkiPoza
        End Get
    End Property

    Friend ReadOnly Property fRozliczenia() As frmRozliczenia
        Get
            If mvarfRozliczenia Is Nothing Then
                mvarfRozliczenia = New frmRozliczenia
                ' Gets the Config's COkres instance directly and no date.
                mvarfRozliczenia.Filtr = New CFiltrRozliczenia(CurrentUser.Config.Okres)
            ElseIf mvarfRozliczenia.IsDisposed Then
                mvarfRozliczenia = New frmRozliczenia
                mvarfRozliczenia.Filtr = New CFiltrRozliczenia(CurrentUser.Config.Okres)
            End If
            fRozliczenia = mvarfRozliczenia
        End Get
    End Property

    ''' <summary>
    ''' Covers the month of DataSystemowa from the first day at midnight to the last second:
    ''' 2024-03-15 gives 2024-03-01 00:00:00 to 2024-03-31 23:59:59.
    ''' </summary>
    Friend ReadOnly Property fOdczyty() As frmOdczyty
        Get
            If mvarfOdczyty Is Nothing Then
                mvarfOdczyty = New frmOdczyty
                ' The start comes through Me and the end through ObjApp; they bound the same month
                ' only while ObjApp refers to this CApp instance.
                mvarfOdczyty.Filtr = New CFiltrOdczyty(MinDateOfMonth(Me.DataSystemowa), MaxDateOfMonth(ObjApp.DataSystemowa))
            ElseIf mvarfOdczyty.IsDisposed Then
                mvarfOdczyty = New frmOdczyty
                mvarfOdczyty.Filtr = New CFiltrOdczyty(MinDateOfMonth(Me.DataSystemowa), MaxDateOfMonth(ObjApp.DataSystemowa))
            End If
            fOdczyty = mvarfOdczyty
        End Get
    End Property

    ''' <summary>
    ''' Covers the calendar year of DataSystemowa. CDate parses "2024-01-01" and "2024-12-31", so
    ''' the end is midnight at the start of 31 December.
    ''' </summary>
    Friend ReadOnly Property fGlosowania() As frmGlosowania
        Get
            If mvarfGlosowania Is Nothing Then
                mvarfGlosowania = New frmGlosowania
                mvarfGlosowania.Filtr = New CFiltrGlosowania(CDate(Me.DataSystemowa.Year & "-01-01"), CDate(Me.DataSystemowa.Year & "-12-31"))
            ElseIf mvarfGlosowania.IsDisposed Then
                mvarfGlosowania = New frmGlosowania
                mvarfGlosowania.Filtr = New CFiltrGlosowania(CDate(Me.DataSystemowa.Year & "-01-01"), CDate(Me.DataSystemowa.Year & "-12-31"))
            End If
            fGlosowania = mvarfGlosowania
        End Get
    End Property

    Friend ReadOnly Property fRaportyKasowe() As frmRaportyKasowe
        Get
            If mvarfRaportyKasowe Is Nothing Then
                mvarfRaportyKasowe = New frmRaportyKasowe
                ' The cash report filter holds the Config's own COkres, as the settlement windows
                ' do.
                mvarfRaportyKasowe.Filtr = New CFiltrRaportyKasowe(CurrentUser.Config.Okres)
            ElseIf mvarfRaportyKasowe.IsDisposed Then
                mvarfRaportyKasowe = New frmRaportyKasowe
                mvarfRaportyKasowe.Filtr = New CFiltrRaportyKasowe(CurrentUser.Config.Okres)
            End If
            fRaportyKasowe = mvarfRaportyKasowe
        End Get
    End Property

    ''' <summary>
    ''' Unlike most windows here, a reused form is refreshed when either account-number bound
    ''' differs from the one it was built with.
    ''' </summary>
    Friend ReadOnly Property fPlanKontKsOdDo(ByVal lStrNrKontaOd As String, ByVal lStrNrKontaDo As String) As frmPlanKontKsOdDo
        Get
            If mvarfPlanKontKsOdDo Is Nothing Then
                mvarfPlanKontKsOdDo = New frmPlanKontKsOdDo
                mvarfPlanKontKsOdDo.NrKontaOd = lStrNrKontaOd
                mvarfPlanKontKsOdDo.NrKontaDo = lStrNrKontaDo
                mvarfPlanKontKsOdDo.RefreshListV("", 0)
            ElseIf mvarfPlanKontKsOdDo.IsDisposed Then
                mvarfPlanKontKsOdDo = New frmPlanKontKsOdDo
                mvarfPlanKontKsOdDo.NrKontaOd = lStrNrKontaOd
                mvarfPlanKontKsOdDo.NrKontaDo = lStrNrKontaDo
                mvarfPlanKontKsOdDo.RefreshListV("", 0)
            Else
                ' Or evaluates both comparisons, and either difference resets both bounds with a
                ' single reload. For example, a form built for "100" and "199" and then read with
                ' "100" and "299" is reloaded once. VB treats Nothing and "" as equal in this
                ' comparison.
                If mvarfPlanKontKsOdDo.NrKontaOd <> lStrNrKontaOd Or mvarfPlanKontKsOdDo.NrKontaDo <> lStrNrKontaDo Then
                    mvarfPlanKontKsOdDo.NrKontaOd = lStrNrKontaOd
                    mvarfPlanKontKsOdDo.NrKontaDo = lStrNrKontaDo
                    mvarfPlanKontKsOdDo.RefreshListV("", 0)
                End If
            End If
            fPlanKontKsOdDo = mvarfPlanKontKsOdDo
        End Get
    End Property

    ''' <summary>
    ''' RefreshListV runs on every read, even when the filter text has not changed.
    ''' </summary>
    Friend ReadOnly Property fPlanKontKsFiltr(ByVal lStrFiltr As String) As frmPlanKontFiltr
        Get
            If mvarfPlanKontKsFiltr Is Nothing Then
                mvarfPlanKontKsFiltr = New frmPlanKontFiltr
                ' StrFiltr is set before RefreshListV, so the first load already uses the caller's
                ' text.
                mvarfPlanKontKsFiltr.StrFiltr = lStrFiltr
                mvarfPlanKontKsFiltr.RefreshListV("", 0)
            ElseIf mvarfPlanKontKsFiltr.IsDisposed Then
                mvarfPlanKontKsFiltr = New frmPlanKontFiltr
                mvarfPlanKontKsFiltr.StrFiltr = lStrFiltr
                mvarfPlanKontKsFiltr.RefreshListV("", 0)
            Else
                ' A reused form takes the new text and reloads even when it is the same; reading
                ' twice with "20" loads the list twice.
                mvarfPlanKontKsFiltr.StrFiltr = lStrFiltr
                mvarfPlanKontKsFiltr.RefreshListV("", 0)
            End If
            fPlanKontKsFiltr = mvarfPlanKontKsFiltr
        End Get
    End Property

    Friend ReadOnly Property fRachunkiBankowe() As frmRachunkiBankowe
        Get
            If mvarfRachunkiBankowe Is Nothing Then
                mvarfRachunkiBankowe = New frmRachunkiBankowe
                ' The window is cleared by ResetValues; the RachunkiBankowe list is cleared by
                ' both resets.
                mvarfRachunkiBankowe.RefreshListV("", 0)
            ElseIf mvarfRachunkiBankowe.IsDisposed Then
                mvarfRachunkiBankowe = New frmRachunkiBankowe
                mvarfRachunkiBankowe.RefreshListV("", 0)
            End If
            fRachunkiBankowe = mvarfRachunkiBankowe
        End Get
    End Property

    Friend ReadOnly Property fTeksty() As frmTeksty
        Get
            If mvarfTeksty Is Nothing Then
                mvarfTeksty = New frmTeksty
                ' Loaded once at creation and dropped by ResetValues.
                mvarfTeksty.RefreshListV("", 0)
            ElseIf mvarfTeksty.IsDisposed Then
                mvarfTeksty = New frmTeksty
                mvarfTeksty.RefreshListV("", 0)
            End If
            fTeksty = mvarfTeksty
        End Get
    End Property

    Friend ReadOnly Property fDokumentyPozaksiegowe() As frmDokumentyPozaksiegowe
        Get
            If mvarfDokumentyPozaksiegowe Is Nothing Then
                mvarfDokumentyPozaksiegowe = New frmDokumentyPozaksiegowe
                ' DataSystemowa and the Config's own COkres are captured at creation, as in
                ' FrmDokumentyKsiegowe.
                mvarfDokumentyPozaksiegowe.Filtr = New CFiltrDokumentyPozaksiegowe(DataSystemowa, CurrentUser.Config.Okres)
            ElseIf mvarfDokumentyPozaksiegowe.IsDisposed Then
                mvarfDokumentyPozaksiegowe = New frmDokumentyPozaksiegowe
                mvarfDokumentyPozaksiegowe.Filtr = New CFiltrDokumentyPozaksiegowe(DataSystemowa, CurrentUser.Config.Okres)
            End If
            fDokumentyPozaksiegowe = mvarfDokumentyPozaksiegowe
        End Get
    End Property

    Friend ReadOnly Property fWzorceKs() As frmWzorceKs
        Get
            If mvarfWzorceKs Is Nothing Then
                mvarfWzorceKs = New frmWzorceKs
                ' The bookkeeping and off-book template windows each load their list once at
                ' creation.
                mvarfWzorceKs.RefreshListV("", 0)
            ElseIf mvarfWzorceKs.IsDisposed Then
                mvarfWzorceKs = New frmWzorceKs
                mvarfWzorceKs.RefreshListV("", 0)
            End If
            fWzorceKs = mvarfWzorceKs
        End Get
    End Property

    Friend ReadOnly Property fWzorcePoza() As frmWzorcePoza
        Get
            If mvarfWzorcePoza Is Nothing Then
                mvarfWzorcePoza = New frmWzorcePoza
                mvarfWzorcePoza.RefreshListV("", 0)
            ElseIf mvarfWzorcePoza.IsDisposed Then
                mvarfWzorcePoza = New frmWzorcePoza
                mvarfWzorcePoza.RefreshListV("", 0)
            End If
            fWzorcePoza = mvarfWzorcePoza
        End Get
    End Property

    ''' <summary>
    ''' ResetValues does not clear this field, so the same dialog survives an ewidencja switch.
    ''' </summary>
    Friend ReadOnly Property fElvonixSendDialog() As frmElvonixSendDialog
        Get
            ' Created bare, with no setup, and skipped by ResetValues, so it is rebuilt only after
            ' it has been disposed.
            If mvarfElvonixSendDialog Is Nothing Then
                mvarfElvonixSendDialog = New frmElvonixSendDialog
            ElseIf mvarfElvonixSendDialog.IsDisposed Then
                mvarfElvonixSendDialog = New frmElvonixSendDialog
            End If
            fElvonixSendDialog = mvarfElvonixSendDialog
        End Get
    End Property

    Friend ReadOnly Property fMagazyny() As frmMagazyny
        Get
            If mvarfMagazyny Is Nothing Then
                mvarfMagazyny = New frmMagazyny
                ' The warehouse and sales dictionary windows from here on are cleared by
                ' ResetValues, while the matching lists are cleared only by ResetCollections.
                mvarfMagazyny.RefreshListV("", 0)
            ElseIf mvarfMagazyny.IsDisposed Then
                mvarfMagazyny = New frmMagazyny
                mvarfMagazyny.RefreshListV("", 0)
            End If
            fMagazyny = mvarfMagazyny
        End Get
    End Property

    Friend ReadOnly Property fGrupyTowarow() As frmGrupyTowarow
        Get
            If mvarfGrupyTowarow Is Nothing Then
                mvarfGrupyTowarow = New frmGrupyTowarow
                mvarfGrupyTowarow.RefreshListV("", 0)
            ElseIf mvarfGrupyTowarow.IsDisposed Then
                mvarfGrupyTowarow = New frmGrupyTowarow
                mvarfGrupyTowarow.RefreshListV("", 0)
            End If
            fGrupyTowarow = mvarfGrupyTowarow
        End Get
    End Property

    Friend ReadOnly Property fTowaryList() As frmTowaryList
        Get
            If mvarfTowaryList Is Nothing Then
                mvarfTowaryList = New frmTowaryList
                ' The goods list is loaded once at creation; reading the property again does not
                ' reload it.
                mvarfTowaryList.RefreshListV("", 0)
            ElseIf mvarfTowaryList.IsDisposed Then
                mvarfTowaryList = New frmTowaryList
                mvarfTowaryList.RefreshListV("", 0)
            End If
            fTowaryList = mvarfTowaryList
        End Get
    End Property

    Friend ReadOnly Property fRodzajeDokumentowSprzedazy() As frmRodzajeDokumentowSprzedazy
        Get
            If mvarfRodzajeDokumentowSprzedazy Is Nothing Then
                mvarfRodzajeDokumentowSprzedazy = New frmRodzajeDokumentowSprzedazy
                mvarfRodzajeDokumentowSprzedazy.RefreshListV("", 0)
            ElseIf mvarfRodzajeDokumentowSprzedazy.IsDisposed Then
                mvarfRodzajeDokumentowSprzedazy = New frmRodzajeDokumentowSprzedazy
                mvarfRodzajeDokumentowSprzedazy.RefreshListV("", 0)
            End If
            fRodzajeDokumentowSprzedazy = mvarfRodzajeDokumentowSprzedazy
        End Get
    End Property

    Friend ReadOnly Property fRodzajeDokumentowMagazynowych() As frmRodzajeDokumentowMagazynowych
        Get
            If mvarfRodzajeDokumentowMagazynowych Is Nothing Then
                mvarfRodzajeDokumentowMagazynowych = New frmRodzajeDokumentowMagazynowych
                mvarfRodzajeDokumentowMagazynowych.RefreshListV("", 0)
            ElseIf mvarfRodzajeDokumentowMagazynowych.IsDisposed Then
                mvarfRodzajeDokumentowMagazynowych = New frmRodzajeDokumentowMagazynowych
                mvarfRodzajeDokumentowMagazynowych.RefreshListV("", 0)
            End If
            fRodzajeDokumentowMagazynowych = mvarfRodzajeDokumentowMagazynowych
        End Get
    End Property

    ''' <summary>
    ''' Reads the date through CurrentUser.Config, the same value DataSystemowa returns.
    ''' </summary>
    Friend ReadOnly Property fDokumentyMagazynowe() As frmDokumentyMagazynowe
        Get
            If mvarfDokumentyMagazynowe Is Nothing Then
                mvarfDokumentyMagazynowe = New frmDokumentyMagazynowe
                mvarfDokumentyMagazynowe.Filtr = New CFiltrDokumentyMagazynowe(CurrentUser.Config.DataSystemowa, CurrentUser.Config.Okres)
            ElseIf mvarfDokumentyMagazynowe.IsDisposed Then
                mvarfDokumentyMagazynowe = New frmDokumentyMagazynowe
                mvarfDokumentyMagazynowe.Filtr = New CFiltrDokumentyMagazynowe(CurrentUser.Config.DataSystemowa, CurrentUser.Config.Okres)
            End If
            fDokumentyMagazynowe = mvarfDokumentyMagazynowe
        End Get
    End Property

    Friend ReadOnly Property fDokumentySprzedazy() As frmDokumentySprzedazy
        Get
            If mvarfDokumentySprzedazy Is Nothing Then
                mvarfDokumentySprzedazy = New frmDokumentySprzedazy
                ' Reads the date through CurrentUser.Config, as fDokumentyMagazynowe does, and
                ' captures the period at creation.
                mvarfDokumentySprzedazy.Filtr = New CFiltrDokumentySprzedazy(CurrentUser.Config.DataSystemowa, CurrentUser.Config.Okres)
            ElseIf mvarfDokumentySprzedazy.IsDisposed Then
                mvarfDokumentySprzedazy = New frmDokumentySprzedazy
                mvarfDokumentySprzedazy.Filtr = New CFiltrDokumentySprzedazy(CurrentUser.Config.DataSystemowa, CurrentUser.Config.Okres)
            End If
            fDokumentySprzedazy = mvarfDokumentySprzedazy
        End Get
    End Property

    ''' <summary>
    ''' The filter starts from DataSystemowa, captured at creation.
    ''' </summary>
    Friend ReadOnly Property fSprawy() As frmSprawy
        Get
            If mvarfSprawy Is Nothing Then
                mvarfSprawy = New frmSprawy
                mvarfSprawy.Filtr = New CFiltrSprawy(DataSystemowa)
            ElseIf mvarfSprawy.IsDisposed Then
                mvarfSprawy = New frmSprawy
                mvarfSprawy.Filtr = New CFiltrSprawy(DataSystemowa)
            End If
            fSprawy = mvarfSprawy
        End Get
    End Property


    Friend ReadOnly Property fSprawyUser() As frmSprawyUser
        Get
            If mvarfSprawyUser Is Nothing Then
                mvarfSprawyUser = New frmSprawyUser
                ' Built from the date at creation, in the same way as fSprawy.
                mvarfSprawyUser.Filtr = New CFiltrSprawyUser(DataSystemowa)
            ElseIf mvarfSprawyUser.IsDisposed Then
                mvarfSprawyUser = New frmSprawyUser
                mvarfSprawyUser.Filtr = New CFiltrSprawyUser(DataSystemowa)
            End If
            fSprawyUser = mvarfSprawyUser
        End Get
    End Property

    ''' <summary>
    ''' The filter holds the CurrentUser object that exists at creation.
    ''' </summary>
    Friend ReadOnly Property fPrzesylkiEmail() As frmPrzesylkiEmail
        Get
            If mvarfPrzesylkiEmail Is Nothing Then
                mvarfPrzesylkiEmail = New frmPrzesylkiEmail
                mvarfPrzesylkiEmail.Filtr = New CFiltrPrzesylkiEmail(CurrentUser)
            ElseIf mvarfPrzesylkiEmail.IsDisposed Then
                mvarfPrzesylkiEmail = New frmPrzesylkiEmail
                mvarfPrzesylkiEmail.Filtr = New CFiltrPrzesylkiEmail(CurrentUser)
            End If
            fPrzesylkiEmail = mvarfPrzesylkiEmail
        End Get
    End Property

    ''' <summary>
    ''' No filter and no list load here; anything shown comes from the form itself.
    ''' </summary>
    Friend ReadOnly Property fUmowy() As frmUmowy
        Get
            If mvarfUmowy Is Nothing Then
                mvarfUmowy = New frmUmowy
            ElseIf mvarfUmowy.IsDisposed Then
                mvarfUmowy = New frmUmowy
            End If
            fUmowy = mvarfUmowy
        End Get
    End Property

    Friend ReadOnly Property fUmowyTech() As frmUmowyTech
        Get
            If mvarfUmowyTech Is Nothing Then
                ' Bare like fUmowy: no filter and no list load.
                mvarfUmowyTech = New frmUmowyTech
            ElseIf mvarfUmowyTech.IsDisposed Then
                mvarfUmowyTech = New frmUmowyTech
            End If
            fUmowyTech = mvarfUmowyTech
        End Get
    End Property


    Friend ReadOnly Property FSwiadectwaEnergetyczne() As FrmSwiadectwaEnergetyczne
        Get
            If mvarfSwiadectwaEnergetyczne Is Nothing Then
                mvarfSwiadectwaEnergetyczne = New FrmSwiadectwaEnergetyczne
                ' The certificate filter starts from DataSystemowa captured at creation.
                mvarfSwiadectwaEnergetyczne.Filtr = New CFiltrSwiadectwaEnergetyczne(DataSystemowa)
            ElseIf mvarfSwiadectwaEnergetyczne.IsDisposed Then
                mvarfSwiadectwaEnergetyczne = New FrmSwiadectwaEnergetyczne
                mvarfSwiadectwaEnergetyczne.Filtr = New CFiltrSwiadectwaEnergetyczne(DataSystemowa)
            End If
            FSwiadectwaEnergetyczne = mvarfSwiadectwaEnergetyczne
        End Get
    End Property

    Friend ReadOnly Property fRejestrySpraw() As frmRejestrySpraw
        Get
            If mvarfRejestrySpraw Is Nothing Then
                mvarfRejestrySpraw = New frmRejestrySpraw
                ' The case and contract register windows each load their list once at creation.
                mvarfRejestrySpraw.RefreshListV("", 0)
            ElseIf mvarfRejestrySpraw.IsDisposed Then
                mvarfRejestrySpraw = New frmRejestrySpraw
                mvarfRejestrySpraw.RefreshListV("", 0)
            End If
            fRejestrySpraw = mvarfRejestrySpraw
        End Get
    End Property

    Friend ReadOnly Property fRejestryUmow() As frmRejestryUmow
        Get
            If mvarfRejestryUmow Is Nothing Then
                mvarfRejestryUmow = New frmRejestryUmow
                mvarfRejestryUmow.RefreshListV("", 0)
            ElseIf mvarfRejestryUmow.IsDisposed Then
                mvarfRejestryUmow = New frmRejestryUmow
                mvarfRejestryUmow.RefreshListV("", 0)
            End If
            fRejestryUmow = mvarfRejestryUmow
        End Get
    End Property

    Friend ReadOnly Property fRodzajeCzlonkow() As frmRodzajeCzlonkow
        Get
            If mvarfRodzajeCzlonkow Is Nothing Then
                mvarfRodzajeCzlonkow = New frmRodzajeCzlonkow
                ' Loaded once at creation and dropped by ResetValues.
                mvarfRodzajeCzlonkow.RefreshListV("", 0)
            ElseIf mvarfRodzajeCzlonkow.IsDisposed Then
                mvarfRodzajeCzlonkow = New frmRodzajeCzlonkow
                mvarfRodzajeCzlonkow.RefreshListV("", 0)
            End If
            fRodzajeCzlonkow = mvarfRodzajeCzlonkow
        End Get
    End Property

    Friend ReadOnly Property fFolderyPrzesylekEmail() As frmFolderyPrzesylekEmail
        Get
            If mvarfFolderyPrzesylekEmail Is Nothing Then
                mvarfFolderyPrzesylekEmail = New frmFolderyPrzesylekEmail
                ' The email folder list is loaded once at creation, separately from
                ' fPrzesylkiEmail.
                mvarfFolderyPrzesylekEmail.RefreshListV("", 0)
            ElseIf mvarfFolderyPrzesylekEmail.IsDisposed Then
                mvarfFolderyPrzesylekEmail = New frmFolderyPrzesylekEmail
                mvarfFolderyPrzesylekEmail.RefreshListV("", 0)
            End If
            fFolderyPrzesylekEmail = mvarfFolderyPrzesylekEmail
        End Get
    End Property

    Friend ReadOnly Property fCzlonkowie() As frmCzlonkowie
        Get
            If mvarfCzlonkowie Is Nothing Then
                ' Created bare, with no filter and no list load, like fUmowy.
                mvarfCzlonkowie = New frmCzlonkowie
            ElseIf mvarfCzlonkowie.IsDisposed Then
                mvarfCzlonkowie = New frmCzlonkowie
            End If
            fCzlonkowie = mvarfCzlonkowie
        End Get
    End Property

    Friend ReadOnly Property fStatusyLokali() As frmStatusyLokali
        Get
            If mvarfStatusyLokali Is Nothing Then
                mvarfStatusyLokali = New frmStatusyLokali
                ' Loaded once at creation and dropped by ResetValues.
                mvarfStatusyLokali.RefreshListV("", 0)
            ElseIf mvarfStatusyLokali.IsDisposed Then
                mvarfStatusyLokali = New frmStatusyLokali
                mvarfStatusyLokali.RefreshListV("", 0)
            End If
            fStatusyLokali = mvarfStatusyLokali
        End Get
    End Property

    Friend ReadOnly Property fRodzajeOsobLokali() As frmRodzajeOsobLokali
        Get
            If mvarfRodzajeOsobLokali Is Nothing Then
                mvarfRodzajeOsobLokali = New frmRodzajeOsobLokali
                mvarfRodzajeOsobLokali.RefreshListV("", 0)
            ElseIf mvarfRodzajeOsobLokali.IsDisposed Then
                mvarfRodzajeOsobLokali = New frmRodzajeOsobLokali
                mvarfRodzajeOsobLokali.RefreshListV("", 0)
            End If
            fRodzajeOsobLokali = mvarfRodzajeOsobLokali
        End Get
    End Property

    Friend ReadOnly Property fKluczePodzialoweKosztow() As frmKluczePodzialoweKosztow
        Get
            If mvarfKluczePodzialoweKosztow Is Nothing Then
                mvarfKluczePodzialoweKosztow = New frmKluczePodzialoweKosztow
                ' Loaded once at creation and dropped by ResetValues.
                mvarfKluczePodzialoweKosztow.RefreshListV("", 0)
            ElseIf mvarfKluczePodzialoweKosztow.IsDisposed Then
                mvarfKluczePodzialoweKosztow = New frmKluczePodzialoweKosztow
                mvarfKluczePodzialoweKosztow.RefreshListV("", 0)
            End If
            fKluczePodzialoweKosztow = mvarfKluczePodzialoweKosztow
        End Get
    End Property

    Friend ReadOnly Property fSprawozdaniaKrs() As frmSprawozdaniaKrs
        Get
            If mvarfSprawozdaniaKrs Is Nothing Then
                mvarfSprawozdaniaKrs = New frmSprawozdaniaKrs
                ' Loaded once at creation and dropped by ResetValues.
                mvarfSprawozdaniaKrs.RefreshListV("", 0)
            ElseIf mvarfSprawozdaniaKrs.IsDisposed Then
                mvarfSprawozdaniaKrs = New frmSprawozdaniaKrs
                mvarfSprawozdaniaKrs.RefreshListV("", 0)
            End If
            fSprawozdaniaKrs = mvarfSprawozdaniaKrs
        End Get
    End Property

    Friend ReadOnly Property fGrupyST() As FrmGrupyST
        Get
            If mvarfGrupyST Is Nothing Then
                mvarfGrupyST = New FrmGrupyST
                ' The fixed-asset dictionary windows from here on each load their list once at
                ' creation and are all dropped by ResetValues.
                mvarfGrupyST.RefreshListV("", 0)
            ElseIf mvarfGrupyST.IsDisposed Then
                mvarfGrupyST = New FrmGrupyST
                mvarfGrupyST.RefreshListV("", 0)
            End If
            fGrupyST = mvarfGrupyST
        End Get
    End Property

    Friend ReadOnly Property fPodgrupyST() As FrmPodgrupyST
        Get
            If mvarfPodGrupyST Is Nothing Then
                mvarfPodGrupyST = New FrmPodgrupyST
                mvarfPodGrupyST.RefreshListV("", 0)
            ElseIf mvarfPodGrupyST.IsDisposed Then
                mvarfPodGrupyST = New FrmPodgrupyST
                mvarfPodGrupyST.RefreshListV("", 0)
            End If
            fPodgrupyST = mvarfPodGrupyST
        End Get
    End Property

    Friend ReadOnly Property fSposobyNabyciaST() As FrmSposobyNabyciaST
        Get
            If mvarfSposobyNabyciaST Is Nothing Then
                mvarfSposobyNabyciaST = New FrmSposobyNabyciaST
                mvarfSposobyNabyciaST.RefreshListV("", 0)
            ElseIf mvarfSposobyNabyciaST.IsDisposed Then
                mvarfSposobyNabyciaST = New FrmSposobyNabyciaST
                mvarfSposobyNabyciaST.RefreshListV("", 0)
            End If
            fSposobyNabyciaST = mvarfSposobyNabyciaST
        End Get
    End Property

    Friend ReadOnly Property fMetodyAmortyzacjiST() As FrmMetodyAmortyzacjiST
        Get
            If mvarfMetodyAmortyzacjiST Is Nothing Then
                mvarfMetodyAmortyzacjiST = New FrmMetodyAmortyzacjiST
                mvarfMetodyAmortyzacjiST.RefreshListV("", 0)
            ElseIf mvarfMetodyAmortyzacjiST.IsDisposed Then
                mvarfMetodyAmortyzacjiST = New FrmMetodyAmortyzacjiST
                mvarfMetodyAmortyzacjiST.RefreshListV("", 0)
            End If
            fMetodyAmortyzacjiST = mvarfMetodyAmortyzacjiST
        End Get
    End Property

    Friend ReadOnly Property fMiejscaUzytkowaniaST() As FrmMiejscaUzytkowaniaST
        Get
            If mvarfMiejscaUzytkowaniaST Is Nothing Then
                mvarfMiejscaUzytkowaniaST = New FrmMiejscaUzytkowaniaST
                mvarfMiejscaUzytkowaniaST.RefreshListV("", 0)
            ElseIf mvarfMiejscaUzytkowaniaST.IsDisposed Then
                mvarfMiejscaUzytkowaniaST = New FrmMiejscaUzytkowaniaST
                mvarfMiejscaUzytkowaniaST.RefreshListV("", 0)
            End If
            fMiejscaUzytkowaniaST = mvarfMiejscaUzytkowaniaST
        End Get
    End Property

    Friend ReadOnly Property fPrzyczynyLikwidacjiST() As FrmPrzyczynyLikwidacjiST
        Get
            If mvarfPrzyczynyLikwidacjiST Is Nothing Then
                mvarfPrzyczynyLikwidacjiST = New FrmPrzyczynyLikwidacjiST
                mvarfPrzyczynyLikwidacjiST.RefreshListV("", 0)
            ElseIf mvarfPrzyczynyLikwidacjiST.IsDisposed Then
                mvarfPrzyczynyLikwidacjiST = New FrmPrzyczynyLikwidacjiST
                mvarfPrzyczynyLikwidacjiST.RefreshListV("", 0)
            End If
            fPrzyczynyLikwidacjiST = mvarfPrzyczynyLikwidacjiST
        End Get
    End Property

    Friend ReadOnly Property fRodzajeDokumentowST() As FrmRodzajeDokumentowST
        Get
            If mvarfRodzajeDokumentowST Is Nothing Then
                mvarfRodzajeDokumentowST = New FrmRodzajeDokumentowST
                ' The RodzajeDokumentowST list is cleared only by ResetCollections, while this
                ' window is cleared only by ResetValues.
                mvarfRodzajeDokumentowST.RefreshListV("", 0)
            ElseIf mvarfRodzajeDokumentowST.IsDisposed Then
                mvarfRodzajeDokumentowST = New FrmRodzajeDokumentowST
                mvarfRodzajeDokumentowST.RefreshListV("", 0)
            End If
            fRodzajeDokumentowST = mvarfRodzajeDokumentowST
        End Get
    End Property

    Friend ReadOnly Property fSchematyKsST() As FrmSchematyKsST
        Get
            If mvarfSchematyKsST Is Nothing Then
                mvarfSchematyKsST = New FrmSchematyKsST
                mvarfSchematyKsST.RefreshListV("", 0)
            ElseIf mvarfSchematyKsST.IsDisposed Then
                mvarfSchematyKsST = New FrmSchematyKsST
                mvarfSchematyKsST.RefreshListV("", 0)
            End If
            fSchematyKsST = mvarfSchematyKsST
        End Get
    End Property

    ''' <summary>
    ''' The filter also receives Me.Db as it is at creation. ResetValues drops this form on a
    ''' switch.
    ''' </summary>
    Friend ReadOnly Property fSrodkiTrwale() As FrmSrodkiTrwale
        Get
            If mvarfSrodkiTrwale Is Nothing Then
                mvarfSrodkiTrwale = New FrmSrodkiTrwale
                mvarfSrodkiTrwale.Filtr = New CFiltrSrodkiTrwale(CurrentUser.Config.DataSystemowa, CurrentUser.Config.Okres, Me.Db)
            ElseIf mvarfSrodkiTrwale.IsDisposed Then
                mvarfSrodkiTrwale = New FrmSrodkiTrwale
                mvarfSrodkiTrwale.Filtr = New CFiltrSrodkiTrwale(CurrentUser.Config.DataSystemowa, CurrentUser.Config.Okres, Me.Db)
            End If
            fSrodkiTrwale = mvarfSrodkiTrwale
        End Get
    End Property

    Friend ReadOnly Property fDokumentyST() As FrmDokumentyST
        Get
            If mvarfDokumentyST Is Nothing Then
                mvarfDokumentyST = New FrmDokumentyST
                ' Gets the same three values as fSrodkiTrwale, including Me.Db as it stands at
                ' creation.
                mvarfDokumentyST.Filtr = New CFiltrDokumentyST(CurrentUser.Config.DataSystemowa, CurrentUser.Config.Okres, Me.Db)
            ElseIf mvarfDokumentyST.IsDisposed Then
                mvarfDokumentyST = New FrmDokumentyST
                mvarfDokumentyST.Filtr = New CFiltrDokumentyST(CurrentUser.Config.DataSystemowa, CurrentUser.Config.Okres, Me.Db)
            End If
            fDokumentyST = mvarfDokumentyST
        End Get
    End Property

    Friend ReadOnly Property fWzorceDokKsef() As FrmWzorceDokKsef
        Get
            If mvarfWzorceDokKsef Is Nothing Then
                mvarfWzorceDokKsef = New FrmWzorceDokKsef
                ' The KSeF template window is a plain list, unlike fDokumentyKsef and
                ' fZadaniaKsef, which start from a filter.
                mvarfWzorceDokKsef.RefreshListV("", 0)
            ElseIf mvarfWzorceDokKsef.IsDisposed Then
                mvarfWzorceDokKsef = New FrmWzorceDokKsef
                mvarfWzorceDokKsef.RefreshListV("", 0)
            End If
            fWzorceDokKsef = mvarfWzorceDokKsef
        End Get
    End Property

    ''' <summary>
    ''' ResetValues does not clear this field.
    ''' </summary>
    Friend ReadOnly Property fHelpArticles() As frmHelpArticles
        Get
            If mvarfHelpArticles Is Nothing Then
                mvarfHelpArticles = New frmHelpArticles
                mvarfHelpArticles.RefreshListV("", 0)
            ElseIf mvarfHelpArticles.IsDisposed Then
                mvarfHelpArticles = New frmHelpArticles
                mvarfHelpArticles.RefreshListV("", 0)
            End If
            fHelpArticles = mvarfHelpArticles
        End Get
    End Property


#End Region

#Region "[Db]"

    ''' <summary>
    ''' Declared WithEvents, so assigning another CDb through Db moves the ZmianaEwidencji handler
    ''' to the new object. The first CDb is created together with the CApp instance.
    ''' </summary>
    Private WithEvents mvarDb As New CDb
    Friend Property Db() As CDb
        Get
            ' Returns the live CDb object, so callers share the connection held by this CApp.
            Db = mvarDb
        End Get
        Set(ByVal Value As CDb)
            ' Because the field is WithEvents, events of the old CDb stop reaching
            ' mvarDb_ZmianaEwidencji once another object is assigned; assigning Nothing unhooks
            ' the handler altogether.
            mvarDb = Value
        End Set
    End Property

    ''' <summary>
    ''' On an ewidencja switch, every cached list, setting and window reference is dropped so the
    ''' next read rebuilds it for the new ewidencja. Windows already open are not closed.
    ''' </summary>
    Private Sub mvarDb_ZmianaEwidencji(ByVal lObjItem As CEwidencja) Handles mvarDb.ZmianaEwidencji
        ' ResetValues and ResetCollections only assign Nothing, so their order does not matter;
        ' together they drop every list and window reference either one covers. The lObjItem
        ' argument is not used here.
        ResetValues()
        ResetCollections()
    End Sub
#End Region


#Region "Help"

    ''' <summary>
    ''' A connection separate from Db. A new CDb replaces it whenever Connected is False.
    ''' </summary>
    Friend ReadOnly Property HelpDb() As CDb
        Get
            ' Each read checks Connected, so a dropped connection makes the next read return a
            ' fresh CDb. A caller that kept the old reference keeps the disconnected one.
            If IsNothing(mvarHelpDb) Then
                mvarHelpDb = New CDb
            Else
                If mvarHelpDb.Connected = False Then
                    mvarHelpDb = New CDb
                End If
            End If
            Return mvarHelpDb
        End Get
    End Property

    ''' <summary>
    ''' Declared after the property that uses it, which VB allows; neither reset touches it.
    ''' </summary>
    Dim mvarHelpDb As CDb
    ''' <summary>
    ''' Created once; no reset clears it.
    ''' </summary>
    Friend ReadOnly Property Help() As CHelp
        Get
            ' Created on first read only; later reads return the same CHelp.
            If IsNothing(mvarHelp) Then
                mvarHelp = New CHelp
            End If
            Return mvarHelp
        End Get
    End Property

    ''' <summary>
    ''' ResetValues does not clear this field.
    ''' </summary>
    Friend ReadOnly Property fHelpItems() As frmHelpItems
        Get
            ' OrElse short-circuits, so IsDisposed is read only when the field is set; this is the
            ' same rule the other getters spell out as two separate branches.
            If mvarfHelpItems Is Nothing OrElse mvarfHelpItems.IsDisposed Then
                mvarfHelpItems = New frmHelpItems
                mvarfHelpItems.RefreshListV("", 0)
            End If
            fHelpItems = mvarfHelpItems
        End Get
    End Property
#End Region

End Class
