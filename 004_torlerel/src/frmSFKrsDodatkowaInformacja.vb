' Form for editing a CSFKrsDodatkowaInformacja item: an Opis text plus an optional PDF attachment
' kept as Plik_Nazwa and BinaryData. PVFillForm copies the item into the text boxes, and
' PVFillObject copies them back. PVKlawisze derives button captions and enabled states from the
' item and from PVValidateForm, and it runs again after every button click. While a file name is
' stored, the attach button previews the file; otherwise it picks and loads a PDF.
Imports torlerel.SFKrs_1_0

Public NotInheritable Class frmSFKrsDodatkowaInformacja
    Inherits frmBaseItem
    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()

        TxtOpis.ScrollBars = ScrollBars.Vertical
    End Sub
    Protected Overrides Sub PVFillForm()
        Dim lKrsDodatkowaInformacja As CSFKrsDodatkowaInformacja = Item

        TxtOpis.Text = lKrsDodatkowaInformacja.Opis
        FillTxtPlikNazwa()
    End Sub
    Protected Overrides Sub PVFillObject()
        Dim lKrsDodatkowaInformacja As CSFKrsDodatkowaInformacja = Item

        lKrsDodatkowaInformacja.Opis = TxtOpis.Text
        lKrsDodatkowaInformacja.Plik_Nazwa = TxtPlikNazwa.Text
    End Sub

    Private Sub FillTxtPlikNazwa()
        Dim lKrsDodatkowaInformacja As CSFKrsDodatkowaInformacja = Item
        TxtPlikNazwa.Text = lKrsDodatkowaInformacja.Plik_Nazwa
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim lBValidate As Boolean = True
        Dim lKrsDodatkowaInformacja As CSFKrsDodatkowaInformacja = Item
        ' Opis needs at least two characters, so "A" fails and "AB" passes; Len of an empty box
        ' gives 0.
        If Len(TxtOpis.Text) < 2 Then
            lBValidate = False
        End If
        Return New CRet(lBValidate)
    End Function
    Protected Overrides Sub PVKlawisze()
        Dim LOBJ2xml As CSFKrsDodatkowaInformacja = Item
        If LOBJ2xml.Plik_Nazwa <> "" Then
            BtPlikAddOpen.Text = "Podgląd"
        Else
            BtPlikAddOpen.Text = "Dodaj ..."
        End If
        BtPlikDelete.Enabled = (LOBJ2xml.Plik_Nazwa <> "")
        ' OK stays disabled until the form validates.
        BtOk.Enabled = (PVValidateForm().BResult)
    End Sub

    Protected Overrides Sub PVButtonClick(lStrTag As String)
        Dim LOBJ2xml As CSFKrsDodatkowaInformacja = Item
        Select Case lStrTag
            Case "PLIKADDOPEN"
                ' A non-empty Plik_Nazwa means a file is attached, so the click previews it
                ' instead of adding one.
                If LOBJ2xml.Plik_Nazwa <> "" Then
                    Dim lTempFile As CTempFile = Nothing
                    Dim lRet As New CRet
                    If LOBJ2xml.Plik_Nazwa <> "" Then
                        ' The stored bytes are written to a temporary file under the stored name
                        ' so the shell can open it in the associated program.
                        lTempFile = New CTempFile(LOBJ2xml.BinaryData, LOBJ2xml.Plik_Nazwa)
                        Try
                            Process.Start(lTempFile.TempPathAndFileName)
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical, "Podgląd pliku")
                        End Try
                    End If
                Else
                    Dim lRet As CRet = Nothing
                    Dim lOpenFileDialog As New OpenFileDialog
                    lOpenFileDialog.Multiselect = False
                    lOpenFileDialog.DefaultExt = "pdf"
                    lOpenFileDialog.AddExtension = True
                    lOpenFileDialog.Filter = "Pliki PDF (*.pdf)|*.pdf"

                    If lOpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
                        ' The extension is checked again because a typed file name can get past
                        ' the filter; "x.Pdf" yields ".PDF" and passes.
                        If UCase(Strings.Right(lOpenFileDialog.FileName, 4)) = ".PDF" Then
                            ' The file is loaded only if ValidateFileName succeeds.
                            lRet = LOBJ2xml.ValidateFileName(lOpenFileDialog.FileName)
                            If lRet.BResult Then
                                lRet = LOBJ2xml.LoadFromFile(lOpenFileDialog.FileName)
                                If Not lRet.BResult Then lRet.MessageBox("Załączanie pliku", MsgBoxStyle.Exclamation)
                            Else
                                lRet.MessageBox("Kontrola nazwy pliku", MsgBoxStyle.Information)
                            End If
                            ' Refreshes the name box whether loading succeeded or not.
                            FillTxtPlikNazwa()
                        Else
                            MsgBox("Załączany plik musi być w formacie PDF!", MsgBoxStyle.Exclamation, "Załączanie pliku")
                        End If
                    End If
                    lOpenFileDialog.Dispose()
                End If
            Case "PLIKDELETE"
                If MsgBox("Usunąć plik załącznika?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Usuwanie pliku załącznika") = MsgBoxResult.Yes Then
                    ' Clearing the name also makes PVKlawisze switch the button back to adding a
                    ' file.
                    LOBJ2xml.Plik_Nazwa = ""
                    LOBJ2xml.BinaryData = Nothing
                    FillTxtPlikNazwa()
                End If
            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select

        ' Runs for every tag, including those handled by the base class, so buttons match the
        ' item's current state.
        PVKlawisze()
    End Sub
End Class
