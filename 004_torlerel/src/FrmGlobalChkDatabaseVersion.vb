''' <summary>
''' Checks, and where needed updates, the database structure of every register that has a period for
''' a chosen year. The year list is filled first. The RUN button asks for confirmation, locks the
''' buttons and calls Run. Run makes two passes over the owner's registers. The first pass counts
''' the registers that qualify. The second opens and closes each one through CDb, updating a
''' progress label with an estimate of the time left. All results are gathered into one CRet, whose
''' info list is shown only if any register failed.
''' </summary>
Public NotInheritable Class FrmGlobalChkDatabaseVersion
    Protected Overrides Sub PVFillForm()
        LblInfo01.Text = "Funkcja sprawdza struktury baz danych wszystkich ewidencji." +
                         " W przypadku jeżeli baza danych ma strukturę pochodzącą ze starszej wersji programu zostanie ona zaktualizowana do bieżącej wersji."
        LblInfo02.Text = "Przed wykonaniem procedury sprawdzania struktur baz danych zalecane jest wykonanie kopii danych."
        LblInfo03.Text = "Jeżeli program Pro Norsarix jest zainstalowany na wielu stanowiskach, dopilnuj aby na innych stanowiskach nie był uruchomiony!"

        LblPostep.Text = ""

        CboRok.Items.Clear()
        Dim lInt, lIntTo As Integer
        lInt = Now.Year
        ' The loop runs from this year down to the previous one, so the combo holds two years,
        ' newest first, and index 0 selects the current year.
        lIntTo = Now.Year - 1

        Do While lInt >= lIntTo
            CboRok.Items.Add(New CListItem(lInt, lInt))

            lInt -= 1
        Loop

        CboRok.SelectedIndex = 0

        LblPostep.Text = ""
        LblPostep.Height = 50
    End Sub

    Protected Overrides Sub PVButtonClick(lStrTag As String)
        Dim lLicenseOwner As CLicenseOwner = Item

        Select Case lStrTag
            Case "RUN"
                If MsgBox("Wykonać sprawdzenie stuktur baz danych wszystkich ewidencji?", vbQuestion + vbYesNo + vbDefaultButton2, "Sprawdzenie") = vbYes Then
                    BtRun.Enabled = False
                    BtClose.Enabled = False

                    ' The Id of the selected list item is the year passed to Run.
                    Dim lRet As CRet = Run(lLicenseOwner, (CType(CboRok.SelectedItem, CListItem).Id))

                    If lRet.BResult = True Then
                        MsgBox("Operacja sprawdzenia stuktur baz danych zakończona.", vbInformation, "Sprawdzenie")

                    Else
                        ' On failure the list shows every entry gathered by Run, including the OK
                        ' lines, not only the errors.
                        Dim lfrmlist As New frmInfoList
                        lfrmlist.PVSetItem(lRet.InfoItems)
                        lfrmlist.ShowDialog(Me)
                        lfrmlist.Close()
                        lfrmlist.Dispose()
                    End If

                    LblPostep.Text = "Zakończono"

                    BtClose.Enabled = True
                    BtRun.Enabled = True
                End If

            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

    Public Function Run(lLicenseOwner As CLicenseOwner, lRok As Integer) As CRet
        Dim lRet As New CRet
        Dim lC As Integer = 0
        Dim lCount As Integer = 0
        Dim ldateStart As Date
        Dim lStrWait As String = ""

        ' The first pass counts only the registers the second pass will process, so "(lC z
        ' lCount)" and the time estimate share the same total.
        For Each lEwidencja As CEwidencja In lLicenseOwner.Ewidencje
            If IsNothing(lEwidencja.Okresy.ItemByRok(lRok)) = False Then
                lCount += 1
            End If
        Next

        '# na limit w czasie
        Dim lTimeLimit As Integer = lCount * 7
        ' The starting estimate is 7 seconds per register; with 4 registers the label first shows
        ' "Pozostało 28 sek.". lTimeUse adds up the whole seconds spent so far.
        Dim lTimeUse As Integer = 0

        For Each lEwidencja As CEwidencja In lLicenseOwner.Ewidencje
            If IsNothing(lEwidencja.Okresy.ItemByRok(lRok)) = False Then
                Dim lRetP As New CRet
                Dim lDb As New CDb
                ldateStart = Now

                Try
                    lC += 1

                    ' A value of 60 matches "1 To 60" first, so it is shown in seconds. Above 60
                    ' it is shown in minutes, e.g. 180 gives "3 min.". Zero or less shows no
                    ' estimate.
                    Select Case lTimeLimit
                        Case Is <= 0
                            lStrWait = ""
                        Case 1 To 60
                            lStrWait = "Pozostało " & Format(CInt(lTimeLimit), "0") & " sek."
                        Case Is >= 60
                            lStrWait = "Pozostało " & Format(lTimeLimit / 60, "0") & " min."
                    End Select

                    LblPostep.Text = "Proszę czekać ... " + vbCrLf + lEwidencja.Nazwa & vbCrLf & "(" & lC & " z " & lCount & ") " & lStrWait
                    ' Run works on the UI thread, so the label is repainted only here.
                    Application.DoEvents()

                    lRetP = lDb.OtworzEwidencjeForDbAdmin(lEwidencja,
                        lEwidencja.Okresy.ItemByRok(lRok))

                    If lRetP.BResult = True Then
                        lRet.AddInfoItem(CInfoListItem.eInfoType.Info, "OK - " & lEwidencja.Nazwa)
                    Else
                        lRet.AddInfoItem(CInfoListItem.eInfoType.Blad, "Błąd - " & lEwidencja.Nazwa & ". " & lRetP(0))
                        ' Any failure sets BResult to False and nothing sets it back, so a single
                        ' bad register makes the caller show the list.
                        lRet.BResult = False
                    End If

                Catch ex As Exception
                    lRet.AddInfoItem(CInfoListItem.eInfoType.Blad, "Błąd - " & lEwidencja.Nazwa & ". " & ex.Message)
                    lRet.BResult = False
                End Try

                ' This runs after the Try/Catch whether the open succeeded, failed or threw, so
                ' each register is closed before the next one is opened.
                lDb.ZamknijEwidencjeForDbAdmin()
                lDb = Nothing

                lTimeUse += DateDiff(DateInterval.Second, ldateStart, Now)
                ' The new estimate is the average time per finished register times the number
                ' left; after 2 of 5 registers in 20 s it is 10 × 3 = 30 s.
                lTimeLimit = (lTimeUse / lC) * (lCount - lC)
            End If
        Next

        Return lRet
    End Function
End Class
