' Configures the connection to an external-documents SQL database stored on ObjApp.LicenseOwner.
' PVFillForm copies the stored settings into the text boxes, and PVFillObject copies them back.
' PVKlawisze enables the controls from the DokZewn flag and the field contents, and it reuses
' PVValidateForm for OK and Save. The create button builds a CLogOnInfo from the fields, creates
' the database, then opens a connection and creates the table. Only when every step succeeds are
' the fields written back and saved. The stored password is never shown; a placeholder stands in
' for it.
Imports PVDatabaseStruct
Imports PVDatabaseStruct.Enova

Public Class frmDokZewnCfg


    ''' <summary>
    ''' Placeholder shown in both password boxes instead of the stored password. Text equal to it is
    ''' treated as unchanged, so the stored value is kept.
    ''' </summary>
    Private mvarHasloGwiazdki As String = "*****************"


    Protected Overrides Sub PVFillForm()
        With ObjApp.LicenseOwner
            ' Any DokZewn value other than Yes shows the box unchecked.
            ChkDokZewn.Checked = .DokZewn = CApp.YesNo.Yes
            TxtDokZewnComputerName.Text = .DokZewnComputerName
            TxtDokZewnInstanceName.Text = .DokZewnInstanceName
            TxtDokZewnDatabaseName.Text = .DokZewnDatabaseName
            TxtDokZewnUserName.Text = .DokZewnUserName
            ' Both boxes get the same placeholder, so the match checks pass until the user edits
            ' one of them.
            TxtDokZewnUserPwd.Text = mvarHasloGwiazdki
            TxtDokZewnUserPwd2.Text = mvarHasloGwiazdki
        End With
    End Sub
    Protected Overrides Sub PVFillObject()
        ' The DokZewn flag is not written back here, which matches the checkbox being disabled.
        With ObjApp.LicenseOwner
            .DokZewnComputerName = TxtDokZewnComputerName.Text
            .DokZewnInstanceName = TxtDokZewnInstanceName.Text
            .DokZewnDatabaseName = TxtDokZewnDatabaseName.Text
            .DokZewnUserName = TxtDokZewnUserName.Text
            If TxtDokZewnUserPwd.Text <> mvarHasloGwiazdki Then   'hasło (uzyskane DOTYCHCZAS) zostaje bez zmian
                .DokZewnUserPwd = TxtDokZewnUserPwd.Text
            End If
        End With
    End Sub
    Protected Overrides Sub PVKlawisze()

        With ObjApp.LicenseOwner

            ChkDokZewn.Enabled = False 'Z POZIOMU TEGO FORMULARZA - OPCJA ODHACZENIA JEST WYŁĄCZONA (!)
            TxtDokZewnComputerName.Enabled = (.DokZewn = CApp.YesNo.Yes)
            TxtDokZewnInstanceName.Enabled = (.DokZewn = CApp.YesNo.Yes)
            TxtDokZewnDatabaseName.Enabled = False 'Z POZIOMU TEGO FORMULARZA - NAZWY NIE BBĘDZIE MOŻNA EDYTOWAĆ (!)
            TxtDokZewnUserName.Enabled = (.DokZewn = CApp.YesNo.Yes)
            TxtDokZewnUserPwd.Enabled = (.DokZewn = CApp.YesNo.Yes)
            TxtDokZewnUserPwd2.Enabled = (.DokZewn = CApp.YesNo.Yes)

            ' The button starts enabled and each failed check turns it off. Unlike PVValidateForm,
            ' a blank instance name is allowed here and the DokZewn flag is ignored. The password
            ' is not trimmed, so a password of spaces counts as filled.
            BtCreateDatabase.Enabled = True
            If Trim(TxtDokZewnComputerName.Text) = "" Then BtCreateDatabase.Enabled = False
            If Trim(TxtDokZewnDatabaseName.Text) = "" Then BtCreateDatabase.Enabled = False
            If Trim(TxtDokZewnUserName.Text) = "" Then BtCreateDatabase.Enabled = False
            If TxtDokZewnUserPwd.Text = "" Then BtCreateDatabase.Enabled = False
            If TxtDokZewnUserPwd.Text <> TxtDokZewnUserPwd2.Text Then BtCreateDatabase.Enabled = False

            ' For example, a blank instance name disables OK and Save while the create button
            ' stays enabled.
            With PVValidateForm()
                BtOk.Enabled = .BResult
                BtSave.Enabled = .BResult
            End With
        End With

    End Sub
    ''' <summary>
    ''' All six checks must pass. The placeholder counts as a non-empty password, so an unedited
    ''' form validates.
    ''' </summary>
    Protected Overrides Function PVValidateForm() As CRet
        Dim mvarBResult As Boolean = True
        If Trim(TxtDokZewnComputerName.Text) = "" Then mvarBResult = False
        If Trim(TxtDokZewnInstanceName.Text) = "" Then mvarBResult = False
        If Trim(TxtDokZewnDatabaseName.Text) = "" Then mvarBResult = False
        If Trim(TxtDokZewnUserName.Text) = "" Then mvarBResult = False
        If TxtDokZewnUserPwd.Text = "" Then mvarBResult = False
        If TxtDokZewnUserPwd.Text <> TxtDokZewnUserPwd2.Text Then mvarBResult = False
        Return New CRet(mvarBResult)
    End Function


    Private Sub BtCreateDatabase_Click(sender As Object, e As EventArgs) Handles BtCreateDatabase.Click

        Dim objDbRef As New CDatabaseTools
        Dim objCfg As New CLogOnInfo("")
        Dim mvarRetCreateDatabase As New CRet

        'Najpierw odczytaj dane z okna i uzupełnij obiekt z konfiguracją połączenia odebrany w tym miejscu:
        objCfg.ComputerName = TxtDokZewnComputerName.Text
        objCfg.ServerName = TxtDokZewnInstanceName.Text
        objCfg.DatabaseName = TxtDokZewnDatabaseName.Text
        objCfg.UserName = TxtDokZewnUserName.Text
        ' An unedited box still holds the placeholder, so the stored password is used for the
        ' connection.
        If TxtDokZewnUserPwd.Text = mvarHasloGwiazdki Then
            objCfg.Password = ObjApp.LicenseOwner.DokZewnUserPwd
        Else
            objCfg.Password = TxtDokZewnUserPwd.Text
        End If

        'Utwórz bazę o nazwie jak podano:
        mvarRetCreateDatabase = objDbRef.CreateAnySqlDatabase(objCfg, TxtDokZewnDatabaseName.Text)

        If mvarRetCreateDatabase.BResult = True Then

            'Jeśli się udało to dodać tabelę:
            Dim objDb As New CDb
            Dim objDbSql As CSqlDatabaseTools
            Dim objRef As CDokZewnDatabaseVersion

            ' The connection uses the same objCfg, which names the newly created database.
            mvarRetCreateDatabase = objDb.OpenSqlConnection(objCfg)
            If mvarRetCreateDatabase.BResult Then
                objDbSql = New CSqlDatabaseTools(objDb.Cnn)
                objRef = New CDokZewnDatabaseVersion(objDbSql)
                mvarRetCreateDatabase = objRef.Create_DokZewnTable()
                ' The connection is closed right after the table attempt, whether or not it
                ' succeeded.
                objDb.CloseSqlConnection()
                objRef = Nothing
                ' Only this branch writes to LicenseOwner. On any failure a message is shown and
                ' nothing is saved.
                If mvarRetCreateDatabase.BResult Then
                    'bd poprawnie utworzona, wiec zapisz parametry, ktore właśnie wprowadzono:

                    PVFillObject()
                    ObjApp.LicenseOwner.Save()
                Else
                    MsgBox("Nie można utworzyć tabeli dokumentów zewnętrznych!" & vbNewLine, MsgBoxStyle.Critical, "Tworzenie bazy danych dla dokumentów zewnętrznych")
                End If
                objDbSql = Nothing
            Else
                MsgBox("Nie można nawiązać połączenia z bazą danych!" & vbNewLine, MsgBoxStyle.Critical, "Tworzenie bazy danych dla dokumentów zewnętrznych")
            End If
            objDb = Nothing

        Else
            ' Database creation failed, so no connection or table is attempted.
            MsgBox("Nie można utworzyć bazy danych!" & vbNewLine, MsgBoxStyle.Critical, "Tworzenie bazy danych dla dokumentów zewnętrznych")
        End If

        objDbRef = Nothing

    End Sub
End Class
