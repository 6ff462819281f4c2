' A concrete day-based settlement report under the name RozrKsPsNaDzien. It reuses the base tables
' and then adds a text field and the cut-off date.
Imports VB = Microsoft.VisualBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Public Class CReportRozrachunkiKsPSNaDzien
    Inherits CBaseReportRozrachunkiKsNaDzien

#Region "Private vars"

    Private mvarTekst As CTekst

#End Region

#Region "Public methods"

    Public Sub New(ByVal lObjKontoOd As CKonto, ByVal lObjKontoDo As CKonto, ByVal lObjWezwPotw As CWezwPotw)
        MyBase.New("RozrKsPsNaDzien", lObjKontoOd, lObjKontoDo, lObjWezwPotw)
        ' The text is read from the same CWezwPotw object that the base uses for the date.
        mvarTekst = lObjWezwPotw.Tekst
    End Sub

#End Region

#Region "Protected methods"

    Protected Overrides Sub PrepareReportTables()
        ' The base must run first so the tables and standard fields exist before the two extra
        ' fields are appended.
        MyBase.PrepareReportTables()

        FormulaFields.Add(New CReportFormulaField("Tekst", mvarTekst.Tresc))
        ' The date is passed as text in yyyy-MM-dd form rather than as a date-typed field.
        FormulaFields.Add(New CReportFormulaField("Data", Format(mvarData, "yyyy-MM-dd"), CReportFormulaField.FieldType.Text))
    End Sub

#End Region

End Class
