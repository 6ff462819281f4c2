''' <summary>
''' Sets up a report over a DataSet supplied by the caller, using a CFiltrBo2 for its title,
''' criteria text and row selection. The constructor stores the filter and DataSet that the
''' overriding members read later. PrepareReportTables adds three groups of formula fields and then
''' builds SelectionFormula. TylkoZZapisami is read only there, so it must be set before that call
''' to take effect.
''' </summary>
Public Class CBaseReportBo2
   Inherits CBaseReport

   Private mvarFiltr As CFiltrBo2
   Private mvarDataSet As DataSet
   Private mvarTylkoZZapisami As Boolean = False

   Friend Sub New(ByVal lStrReportName As String, ByVal lObjFiltr As CFiltrBo2, _
   ByVal lObjDataSet As DataSet)
      MyBase.New(lStrReportName)
      mvarFiltr = lObjFiltr
      mvarDataSet = lObjDataSet
   End Sub
   Protected Overrides Sub PrepareReportTables()
      AddFormulaFields(CBaseReport.eFieldsType.NaglowekStopka)
      AddFormulaFields(CBaseReport.eFieldsType.Tytul)
      AddFormulaFields(CBaseReport.eFieldsType.Kryteria)
      ' This assignment replaces any SelectionFormula already set, keeping rows where ObrotyWn or
      ' ObrotyMa is nonzero.
      If TylkoZZapisami Then
         SelectionFormula = "{tbObrotyiSalda.ObrotyWn} <> 0 or {tbObrotyiSalda.ObrotyMa} <> 0"
      End If
      ' Zespol is matched as a prefix of NrKonta: Zespol "20" gives
      ' Left({tbObrotyiSalda.NrKonta},2) = "20". An empty Zespol adds no condition.
      If mvarFiltr.Zespol <> "" Then
         ' AND is added only when a formula already exists, so the clause never starts with a
         ' dangling AND.
         If Trim(SelectionFormula) <> "" Then
            SelectionFormula = SelectionFormula & " AND " & "Left({tbObrotyiSalda.NrKonta}," & Len(mvarFiltr.Zespol) & ") = """ & mvarFiltr.Zespol & """"
         Else
            SelectionFormula = " Left({tbObrotyiSalda.NrKonta}," & Len(mvarFiltr.Zespol) & ") = """ & mvarFiltr.Zespol & """"
         End If
      End If
   End Sub
   Protected Overrides ReadOnly Property ReportDataSet As DataSet
      Get
         Return mvarDataSet
      End Get
   End Property
   Friend Property TylkoZZapisami As Boolean
      Get
         Return mvarTylkoZZapisami
      End Get
      Set(value As Boolean)
         mvarTylkoZZapisami = value
      End Set
   End Property
   Protected Overrides ReadOnly Property Tytul As String
      Get
         Return "Bilans otwarcia: " & mvarFiltr.Okres.Rok
      End Get
   End Property
   Public Overrides Function IsDataSetReport() As Boolean
      Return True
   End Function
   Protected Overrides ReadOnly Property Kryteria As String
      Get
         Return mvarFiltr.ToText
      End Get
   End Property
End Class
