' Shows an entry grid of account/debit/credit rows backed by an in-memory DataTable named
' "Zapisy". Load joins the MDI frame when ObjApp exists and then runs Init. Init binds the table,
' adds blank rows and applies the column styles. Opening the Konto column's drop-down shows the
' chart-of-accounts form. When that form raises OK, the chosen account's NrKonta is written into
' the current row and editing resumes in that cell.
Imports System.Windows.Forms

Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The table name "Zapisy" must equal the MappingName set in AddStyle, or the custom column
    ''' styles are not applied.
    ''' </summary>
    Dim ObjGrdDataTable As DataTable
    Dim ObjGrdDataSet As DataSet
    ''' <summary>
    ''' Declared WithEvents so fPlanKont_PVFormEvent receives the picker's events. It is cleared
    ''' when the picker closes.
    ''' </summary>
    WithEvents fPlanKont As frmPlanKont
    Dim WithEvents lObjColumnStyleKonto As PVDataGridComboBoxColumn


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not IsNothing(ObjApp) Then
            Me.MdiParent = ObjApp.FrmMdi
        End If
        Call Init()
    End Sub

    Private Sub Init()
        ObjGrdDataTable = New DataTable("Zapisy")

        ObjGrdDataTable.Columns.Add(New DataColumn("Konto", GetType(String)))
        ObjGrdDataTable.Columns.Add(New DataColumn("KwotaWn", GetType(Decimal)))
        ObjGrdDataTable.Columns.Add(New DataColumn("KwotaMa", GetType(Decimal)))


        ObjGrdDataSet = New DataSet
        ObjGrdDataSet.Tables.Add(ObjGrdDataTable)

        Grd.DataSource = ObjGrdDataTable
        ' Rows are added after binding and before the style is attached. The style takes effect
        ' through the matching MappingName.
        Call AddRows()
        Call AddStyle()
    End Sub

    ''' <summary>
    ''' Adds four identical empty rows, with an empty account and zero amounts. AcceptChanges then
    ''' marks them Unchanged, so only later user edits show as changes.
    ''' </summary>
    Private Sub AddRows()
        Dim ObjRow As DataRow

        ObjRow = ObjGrdDataTable.NewRow()
        ObjRow("Konto") = ""
        ObjRow("KwotaWn") = 0
        ObjRow("KwotaMa") = 0
        ObjGrdDataTable.Rows.Add(ObjRow)

        ObjRow = ObjGrdDataTable.NewRow()
        ObjRow("Konto") = ""
        ObjRow("KwotaWn") = 0
        ObjRow("KwotaMa") = 0
        ObjGrdDataTable.Rows.Add(ObjRow)

        ObjRow = ObjGrdDataTable.NewRow()
        ObjRow("Konto") = ""
        ObjRow("KwotaWn") = 0
        ObjRow("KwotaMa") = 0
        ObjGrdDataTable.Rows.Add(ObjRow)

        ObjRow = ObjGrdDataTable.NewRow()
        ObjRow("Konto") = ""
        ObjRow("KwotaWn") = 0
        ObjRow("KwotaMa") = 0
        ObjGrdDataTable.Rows.Add(ObjRow)

        ObjGrdDataTable.AcceptChanges()
    End Sub

    Private Sub AddStyle()
        Dim ObjGridColumn As DataGridColumnStyle
        Dim ObjGridStyle As New PVDataGridTableStyle
        ObjGridStyle.RowHeadersVisible = True
        ObjGridStyle.MappingName = "Zapisy"

        lObjColumnStyleKonto = New PVDataGridComboBoxColumn
        lObjColumnStyleKonto.MappingName = "Konto"
        lObjColumnStyleKonto.HeaderText = "Konto"
        lObjColumnStyleKonto.NullText = ""
        ObjGridStyle.GridColumnStyles.Add(lObjColumnStyleKonto)

        ObjGridColumn = New PVDataGridColumnKwota
        ObjGridColumn.MappingName = "KwotaWn"
        ObjGridColumn.HeaderText = "Kwota Wn |"
        ' When a debit or credit cell is DBNull, the grid shows "0.00".
        ObjGridColumn.NullText = "0.00"
        ObjGridStyle.GridColumnStyles.Add(ObjGridColumn)

        ObjGridColumn = New PVDataGridColumnKwota
        ObjGridColumn.MappingName = "KwotaMa"
        ObjGridColumn.HeaderText = "Kwota Ma |"
        ObjGridColumn.NullText = "0.00"
        ObjGridStyle.GridColumnStyles.Add(ObjGridColumn)

        Grd.TableStyles.Add(ObjGridStyle)
    End Sub

    ''' <summary>
    ''' Unlike the drop-down handler, this dereferences ObjApp without checking it for Nothing.
    ''' </summary>
    Public Sub ShowPlanKont()
        fPlanKont = ObjApp.FrmPlanKont
        fPlanKont.Show()
        fPlanKont.PVSetFocus()
    End Sub

    ''' <summary>
    ''' e.Item is cast to CKonto, so the picker must send an account on OK. The column index comes
    ''' from the style's position in GridColumnStyles, not from the DataTable.
    ''' </summary>
    Private Sub fPlanKont_PVFormEvent(ByVal sender As Object, ByVal e As CFormEvent) Handles fPlanKont.PVFormEvent
        If e.Event = CFormEvent.FORM_EVENT.FORM_EVENT_OK Then
            Me.Focus()
            If Not Grd.Focus() Then
                'Workaround na Bug-a
            End If
            Dim Cb As PVDataGridComboBoxColumn
            Cb = lObjColumnStyleKonto
            ' Writes the picked account's NrKonta into the account column of the current row.
            Grd(Grd.CurrentCell.RowNumber, Cb.DataGridTableStyle.GridColumnStyles.IndexOf(Cb)) = CType(e.Item, CKonto).NrKonta
            ' Reselecting the account cell in the same row ensures BeginEdit opens the editor on
            ' the freshly written value.
            Grd.CurrentCell = New DataGridCell(Grd.CurrentCell.RowNumber, Cb.DataGridTableStyle.GridColumnStyles.IndexOf(Cb))

            Call Cb.DataGridTableStyle.BeginEdit(Cb, Grd.CurrentRowIndex)
        ElseIf e.Event = CFormEvent.FORM_EVENT.FORM_EVENT_CLOSE Then
            fPlanKont = Nothing
        End If
    End Sub

    Private Sub lObjColumnStyleKonto_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles lObjColumnStyleKonto.DropDown
        If IsNothing(ObjApp) Then
            Exit Sub
        End If
        ' Reuses the application's shared chart-of-accounts form and subscribes to it through the
        ' WithEvents field.
        fPlanKont = ObjApp.FrmPlanKont
        fPlanKont.Show()
        fPlanKont.PVSetFocus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("")
    End Sub

End Class
