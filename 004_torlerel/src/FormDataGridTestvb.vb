''' <summary>
''' Supplies the column layout for a data grid form. The PVFillDataGridColumns override adds four
''' columns to the collection it receives, each with a field name, a header, width 100, an
''' alignment, a format string and a boolean flag. The flag is True for the Id and NrKonta columns
''' and False for the two right-aligned amount columns formatted as "### ### ##0.00". It then turns
''' off full-row selection and makes DtGrid editable.
''' </summary>
Public Class FormDataGridTestvb
    Inherits frmBaseDataGrid

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub PVFillDataGridColumns(ByVal lObjColumns As CFormDataGridColumns)

        lObjColumns.Add(New CFormDataGridColumn("Id", "Id", 100, HorizontalAlignment.Right, "", True))

        lObjColumns.Add(New CFormDataGridColumn( _
                     "NrKonta", _
                     "Nr konta", _
                     100, _
                     HorizontalAlignment.Left, _
                     "", _
                     True))
        lObjColumns.Add(New CFormDataGridColumn( _
                    "KwotaWn", _
                    "Kwota wn", _
                    100, _
                    HorizontalAlignment.Right, _
                    "### ### ##0.00", _
                    False))
        lObjColumns.Add(New CFormDataGridColumn( _
                    "KwotaMa", _
                    "Kwota ma", _
                    100, _
                    HorizontalAlignment.Right, _
                    "### ### ##0.00", _
                    False))

        DtGrid.FullRowSelect = False
        DtGrid.IsEditable = True
    End Sub

End Class
