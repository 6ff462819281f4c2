''' <summary>
''' Applies one posting scheme, chosen from tbSchematyKsST, to every fixed asset listed in a
''' CZmianaSchematuKs item. PVFillForm fills the combo, preselecting the item's scheme when it has
''' one. PVValidateForm enables the run button only when a scheme is chosen and the list is
''' non-empty. On GENERUJ, after confirmation, the chosen scheme is loaded into the item and handed
''' to CToolsSrodkiTrwale.ZmianaSchematuKsST, which reports progress through RunCallback. On success
''' the count is shown and the form closes; on failure the returned message is shown and the form
''' stays open.
''' </summary>
Public NotInheritable Class FrmZmianaSchematuKsST

    Dim ToolsSrodkiTrwale As New CToolsSrodkiTrwale(ObjApp)

    Public Sub New()

        ' To wywołanie jest wymagane przez projektanta.
        InitializeComponent()

        ' Dodaj wszelkie inicjowania po wywołaniu InitializeComponent().

    End Sub
    Protected Overrides Sub PVFillForm()
        Dim lZmianaSchematu As CZmianaSchematuKs = Item

        If Not IsNothing(lZmianaSchematu.SchematKs) Then
            ObjApp.FillAnyCbo(CboSchematKs, "SELECT Id, Nazwa FROM tbSchematyKsST ORDER BY Sort", New CListItem(lZmianaSchematu.SchematKs.Id))
        Else
            ObjApp.FillAnyCbo(CboSchematKs, "SELECT Id, Nazwa FROM tbSchematyKsST ORDER BY Sort")
        End If

        ' With 3 assets, the text reads "Zmień schemat księgowania dla 3 środków trwałych".
        BtRun.Text = "Zmień schemat księgowania dla " & lZmianaSchematu.SrodkiTrwale.Count & " środków trwałych"


    End Sub
    ''' <summary>
    ''' Key handling only re-runs validation, keeping the run button in step with the combo.
    ''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lZmianaSchematu As CZmianaSchematuKs = Item

        PVValidateForm()

    End Sub
    Protected Overrides Function PVValidateForm() As CRet
        Dim lZmianaSchematu As CZmianaSchematuKs = Item
        Dim lOK As Boolean

        lOK = True
        If IsNothing(CboSchematKs.SelectedItem) Then lOK = False
        If lZmianaSchematu.SrodkiTrwale.Count = 0 Then lOK = False

        BtRun.Enabled = lOK

        Return New CRet(lOK)

    End Function

    Protected Overrides Sub PVButtonClick(lStrTag As String)
        Dim lZmianaSchematu As CZmianaSchematuKs = Item
        Select Case lStrTag
            Case "GENERUJ"

                If MsgBox("Zmienić schemat księgowania dla " & lZmianaSchematu.SrodkiTrwale.Count & " środków trwałych?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    lZmianaSchematu.SchematKs = New CSchematKsST(ObjApp.Db)
                    ' The cast relies on validation having enabled the button only when an item is
                    ' selected.
                    lZmianaSchematu.SchematKs.Fill(CType(CboSchematKs.SelectedItem, CListItem).Id)

                    Dim lCount As Integer = 0
                    Dim lRet As CRet = ToolsSrodkiTrwale.ZmianaSchematuKsST(lZmianaSchematu, ObjApp.Db, lCount, AddressOf RunCallback)
                    If lRet.BResult Then
                        MsgBox("Zmieniono schemat księgowania dla " & lCount & " środków trwałych.", MsgBoxStyle.Information, "Zmiana schematu księgowania")
                        Me.Close()
                    Else
                        lRet.MessageBox("Zmiana schematu księgowania", MsgBoxStyle.Information)
                    End If

                End If
            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub
    '''<summary>
    ''' Metoda musi być wywoływana przez delegata
    ''' </summary>
    ''' <param name="lProgress"></param>
    Private Sub RunCallback(ByVal lProgress As CProgress)
        If Me.InvokeRequired Then
            Me.ProgressBar1.Value = lProgress.Percent
        Else
            Me.ProgressBar1.Value = lProgress.Percent
        End If
    End Sub

End Class
