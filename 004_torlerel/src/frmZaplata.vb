''' <summary>
''' Shows a payment document: PVFillForm copies the number, due date and amount of the
''' CBaseRozrachunek held in Item into the controls, then styles and binds the grid. SetGrdStyle
''' must run before BindDataTable, because the binding step renames the first table style, which
''' SetGrdStyle creates. The grid lists settlement rows, and only their Kwota column is left open to
''' editing.
''' </summary>
Public NotInheritable Class frmZaplata
    Inherits frmBaseItem

    ' Metoda wywo³ywana po wyœwietleniu, powinna wype³niæ formularz wartoœciami z Item
    Protected Overrides Sub PVFillForm()
        With CType(Item, CBaseRozrachunek)
            TxtNrDokumentu.Text = .NrDokumentu
            DtDataZaplaty.Value = .TerminPlatnosci
            ' For example, 1234567.5 shows as "1 234 567.50", using the current culture's decimal
            ' separator.
            TxtKwota.Text = Format(.Kwota, "### ### ##0.00")
            Select Case .Typ
            Case CApp.eTypRozrachunku.Wn

            Case CApp.eTypRozrachunku.Ma

            End Select
            ' Keep this order, since BindDataTable reads TableStyles(0), which SetGrdStyle adds.
            SetGrdStyle()
            BindDataTable()
        End With
    End Sub
    Private Sub SetGrdStyle()
        Dim GrdTableStyle As New DataGridTableStyle
        Dim Col As PVReadOnlyDataGridColumn

        ' Clearing first keeps repeated fills from stacking extra table styles.
        DtGrd.TableStyles.Clear()

        Col = New PVReadOnlyDataGridColumn
        Col.HeaderText = "Nr dokumentu"
        Col.MappingName = "NrDokumentu"
        Col.ReadOnly = True
        GrdTableStyle.GridColumnStyles.Add(Col)

        Col = New PVReadOnlyDataGridColumn
        Col.HeaderText = "Termin płatności"
        Col.MappingName = "TerminPlatnosci"
        Col.Alignment = HorizontalAlignment.Center
        Col.Format = "yyyy-MM-dd"
        Col.ReadOnly = True
        GrdTableStyle.GridColumnStyles.Add(Col)

        Col = New PVReadOnlyDataGridColumn
        Col.HeaderText = "Kwota dokumentu"
        Col.MappingName = "KwotaDokumentu"
        Col.Alignment = HorizontalAlignment.Right
        Col.Format = "### ### ##0.00"
        Col.ReadOnly = True
        GrdTableStyle.GridColumnStyles.Add(Col)

        Col = New PVReadOnlyDataGridColumn
        Col.HeaderText = "Pozostało"
        Col.MappingName = "KwotaPozostala"
        Col.Alignment = HorizontalAlignment.Right
        Col.Format = "### ### ##0.00"
        Col.ReadOnly = True
        GrdTableStyle.GridColumnStyles.Add(Col)

        Col = New PVReadOnlyDataGridColumn
        Col.HeaderText = "Kwota"
        Col.MappingName = "Kwota"
        Col.Alignment = HorizontalAlignment.Right
        Col.Format = "### ### ##0.00"
        ' Kwota is the only column whose ReadOnly is False.
        Col.ReadOnly = False
        GrdTableStyle.GridColumnStyles.Add(Col)

        GrdTableStyle.MappingName = "tbRozrachunki"
        DtGrd.TableStyles.Add(GrdTableStyle)
        DtGrd.ReadOnly = True
        DtGrd.IsEditable = True
    End Sub
    Private Sub BindDataTable()
        Dim DT As DataTable

        With CType(Item, CBaseRozrachunek)
            DT = .Pozycje.VirtualDataTable
            DtGrd.DataSource = DT
            ' The style's mapping name is replaced with the bound table's actual name, so the
            ' columns apply whatever the table is called.
            DtGrd.TableStyles.Item(0).MappingName = DT.TableName
        End With
    End Sub

End Class
