''' <summary>
''' Edits an import-readings parameter object by loading its file path and file format into a text
''' box and a drop-down list, then writing both back to the object. OK and Save are enabled only
''' when a format is selected and the named file exists. Choosing a format updates its description
''' text and the button state. The browse button opens a file dialog filtered for that format, then
''' rechecks the buttons.
''' </summary>
Public NotInheritable Class frmImportOdczyty
    Inherits frmBaseItem

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides Sub PVFillForm()
        Dim Obj As CImportOdczytyParams
        Obj = Item

        CboFormatPliku.DropDownStyle = ComboBoxStyle.DropDownList
        TxtFileNameAndPath.Text = Obj.File

        Obj.FillCboFormatPliku(CboFormatPliku, Obj.FormatPliku)

    End Sub

    Protected Overrides Sub PVFillObject()

        Dim Obj As CImportOdczytyParams
        Obj = Item

        Obj.File = TxtFileNameAndPath.Text
        Obj.FormatPliku = CboFormatPliku.SelectedItem.Id

    End Sub

    Protected Overrides Sub PVKlawisze()
        Dim Valid As Boolean
        ' Starts from the base validation result, which is always True here, so the checks below
        ' can only turn it off.
        Valid = PVValidateForm.BResult

        ' The path box is always disabled, so the path can change only through the browse dialog.
        TxtFileNameAndPath.Enabled = False
        If IsNothing(CboFormatPliku.SelectedItem) Then
            Valid = False
            BtFile.Enabled = False
        Else
            ' Browse is enabled only for format Ids of zero or more, so a negative Id entry blocks
            ' choosing a file.
            BtFile.Enabled = (CboFormatPliku.SelectedItem.Id >= 0)
        End If

        ' Dir finds no match for a missing file, so a blank or nonexistent path keeps OK and Save
        ' disabled.
        If TxtFileNameAndPath.Text = "" OrElse Dir(TxtFileNameAndPath.Text) = "" Then
            Valid = False
        End If

        BtOk.Enabled = Valid
        BtSave.Enabled = Valid

    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim Ret As Boolean = True

        Return New CRet(Ret)
    End Function

    Private Sub BtFile_Click(sender As Object, e As EventArgs) Handles BtFile.Click
        Dim FilePath As OpenFileDialog
        Dim eFP As CImportOdczytyParams.eFormatPliku
        eFP = CboFormatPliku.SelectedItem.Id

        FilePath = New OpenFileDialog

        ' Each format puts its usual extension first, making it the dialog's default; unlisted
        ' formats get no filter.
        Select Case eFP
            Case CImportOdczytyParams.eFormatPliku.PV01CSV
                FilePath.Filter = "CSV (*.CSV)|*.CSV|TXT (*.TXT)|*.TXT"
            Case CImportOdczytyParams.eFormatPliku.TECHEM_WWA
                FilePath.Filter = "TXT (*.TXT)|*.TXT|CSV (*.CSV)|*.CSV"
            Case CImportOdczytyParams.eFormatPliku.APATOR_TELEMETRIA, CImportOdczytyParams.eFormatPliku.APATOR_TELEMETRIA_NRNAKLADKI
                FilePath.Filter = "CSV (*.CSV)|*.CSV|TXT (*.TXT)|*.TXT"
            Case CImportOdczytyParams.eFormatPliku.APATOR_INKASENT_PC4_NRMIERNIKA, CImportOdczytyParams.eFormatPliku.APATOR_INKASENT_PC4_NRNAKLADKI
                FilePath.Filter = "CSV (*.CSV)|*.CSV|TXT (*.TXT)|*.TXT"
            Case CImportOdczytyParams.eFormatPliku.METRONA_TYP_O1
                FilePath.Filter = "TXT (*.TXT)|*.TXT"
            Case CImportOdczytyParams.eFormatPliku.HYDROLINK_NRNAKLADKI
                FilePath.Filter = "CSV (*.CSV)|*.CSV|TXT (*.TXT)|*.TXT"
            Case CImportOdczytyParams.eFormatPliku.HYDROLINK_NRMIERNIKA
                FilePath.Filter = "CSV (*.CSV)|*.CSV|TXT (*.TXT)|*.TXT"
            Case Else

        End Select

        If FilePath.ShowDialog = DialogResult.OK Then
            TxtFileNameAndPath.Text = FilePath.FileName
        End If
        FilePath.Dispose()

        ' Re-evaluates the buttons because the chosen path decides whether OK and Save are
        ' enabled.
        PVKlawisze()

    End Sub

    Private Sub CboFormatPliku_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboFormatPliku.SelectedIndexChanged
        Dim Obj As CImportOdczytyParams
        Obj = Item

        PVKlawisze()

        ' Obj's OpisPliku returns the description for a format Id.
        LblOpis.Text = Obj.OpisPliku(CboFormatPliku.SelectedItem.Id)

    End Sub

End Class
