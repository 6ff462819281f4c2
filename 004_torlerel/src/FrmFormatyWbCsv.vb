''' <summary>
''' A list form for the CSV formats stored in tbFormatyWbCsv, which adds export and import entries
''' to its context menu. Export turns the one selected format into an XML document and saves it as a
''' .wbf file. Import loads a .wbf file and accepts it only if its root element is CFormatWbCsv. It
''' then fills a format object from that element, saves the object and refreshes the list. Any other
''' button tag is passed to the base form.
''' </summary>
Public Class FrmFormatyWbCsv
    Inherits frmBaseListV

    Protected Overrides Sub PVOnFormLoad()
        MyBase.PVOnFormLoad()
        ' The old ContextMenu is cleared so that only the strip is attached to the list. That
        ' strip receives the extra items added below.
        ListV.ContextMenu = Nothing
        ListV.ContextMenuStrip = BaseCtxMnuStrip
        ' The tags "EXPORT_TO_FILE" and "IMPORT_FROM_FILE" are the values PVButtonClick and the
        ' Opening handler match on.
        Call PVAddStripMenuItem(BaseCtxMnuStrip, New ToolStripSeparator)
        Call PVAddStripMenuItem(BaseCtxMnuStrip, "Eksportuj format do pliku", "EXPORT_TO_FILE", Nothing)
        Call PVAddStripMenuItem(BaseCtxMnuStrip, "Importuj format z pliku", "IMPORT_FROM_FILE", Nothing)

    End Sub

    Protected Overrides Function PVGetDbItem(ByVal lObjTag As CTag) As CBaseDbObject
        Return New CFormatWbCsv(lObjTag.Id)
    End Function

    Protected Overrides Function PVGetFormDbItem() As frmBaseDbItem
        Return New FrmFormatWbCsv
    End Function

    Protected Overrides Function PVGetSecurityRole() As CSecurityRole
        Return New CSecurityRole(ObjApp.Db, CSecurityRoles.eRoleValue.FormatyWbCsv)
    End Function

    Protected Overrides Sub PVBeforeFillListV()
        ' Sorting by Id after Nazwa keeps formats that share a name in a fixed order.
        SqlCommandText = "SELECT * FROM tbFormatyWbCsv ORDER BY Nazwa, Id"
    End Sub

    Protected Overrides Sub PVFillListVItem(ByRef lObjListVItem As System.Windows.Forms.ListViewItem, ByVal lObjRow As System.Data.DataRow)
        lObjListVItem.Text = lObjRow.Item("Nazwa")
        ' The row Id kept in the Tag is what PVGetDbItem later uses to load the format.
        lObjListVItem.Tag = New CTag(lObjRow.Item("Id"))
        lObjListVItem.ImageIndex = 0
    End Sub

    Protected Overrides Sub PVOnBaseCtxMnuStripOpening(ByVal lObjItem As System.Windows.Forms.ContextMenuStrip)
        ' Export is enabled only when exactly one item is selected. Import stays available with
        ' any selection.
        Call PVSetEnabledToolStripItem(lObjItem, "EXPORT_TO_FILE", (ListV.SelectedItems.Count = 1))
    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrButtonTag As String)
        Select Case lStrButtonTag
            Case "EXPORT_TO_FILE"
                Dim lObjCFormatWbCsv As CFormatWbCsv
                Dim xmlDoc As Xml.XmlDocument
                Dim sD As SaveFileDialog
                If ListV.SelectedItems.Count = 1 Then
                    lObjCFormatWbCsv = PVGetDbItem(ListV.SelectedItems(0).Tag)
                    If Not IsNothing(lObjCFormatWbCsv) Then
                        xmlDoc = New Xml.XmlDocument
                        sD = New SaveFileDialog
                        Try
                            ' The whole format becomes the document's root node, which is the
                            ' element name the import branch checks for.
                            xmlDoc.AppendChild(lObjCFormatWbCsv.GetObjectAsXmlNode(xmlDoc))
                            sD.DefaultExt = "wbf"
                            sD.AddExtension = True
                            sD.Filter = "Plik wbf (*.wbf)|*.wbf"
                            ' The format's name is only the suggested file name, and the user can
                            ' change it in the dialog.
                            sD.FileName = lObjCFormatWbCsv.Nazwa & ".wbf"
                            If sD.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                xmlDoc.Save(sD.FileName)
                            End If
                        Catch ex As Exception
                            MsgBox(ex.Message, MsgBoxStyle.Critical, "Eksport formatu")
                        Finally
                            ' The dialog is disposed even when serializing throws or the user
                            ' cancels.
                            sD.Dispose()
                        End Try
                    End If
                End If
            Case "IMPORT_FROM_FILE"
                Dim xmlDoc As xml.XmlDocument
                Dim sFileName As String
                xmlDoc = New xml.XmlDocument
                sFileName = ""
                Dim o As OpenFileDialog
                o = New OpenFileDialog
                Try
                    o.Filter = "Plik wbf (*.wbf)|*.wbf"
                    If o.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        sFileName = o.FileName
                        xmlDoc.Load(o.FileName)
                        ' The root element name is checked before any object is created, so
                        ' another kind of XML file is rejected.
                        If xmlDoc.DocumentElement.Name = "CFormatWbCsv" Then
                            Dim lo As New CFormatWbCsv
                            lo.FillObjectFromXml(xmlDoc.DocumentElement)
                            Dim lR As CRet = lo.Save
                            ' The list is refreshed only after a successful save. On failure the
                            ' CRet shows its own message.
                            If lR.BResult Then
                                Call RefreshListV()
                            Else
                                lR.MessageBox("Import formatu", MsgBoxStyle.Information)
                            End If

                        Else
                            MsgBox("Dokument " & sFileName & " nie jest poprawnym plikiem!", MsgBoxStyle.Critical, "Import formatu")
                        End If
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Import formatu")
                Finally
                    o.Dispose()
                End Try
            Case Else
                MyBase.PVButtonClick(lStrButtonTag)
        End Select
    End Sub
End Class
