''' <summary>
''' Prints the program's registration form. The data set comes ready-made from the license owner's
''' GetRegDataSet, and PrepareReportTables adds only the footer and title formula fields, with no
''' SQL tables.
''' </summary>
Public Class CReportRegForm
  Inherits CBaseReport

  Private mvarLicenseOwner As CLicenseOwner

  Friend Sub New(ByVal lObjLicenseOwner As CLicenseOwner)
    MyBase.New("RegForm")
    mvarLicenseOwner = lObjLicenseOwner
  End Sub

  Protected Overrides ReadOnly Property ReportDataSet() As System.Data.DataSet
    Get
      Return mvarLicenseOwner.GetRegDataSet
    End Get
  End Property

  Protected Overrides Sub PrepareReportTables()
    AddFormulaFields(CBaseReport.eFieldsType.Stopka)
    AddFormulaFields(CBaseReport.eFieldsType.Tytul)
  End Sub

  Protected Overrides ReadOnly Property Tytul() As String
    Get
      Return "Formularz rejestracyjny programu Księgowość SM/WM SQL NET"
    End Get
  End Property

  Public Overrides Function IsDataSetReport() As Boolean
    Return True
  End Function

  ''' <summary>
  ''' No criteria text is printed for this form.
  ''' </summary>
  Protected Overrides ReadOnly Property Kryteria() As String
    Get
      Return ""
    End Get
  End Property

End Class
