Imports System.IO
Imports Xunit

''' <summary>
''' Scanning a page for a linked document (frmDokumentZewnetrzny > Skanuj): frmImageScan drives
''' CTwain against the TWAIN stand-in, whose source delivers one generated page.
''' </summary>
<Collection("App")>
Public Class ImageScanTests

    <Fact>
    Public Sub Scan_PutsThePageIntoTheFormAndOkSavesItAsJpeg()
        Dim lObjImage As New CImage
        Dim lObjOk As CFormEvent = Nothing
        Using lFrm As New frmImageScan With {.Item = lObjImage}
            AddHandler lFrm.PVFormEvent, Sub(lObjSender As Form, e As CFormEvent)
                                             If e.Event = CFormEvent.FORM_EVENT.FORM_EVENT_OK Then lObjOk = e
                                         End Sub
            lFrm.Show()
            lFrm.BtScan.PerformClick()
            ' The page comes with the next window message the source is handed.
            Dim lDtEnd As Date = Now.AddSeconds(10)
            Do While lFrm.PicBox.Image Is Nothing AndAlso Now < lDtEnd
                lFrm.Invalidate()
                Application.DoEvents()
            Loop

            Assert.NotNull(lFrm.PicBox.Image)
            Assert.Equal(New Size(827, 1169), lFrm.PicBox.Size)
            Assert.True(lFrm.Enabled)
            lFrm.BtOk.PerformClick()
        End Using

        Assert.Same(lObjImage, lObjOk.Item)
        Try
            Using lObjSaved As Image = Image.FromFile(lObjImage.FileName)
                Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, lObjSaved.RawFormat.Guid)
                Assert.Equal(New Size(827, 1169), lObjSaved.Size)
            End Using
        Finally
            ' PVFillObject names the page after an empty temp file of its own.
            File.Delete(lObjImage.FileName)
            File.Delete(lObjImage.FileName.Substring(0, lObjImage.FileName.Length - 4))
        End Try
    End Sub

End Class
