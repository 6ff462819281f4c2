''' <summary>
''' Sets up and runs generation of the period's "AM" documents for the `CNaliczanieAM` item.
''' `PVFillForm` loads the period and document-type lists and limits the document date to the
''' period. `PVValidateForm` enables `BtGeneruj` once both lists have a selection. On "GENERUJ",
''' after a Yes/No confirmation, the chosen document type is loaded and passed with the period and
''' date to `GenerujDokumentyAMPod`. That call reports progress through `NaliczaneCallback` and
''' fills `lCount`, which is shown before the form closes; on failure the returned `CRet` shows its
''' own message.
''' </summary>
Public NotInheritable Class FrmNaliczanieAM
    Inherits frmBaseItem


    Private ToolsSrodkiTrwale As New CToolsSrodkiTrwale(ObjApp)

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub PVFillForm()

        Dim lObject As CNaliczanieAM = Item

        ' Lists only rows of the item's year with Miesiac other than 0 and Status 0, in month
        ' order, and preselects the item's own period.
        ObjApp.FillAnyCbo(CboOkres, "SELECT Id, Nazwa" & _
                                " FROM tbOkresy" & _
                                " WHERE " & _
                                " Rok = " & CStr(lObject.Okres.Rok) & _
                                " AND Miesiac <> 0 " & _
                                " AND Status = 0 " & _
                                " ORDER BY Rok, Miesiac", New CListItem(lObject.Okres.Id), Nothing)


        ' The date starts at the period's last day, and the two lines after it keep any choice
        ' within that period.
        DtDataDokumentu.Value = lObject.Okres.MaxDate

        If Not IsNothing(lObject.RodzajDokumentuST) Then
            ObjApp.FillAnyCbo(CboRodzajDokumentuST, "SELECT Id, Symbol + ' ' + Nazwa AS Nazwa FROM tbRodzajeDokumentowST WHERE Rola = " & CInt(CRodzajDokumentuST.ERola.AM_POD) & " ORDER BY Sort", New CListItem(lObject.RodzajDokumentuST.Id), Nothing)
        Else
            ObjApp.FillAnyCbo(CboRodzajDokumentuST, "SELECT Id, Symbol + ' ' + Nazwa AS Nazwa FROM tbRodzajeDokumentowST WHERE Rola = " & CInt(CRodzajDokumentuST.ERola.AM_POD) & " ORDER BY Sort", Nothing, Nothing)
        End If

        DtDataDokumentu.MinDate = lObject.Okres.MinDate
        DtDataDokumentu.MaxDate = lObject.Okres.MaxDate


    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim lObject As CNaliczanieAM = Item
        ' The period is fixed by the item, so it cannot be changed here.
        CboOkres.Enabled = False
    End Sub

    Protected Overrides Function PVValidateForm() As CRet

        Dim lBValidate As Boolean = True

        If IsNothing(CboOkres.SelectedItem) Then
            lBValidate = False
        End If

        If IsNothing(CboRodzajDokumentuST.SelectedItem) Then
            lBValidate = False
        End If

        ' Generation is allowed only when both a period and a document type are selected.
        BtGeneruj.Enabled = lBValidate

        Return New CRet(lBValidate)

    End Function

    Protected Overrides Sub PVButtonClick(lStrTag As String)
        Dim lObject As CNaliczanieAM = Item

        Select Case lStrTag
            Case "GENERUJ"
                If MsgBox("Naliczyć amortyzację za " & CboOkres.Text & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim lRodzajDokumentuST As New CRodzajDokumentuST(ObjApp.Db)
                    ' Builds a full document-type object from the Id of the selected list entry,
                    ' which validation has already required.
                    lRodzajDokumentuST.Fill(CType(CboRodzajDokumentuST.SelectedItem, CListItem).Id)

                    Dim lCount As Integer = 0

                    ' After the call, `lCount` is read as the number of documents generated, and
                    ' `BResult` decides between success and error reporting.
                    Dim lRet As CRet = ToolsSrodkiTrwale.GenerujDokumentyAMPod(lObject.Okres, DtDataDokumentu.Value, lRodzajDokumentuST, ObjApp.Db, lCount, AddressOf NaliczaneCallback)

                    If lRet.BResult = True Then

                        MsgBox("Wygenerowano " & lCount & " dokumentów.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Naliczanie amortyzacji")
                        Me.Close()
                    Else
                        lRet.MessageBox("Naliczanie amortyzacji", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)
                    End If

                End If
            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select

    End Sub

    Private Sub NaliczaneCallback(lProgress As CProgress)
        FillProgress(lProgress)
    End Sub

    Private Sub FillProgress(lProgress As CProgress)

        If Me.InvokeRequired Then
            ProgressBar1.Value = lProgress.Percent
        Else
            ProgressBar1.Value = lProgress.Percent
        End If

    End Sub

End Class
