''' <summary>
''' Edit form for a CDokumentElvonix record that moves name, date and file name between controls and
''' the item. PVFillForm copies item to controls and clears mvarLoad, and PVFillObject copies them
''' back. PVKlawisze sets control states from the record's Elvonix flag and from PVValidateForm.
''' </summary>
Public Class frmDokumentElvonix
    Inherits frmBaseDbItem

    ''' <summary>
    ''' Starts True and is set False after the first fill.
    ''' </summary>
    Private mvarLoad As Boolean = True

    Protected Overrides Sub PVFillForm()
        With CType(Item, CDokumentElvonix)
            TxtNazwa.Text = .Nazwa
            DtData.Value = .Data
            TxtFileName.Text = .FileName
        End With
        mvarLoad = False
    End Sub

    Protected Overrides Sub PVFillObject()
        With CType(Item, CDokumentElvonix)
            .Nazwa = TxtNazwa.Text
            .Data = DtData.Value
            .FileName = TxtFileName.Text
        End With
    End Sub

    Protected Overrides Sub PVKlawisze()
        With CType(Item, CDokumentElvonix)
            ' Title and date stay editable only for records not marked as Elvonix.
            TxtNazwa.Enabled = .Elvonix = CApp.YesNo.No
            DtData.Enabled = .Elvonix = CApp.YesNo.No
            ' Checks the text box, while the click handler checks the item's stored FileName.
            BtOpen.Enabled = TxtFileName.Text <> ""

            ' A name of only spaces fails the Trim check, disabling both OK and Save.
            Dim bEna As Boolean = PVValidateForm.BResult
            BtOk.Enabled = bEna
            BtSave.Enabled = bEna
        End With
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim bRes As Boolean = True

        With CType(Item, CDokumentElvonix)
            If Trim(TxtNazwa.Text) = "" Then
                bRes = False
            End If
            If Trim(TxtFileName.Text) = "" Then
                bRes = False
            End If
        End With

        Return New CRet(bRes)
    End Function

    Private Sub BtOpen_Click(sender As Object, e As EventArgs) Handles BtOpen.Click
        With CType(Item, CDokumentElvonix)
            Dim obj As CTempFile = Nothing
            Dim fRet As New CRet

            If .FileName <> "" Then
                'Jezeli jest plik to przygotuj dane o adresowania i
                obj = New CTempFile(.BinaryData, .FileExt)

                'Otworz plik
                Try
                    ' Opens the temp copy with the default handler for its extension, and any
                    ' failure is shown as a message.
                    System.Diagnostics.Process.Start(obj.TempPathAndFileName)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End If
            PVKlawisze()
        End With
    End Sub
End Class
