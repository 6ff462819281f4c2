' Shows a PVDtPicker and a PVReadOnlyDataGrid over a small DataTable; the selected rows go to the title.
Module Program
    Sub Main()
        Dim table As New DataTable("Lokale")
        table.Columns.Add("Nr", GetType(String))
        table.Columns.Add("Czynsz", GetType(Decimal))
        table.Rows.Add("A/1", 412.5D)
        table.Rows.Add("A/2", 388D)
        table.Rows.Add("B/7", 501.25D)

        ' MappingName must equal the DataTable's name, "Lokale", so that the grid applies these
        ' column styles to the bound table.
        Dim style As New DataGridTableStyle With {.MappingName = "Lokale"}
        style.GridColumnStyles.Add(New PVControls.PVReadOnlyDataGridColumn With {.MappingName = "Nr", .HeaderText = "Nr", .Width = 80})
        ' The format "N2" shows two decimals, so 412.5 is displayed as 412.50, using the current
        ' culture's separators.
        style.GridColumnStyles.Add(New PVControls.PVReadOnlyDataGridColumn With {.MappingName = "Czynsz", .HeaderText = "Czynsz", .Width = 100, .Format = "N2", .Alignment = HorizontalAlignment.Right})

        Dim form As New Form With {.Text = "PVControls", .Width = 320, .Height = 240}
        Dim picker As New PVControls.PVDtPicker With {.Value = Date.Today, .Left = 10, .Top = 10}
        Dim grid As New PVControls.PVReadOnlyDataGrid With {.Left = 10, .Top = 40, .Width = 280, .Height = 140}
        grid.TableStyles.Add(style)
        grid.DataSource = table
        ' The title is rebuilt on each call, so it shows the selection as it stands when the mouse
        ' or key is released.
        Dim report = Sub() form.Text = picker.Text & "  rows: " & String.Join(",", grid.PVGetSelectedRows().ToArray())
        ' Mouse and keyboard both refresh the title; the lambdas ignore the event arguments.
        AddHandler grid.MouseUp, Sub() report()
        AddHandler grid.KeyUp, Sub() report()
        form.Controls.Add(picker)
        form.Controls.Add(grid)
        Application.Run(form)
    End Sub
End Module
