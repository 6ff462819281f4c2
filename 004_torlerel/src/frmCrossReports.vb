' Offers the cross reports of the CCrossReports item in a list box and shows the description of
' the one selected. Running a report opens that report's filter form with its filter object. When
' that form reports OK, it is closed and the report built from the filter is shown in a report
' viewer window. The filter form is held in a WithEvents field, so its OK and close events come
' back to this form, and the field is cleared once either event arrives.
Partial Public NotInheritable Class frmCrossReports
	Inherits frmBaseItem

#Region " Fileds "

	''' <summary>
	''' Because the field is WithEvents, only the filter form most recently assigned here has its
	''' PVFormEvent handled, and reassigning it detaches the earlier form.
	''' </summary>
	Private WithEvents fFiltr As frmBaseItem

#End Region

#Region " Methods "
	Protected Overrides Sub PVFillForm()
		Dim lObjCrossReports As CCrossReports = CType(Item, CCrossReports)

		lObjCrossReports.FillListBox(ListBoxRaporty)
	End Sub

	''' <summary>
	''' Metoda ustawia klawisze
	''' </summary>
    Protected Overrides Sub PVKlawisze()
        Dim lBoolResult As Boolean = True

        'Wykonaj
        BtWykonaj.Enabled = Not IsNothing(ListBoxRaporty.SelectedItem)
        'Ok/Zapisz
        lBoolResult = PVValidateForm().BResult
        BtOk.Enabled = lBoolResult
        BtSave.Enabled = lBoolResult
    End Sub

    Protected Overrides Sub PVButtonClick(ByVal lStrTag As String)
        Dim lObjCrossReports As CCrossReports = CType(Item, CCrossReports)

        Select Case lStrTag
            Case "BTWYKONAJ"
                Dim lObjCrossReports_Filtr As CBaseFiltrCrossReport = Nothing
                Dim lObjListItem As CListItem = Nothing

                lObjListItem = CType(ListBoxRaporty.SelectedItem, CListItem)

                If IsNothing(lObjListItem) = False Then
                    Me.fFiltr = lObjCrossReports.GetFormFiltr(CType(lObjListItem.Id, CCrossReports.eCrossReport))
                    lObjCrossReports_Filtr = lObjCrossReports.GetFiltr(CType(lObjListItem.Id, CCrossReports.eCrossReport))

                    ' The filter form opens only when both a form and a filter object exist for
                    ' the chosen report, and otherwise the button does nothing.
                    If IsNothing(Me.fFiltr) = False And IsNothing(lObjCrossReports_Filtr) = False Then
                        Me.fFiltr.Item = lObjCrossReports_Filtr
                        Me.fFiltr.Show()
                        Me.fFiltr.PVSetFocus("DEFAULT")
                    End If
                End If
            Case Else
                MyBase.PVButtonClick(lStrTag)
        End Select
    End Sub

    ''' <summary>
    ''' metoda wywoływana podczas zmiany wybranego raportu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Protected Overrides Sub PVOnListBoxSelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim lObjCrossReports As CCrossReports = CType(Item, CCrossReports)
        Dim lObjListItem As CListItem = Nothing

        lObjListItem = CType(ListBoxRaporty.SelectedItem, CListItem)

        If IsNothing(lObjListItem) = False Then
            LblOpis.Text = lObjCrossReports.GetOpis(CType(lObjListItem.Id, CCrossReports.eCrossReport))
        Else
            LblOpis.Text = ""
        End If

        ' Buttons are refreshed after every selection change, since the run button depends on
        ' something being selected.
        PVKlawisze()
    End Sub

    Private Sub fFiltr_PVFormEvent(ByVal sender As System.Windows.Forms.Form, ByVal e As torlerel.CFormEvent) Handles fFiltr.PVFormEvent
        Dim lObjCrossReports As CCrossReports = CType(Item, CCrossReports)
        Dim lObjReport As CBaseReport = Nothing
        Dim lObjCrossReports_Filtr As CBaseFiltrCrossReport = Nothing

        Select Case e.Event
            Case CFormEvent.FORM_EVENT.FORM_EVENT_OK
                fFiltr.Close()
                fFiltr = Nothing

                ' Pending messages are processed so the closed filter form disappears before the
                ' report is built, which may take a while.
                Application.DoEvents()

                lObjCrossReports_Filtr = CType(e.Item, CBaseFiltrCrossReport)


                Cursor.Current = Cursors.WaitCursor
                ' The filter object comes from the event's item, so the values entered in the
                ' filter form decide what the report contains.
                lObjReport = lObjCrossReports.GetReport(lObjCrossReports_Filtr)
                Cursor.Current = Cursors.Default


                lObjReport.SelectionFormula = ""

                Dim l1Ffrm As New frmBaseReport

                l1Ffrm.Show()
                l1Ffrm.SetReport(lObjReport)
            Case CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE
                ' A filter form closed without OK only drops the reference, and no report is
                ' built.
                fFiltr = Nothing
        End Select
    End Sub

#End Region

End Class
