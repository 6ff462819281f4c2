''' <summary>
''' Maps each eCrossReport value to the pieces of one cross report. FillListBox offers the choices,
''' and for a chosen value GetFiltr, GetFormFiltr, GetReport and GetOpis return the matching filter,
''' filter form, report and description. A value with no case gives Nothing, or an empty string from
''' GetOpis.
''' </summary>
Public Class CCrossReports

    Public Enum eCrossReport
        CrossDokCzSklInd = 1
    End Enum

    Friend Sub FillListBox(ByVal lObjListBox As ListBox)
        lObjListBox.Items.Clear()
        ' Each list item carries the enum value, 1 here, which is what the other methods take.
        lObjListBox.Items.Add(New CListItem(eCrossReport.CrossDokCzSklInd, "Wartość naliczonego składnika/składników indywidualnie"))
    End Sub

    Friend Function GetReport(ByVal lObjFiltr As CBaseFiltrCrossReport) As CBaseReport
        Dim lObjReport As CBaseReport = Nothing
        Select Case lObjFiltr.CrossReport
            Case eCrossReport.CrossDokCzSklInd
                ' DirectCast needs the filter created by GetFiltr for this report. A filter of any
                ' other type throws InvalidCastException.
                lObjReport = New CReportCrossDokCzSklInd(DirectCast(lObjFiltr, CFiltrCrossDokCzSklInd))
        End Select
        Return lObjReport
    End Function

    Friend Function GetFormFiltr(ByVal lCrossReport As eCrossReport) As frmBaseItem
        Dim lObjForm As frmBaseItem = Nothing
        Select Case lCrossReport
            Case eCrossReport.CrossDokCzSklInd
                lObjForm = New frmPrintCrossDokCzSklInd
        End Select
        Return lObjForm
    End Function
    Friend Function GetFiltr(ByVal lCrossReport As eCrossReport) As CBaseFiltrCrossReport
        Dim lObjFiltr As CBaseFiltrCrossReport = Nothing
        Select Case lCrossReport
            Case eCrossReport.CrossDokCzSklInd
                lObjFiltr = New CFiltrCrossDokCzSklInd
        End Select
        Return lObjFiltr
    End Function

    Friend Function GetOpis(ByVal lCrossReport As eCrossReport) As String
        Dim lOpis As String = ""
        Select Case lCrossReport
            Case eCrossReport.CrossDokCzSklInd
                lOpis = "Drukuje listę lokali wraz z informacją o wartości naliczonego składnika lub składników."
        End Select
        Return lOpis
    End Function

End Class
