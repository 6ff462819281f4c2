' Shows the header data read from a database backup file and restores that database on a SQL
' Server. Item holds a CBackupFileInfo whose LogOnInfo supplies the connection parameters.
' PVButtonClick handles the buttons, while PVFillForm and PVKlawisze refresh the display and the
' button states after each change. Picking a file fills the item from the file header. New
' connection parameters come back from a child frmLogOnInfo through its PVFormEvent.
Option Explicit On

Imports System.ServiceProcess

Public NotInheritable Class frmBackupFile
    Inherits frmBaseItem

#Region "Deklaracje"
    ''' <summary>
    ''' Declared WithEvents so that PVFormEvent from the child form reaches fLogOnInfo_PVFormEvent;
    ''' a new instance is created on each click of the connection button.
    ''' </summary>
    Private WithEvents fLogOnInfo As frmLogOnInfo
    Private mvarServerFolder As CServerFolder

#End Region '"Deklaracje"

#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
#End Region 'Windows Form Designer generated code

#Region "Funkcje prywatne"

    ''' <summary>
    ''' Clears the list and rebuilds it, so repeated calls after loading a file or changing the
    ''' connection do not duplicate rows; each row is a label with the value as its sub-item.
    ''' </summary>
    Protected Overrides Sub PVFillForm()
        Dim i As CBackupFileInfo
        Dim lLstItem As ListViewItem

        i = CType(Item, CBackupFileInfo)
        txtFileName.Text = i.FileName
        ' Shows computer/server and the user name only; the password is not displayed.
        txtParametryPolaczenia.Text = i.LogOnInfo.ComputerName & "/" & i.LogOnInfo.ServerName & " Użytkownik: " & i.LogOnInfo.UserName


        ListV.Items.Clear()
        With i
            lLstItem = New ListViewItem("Nazwa kopii")
            lLstItem.SubItems.Add(.BackupName)
            ListV.Items.Add(lLstItem)

            lLstItem = New ListViewItem("Opis kopii")
            lLstItem.SubItems.Add(.BackupDescription)
            ListV.Items.Add(lLstItem)

            lLstItem = New ListViewItem("Nazwa bazy danych")
            lLstItem.SubItems.Add(.DatabaseName)
            ListV.Items.Add(lLstItem)

            lLstItem = New ListViewItem("Wersja bazy danych")
            lLstItem.SubItems.Add(CStr(.DatabaseVersion))
            ListV.Items.Add(lLstItem)

            lLstItem = New ListViewItem("Data wykonania")
            lLstItem.SubItems.Add(CStr(.BackupStartDate))
            ListV.Items.Add(lLstItem)

            lLstItem = New ListViewItem("Użytkownik")
            lLstItem.SubItems.Add(.UserName)
            ListV.Items.Add(lLstItem)

            lLstItem = New ListViewItem("Strona kodowa")
            lLstItem.SubItems.Add(CStr(.CodePage))
            ListV.Items.Add(lLstItem)

            lLstItem = New ListViewItem("Sposób sortowania")
            lLstItem.SubItems.Add(.Collation)
            ListV.Items.Add(lLstItem)

            lLstItem = New ListViewItem("Nazwa serwera")
            lLstItem.SubItems.Add(.ServerName)
            ListV.Items.Add(lLstItem)

            lLstItem = New ListViewItem("Lokalizacja / folder")
            lLstItem.SubItems.Add(.BackupSqlDataFolder)
            ListV.Items.Add(lLstItem)
        End With
    End Sub

    ''' <summary>
    ''' Enables the buttons in two stages: BtPlik needs all five connection fields non-empty, and
    ''' BtRestore also needs a chosen file and a database name read from it. Example: with the
    ''' connection complete but no file chosen, only BtPlik is enabled.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim i As CBackupFileInfo
        Dim lBo As Boolean

        i = CType(Item, CBackupFileInfo)
        'Zatwierdzenie
        lBo = True

        With i.LogOnInfo
            If .ComputerName = "" Then lBo = False
            If .ServerName = "" Then lBo = False
            If .DatabaseName = "" Then lBo = False
            If .UserName = "" Then lBo = False
            If .Password = "" Then lBo = False
        End With

        BtPlik.Enabled = lBo

        ' lBo is not reset here, so a missing connection field also keeps BtRestore disabled.
        If txtFileName.Text = "" Then lBo = False
        If i.DatabaseName = "" Then lBo = False

        BtRestore.Enabled = lBo

    End Sub

    ''' <summary>
    ''' Dispatches on the button tag; any tag not handled here is passed to the base form.
    ''' </summary>
    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Dim i As CBackupFileInfo

        i = CType(Item, CBackupFileInfo)

        Select Case lStrTag
            Case "BTPLIK"
                Try
                    If DlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        If Trim(DlgOpen.FileName <> "") Then
                            txtFileName.Text = DlgOpen.FileName

                            'Teraz sprawdzenie pliku kopii.
                            Dim lCDatabase As CDatabaseTools
                            Dim lRet As CRet

                            lCDatabase = New CDatabaseTools
                            ' Fills i from the backup header through the current connection. The
                            ' steps that follow refresh the list and let BtRestore pick up the
                            ' database name just read. Any exception in this path only shows a
                            ' message.
                            lRet = lCDatabase.GetBackupFileInfo(i, i.LogOnInfo, txtFileName.Text)

                            PVSetItem(i)
                            PVFillForm()
                            PVKlawisze()
                        End If
                    End If
                Catch ex As Exception
                    MsgBox("Nie można odczytać pliku kopii! " & vbCrLf & "Dodatkowe informacje: " & ex.Message, MsgBoxStyle.Exclamation, "Odtwarzanie danych z kopii")
                End Try

            Case "BTPARAMETRYPOLACZENIA"
                ' The child form gets the same LogOnInfo object; the edited result arrives through
                ' fLogOnInfo_PVFormEvent.
                fLogOnInfo = New frmLogOnInfo
                fLogOnInfo.Item = i.LogOnInfo
                fLogOnInfo.Show()
                fLogOnInfo.Activate()

            Case "BTRESTORE"
                Dim lCDatabase As CDatabaseTools
                Dim lRet As CRet

                lCDatabase = New CDatabaseTools

                ' DefaultButton2 makes "No" the default answer, so pressing Enter does not start a
                ' restore.
                If MsgBox("Czy na pewno chcesz odtworzyć dane z kopii z dnia " & CStr(i.BackupStartDate) & " zachowanej w pliku: " & i.FileName & " ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Odtwarzanie danych z kopii") = MsgBoxResult.Yes Then
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    ' When the target is the database the application is connected to, the
                    ' connection switches to master first, because SQL Server cannot restore a
                    ' database that this connection is using.
                    If i.DatabaseName = ObjApp.MainConfig.CfgDatabaseName Then
                        ObjApp.MainConfig.Db.ExecuteNonQuerySqlCommand("USE master")
                    End If

                    Dim lStrTargetFolder As String = ""
                    lRet = lCDatabase.GetCurrentSqlDataFolder(lStrTargetFolder, i.LogOnInfo)

                    ' If the server's current data folder is unknown (empty) or equals the folder
                    ' stored in the backup, the files are restored in place. Otherwise True and
                    ' the new folder are passed so the files are placed there.
                    If lStrTargetFolder = "" OrElse lStrTargetFolder = i.BackupSqlDataFolder Then
                        lRet = lCDatabase.RestoreDatabase(i, i.LogOnInfo, False, "")
                    Else
                        'Zmiana foldera docelowego.
                        lRet = lCDatabase.RestoreDatabase(i, i.LogOnInfo, True, lStrTargetFolder)
                    End If


                    System.Windows.Forms.Cursor.Current = Cursors.Default

                    If lRet.BResult Then
                        MsgBox("Odtworzenie danych z kopii zakończone powodzeniem.", MsgBoxStyle.Information, "Odtwarzanie danych z kopii")
                        Me.Close()
                    Else
                        ' lRet(0) supplies the first message returned by the failed restore.
                        MsgBox("Odtworzenie danych z kopii zakończone niepowodzeniem! " & vbCrLf & "Dodatkowe informacje: " & lRet(0), MsgBoxStyle.Information, "Odtwarzanie danych z kopii")
                    End If

                    ' Switches back to the application's database. A "]" in the name is doubled
                    ' inside the brackets, so a name a]b becomes [a]]b].
                    If i.DatabaseName = ObjApp.MainConfig.CfgDatabaseName Then
                        ObjApp.MainConfig.Db.ExecuteNonQuerySqlCommand("USE [" & Replace(ObjApp.MainConfig.CfgDatabaseName, "]", "]]") & "]")
                    End If

                End If

            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

    ''' <summary>
    ''' Only an OK event replaces LogOnInfo with the returned item. The buttons are recomputed for
    ''' any event, and the reference is released so the next click creates a new form.
    ''' </summary>
    Private Sub fLogOnInfo_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As CFormEvent) Handles fLogOnInfo.PVFormEvent
        Dim i As CBackupFileInfo

        i = CType(Item, CBackupFileInfo)
        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                i.LogOnInfo = CType(e.Item, CLogOnInfo)
                PVFillForm()
        End Select
        PVKlawisze()

        fLogOnInfo = Nothing
    End Sub

#End Region


End Class
