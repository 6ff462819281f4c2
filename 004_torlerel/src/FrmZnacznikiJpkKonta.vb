' Edits three code fields of the CZnacznikiJpkKonta object in Item. PVFillForm copies each code
' into its text box and a description label, looking the first two up in TMapKontaPOZ and the
' third in TMapKontaPD. It then calls PVKlawisze, which enables the controls and sets OK and Save
' from PVValidateForm, always true here. PVButtonClick handles tag S_12_n by opening a
' FrmNameValueList on the matching map, preselected with the current code, and writing back the
' code and description on OK. S_12_n_DELETE clears both, and other tags go to the base form.
' PVFillObject writes the three text boxes back.
Partial Public NotInheritable Class FrmZnacznikiJpkKonta
    Inherits frmBaseItem

    Protected Overrides Sub PVFillForm()
        Dim lObjZnacznikiJpkKonta As CZnacznikiJpkKonta = CType(Item, CZnacznikiJpkKonta)
        TxtJpk_Kr_Pd_S_12_1.Text = lObjZnacznikiJpkKonta.JPK_KR_PD_S_12_1
        LblOpisJpk_Kr_Pd_S_12_1.Text = ObjApp.JpkKrPdTools.TMapKontaPOZValue(lObjZnacznikiJpkKonta.JPK_KR_PD_S_12_1)
        TxtJpk_Kr_Pd_S_12_2.Text = lObjZnacznikiJpkKonta.JPK_KR_PD_S_12_2
        LblOpisJpk_Kr_Pd_S_12_2.Text = ObjApp.JpkKrPdTools.TMapKontaPOZValue(lObjZnacznikiJpkKonta.JPK_KR_PD_S_12_2)
        TxtJpk_Kr_Pd_S_12_3.Text = lObjZnacznikiJpkKonta.JPK_KR_PD_S_12_3
        LblOpisJpk_Kr_Pd_S_12_3.Text = ObjApp.JpkKrPdTools.TMapKontaPDValue(lObjZnacznikiJpkKonta.JPK_KR_PD_S_12_3)
        PVKlawisze()
    End Sub

    Protected Overrides Sub PVFillObject()
        Dim lObjJpkKonta As CZnacznikiJpkKonta = CType(Item, CZnacznikiJpkKonta)
        lObjJpkKonta.JPK_KR_PD_S_12_1 = TxtJpk_Kr_Pd_S_12_1.Text
        lObjJpkKonta.JPK_KR_PD_S_12_2 = TxtJpk_Kr_Pd_S_12_2.Text
        lObjJpkKonta.JPK_KR_PD_S_12_3 = TxtJpk_Kr_Pd_S_12_3.Text
    End Sub

    Protected Overrides Function PVValidateForm() As CRet
        Dim result As Boolean = True
        Dim lObjJpkKonta As CZnacznikiJpkKonta = CType(Item, CZnacznikiJpkKonta)
        Return (New CRet(result))
    End Function

    Protected Overrides Sub PVKlawisze()
        Dim lBResult As Boolean
        Dim lObjJpkKonta As CZnacznikiJpkKonta = CType(Item, CZnacznikiJpkKonta)
        Me.Text = "Znaczniki"
        Me.TxtJpk_Kr_Pd_S_12_1.Enabled = True
        Me.TxtJpk_Kr_Pd_S_12_2.Enabled = True
        Me.TxtJpk_Kr_Pd_S_12_3.Enabled = True
        Me.BTJpk_Kr_Pd_S_12_1.Enabled = True
        Me.BtJpk_Kr_Pd_S_12_2.Enabled = True
        Me.BtJpk_Kr_Pd_S_12_3.Enabled = True
        lBResult = PVValidateForm().BResult
        Me.BtOk.Enabled = lBResult
        Me.BtSave.Enabled = lBResult
    End Sub

    Protected Overrides Sub PVButtonClick(lStrTag As String)
        Select Case lStrTag
            Case "S_12_1"
                Dim lFrm As New FrmNameValueList
                lFrm.CollNameValue = ObjApp.JpkKrPdTools.TMapKontaPOZ
                lFrm.PVSetItem(TxtJpk_Kr_Pd_S_12_1.Text)
                If lFrm.ShowDialog(Me) = DialogResult.OK Then
                    Dim lStrKodValue As String = lFrm.Item
                    TxtJpk_Kr_Pd_S_12_1.Text = lStrKodValue
                    LblOpisJpk_Kr_Pd_S_12_1.Text = ObjApp.JpkKrPdTools.TMapKontaPOZValue(lStrKodValue)
                End If
                lFrm.Close()
                lFrm.Dispose()
            Case "S_12_2"
                Dim lFrm As New FrmNameValueList
                lFrm.CollNameValue = ObjApp.JpkKrPdTools.TMapKontaPOZ
                lFrm.PVSetItem(TxtJpk_Kr_Pd_S_12_2.Text)
                If lFrm.ShowDialog(Me) = DialogResult.OK Then
                    Dim lStrKodValue As String = lFrm.Item
                    TxtJpk_Kr_Pd_S_12_2.Text = lStrKodValue
                    LblOpisJpk_Kr_Pd_S_12_2.Text = ObjApp.JpkKrPdTools.TMapKontaPOZValue(lStrKodValue)
                End If
                lFrm.Close()
                lFrm.Dispose()
            Case "S_12_3"
                Dim lFrm As New FrmNameValueList
                lFrm.CollNameValue = ObjApp.JpkKrPdTools.TMapKontaPD
                lFrm.PVSetItem(TxtJpk_Kr_Pd_S_12_3.Text)
                If lFrm.ShowDialog(Me) = DialogResult.OK Then
                    Dim lStrKodValue As String = lFrm.Item
                    TxtJpk_Kr_Pd_S_12_3.Text = lStrKodValue
                    LblOpisJpk_Kr_Pd_S_12_3.Text = ObjApp.JpkKrPdTools.TMapKontaPDValue(lStrKodValue)
                End If
                lFrm.Close()
                lFrm.Dispose()
            Case "S_12_1_DELETE"
                TxtJpk_Kr_Pd_S_12_1.Text = ""
                LblOpisJpk_Kr_Pd_S_12_1.Text = ""
            Case "S_12_2_DELETE"
                TxtJpk_Kr_Pd_S_12_2.Text = ""
                LblOpisJpk_Kr_Pd_S_12_2.Text = ""
            Case "S_12_3_DELETE"
                TxtJpk_Kr_Pd_S_12_3.Text = ""
                LblOpisJpk_Kr_Pd_S_12_3.Text = ""
            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

End Class
