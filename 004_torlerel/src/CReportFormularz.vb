''' <summary>
''' Builds the dataset definition for printing one form: a query for the form's own row and a query
''' for all its filled fields with their tab and section data, plus header/footer and title formula
''' fields. Both queries filter on the Id of the form stored by the constructor, so
''' PrepareReportTables dereferences mvarFormularz and needs it to be non-Nothing. The queries are
''' only assembled and added to Tables here; nothing in this class runs them.
''' </summary>
Public Class CReportFormularz
  Inherits CBaseReport

  Private mvarFormularz As CBaseFormularz = Nothing

  Public Sub New(ByVal lObjFormularz As CBaseFormularz)
    MyBase.New("Formularz")
    mvarFormularz = lObjFormularz
  End Sub

  Protected Overrides Sub PrepareReportTables()
    Dim lObjReportTable As CReportTable
    Dim lObjSqlCommand As CSqlCommand = Nothing
    Dim lStrWhereItemsPola As Specialized.StringCollection

    'Formularze
    lObjReportTable = New CReportTable("tbFormularze")
    lObjSqlCommand = New CSqlCommand()
    lObjSqlCommand.Command = "SELECT Id, CrDateTime, UpDateTime, Nazwa, Opis, Symbol, Typ, SubTyp, TypOkresu, RokMiesiacOd, RokMiesiacDo, IdOkresu "
    lObjSqlCommand.From = "FROM  tbFormularze"

    lObjSqlCommand.WhereItems.Add("Id = " & mvarFormularz.Id)
    lObjSqlCommand.OrderBy = "ORDER BY Id"
    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)

    'Wypełnione pola
    lObjReportTable = New CReportTable("tbPola")
    lObjSqlCommand = New CSqlCommand()
    lObjSqlCommand.Command = "SELECT tbZakladkiFormularzy.IdFormularza, tbZakladkiFormularzy.Id AS IdZakladki, tbZakladkiFormularzy.Sort AS SortZakladki, tbZakladkiFormularzy.Symbol AS SymbolZakladki, tbZakladkiFormularzy.Nazwa AS NazwaZakladki, tbZakladkiFormularzy.Opis AS OpisZakladki, tbSekcjeFormularzy.Id AS IdSekcji, tbSekcjeFormularzy.Sort AS SortSekcji, tbSekcjeFormularzy.Symbol AS SymbolSekcji, tbSekcjeFormularzy.Nazwa AS NazwaSekcji, tbSekcjeFormularzy.Opis AS OpisSekcji, tbPolaFormularzy.Id AS IdPola, tbPolaFormularzy.Sort AS SortPola, tbPolaFormularzy.Symbol AS SymbolPola, tbPolaFormularzy.Nazwa AS NazwaPola, tbPolaFormularzy.Opis AS OpisPola, tbPolaFormularzy.Typ AS TypPola, tbPolaFormularzy.TextValue, tbPolaFormularzy.DecValue, tbPolaFormularzy.YesNoValue, tbPolaFormularzy.DateValue, tbPolaFormularzy.IntValue, tbPolaFormularzy.ChkGroup, tbPolaFormularzy.FormatString, tbPolaFormularzy.MaxLenght, tbPolaFormularzy.AutoSize, tbPolaFormularzy.SpaceTop, tbPolaFormularzy.SpaceLeft, tbPolaFormularzy.Width, tbPolaFormularzy.Height, tbPolaFormularzy.NewRow"
    ' Inner joins drop tabs that have no sections and sections that have no fields, so only fields
    ' placed in a section of this form appear.
    lObjSqlCommand.From = "FROM  tbZakladkiFormularzy INNER JOIN tbSekcjeFormularzy ON tbZakladkiFormularzy.Id = tbSekcjeFormularzy.IdZakladki INNER JOIN tbPolaFormularzy ON tbSekcjeFormularzy.Id = tbPolaFormularzy.IdSekcji"
    lObjSqlCommand.WhereItems.Add("tbZakladkiFormularzy.IdFormularza = " & mvarFormularz.Id)
    ' Rows come grouped by form, then by section Sort with section Id breaking ties, then by field
    ' Sort with field Id breaking ties, giving a stable print order.
    lObjSqlCommand.OrderBy = "ORDER BY tbZakladkiFormularzy.IdFormularza, tbSekcjeFormularzy.Sort, tbSekcjeFormularzy.Id, tbPolaFormularzy.Sort, tbPolaFormularzy.Id"
    ' Extra conditions supplied by the form are appended after the Id filter; when it returns
    ' Nothing the field query keeps only the form filter.
    lStrWhereItemsPola = mvarFormularz.GetDefaultReportWhereItemsPola()
    If Not IsNothing(lStrWhereItemsPola) Then
      For Each lStrWhereItem As String In lStrWhereItemsPola
        lObjSqlCommand.WhereItems.Add(lStrWhereItem)
      Next
    End If

    lObjReportTable.SqlCommand = lObjSqlCommand
    Tables.Add(lObjReportTable)

    'Pola naglówka i stopki
    AddFormulaFields(eFieldsType.NaglowekStopka)
    ' Only the header/footer and title fields are requested; no Kryteria formula field is added
    ' for this report.
    AddFormulaFields(eFieldsType.Tytul)
  End Sub

  Protected Overrides ReadOnly Property Tytul As String
    Get
      Return mvarFormularz.Nazwa
    End Get
  End Property

  Protected Overrides ReadOnly Property Kryteria As String
    Get
      Return ""
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

End Class
