' Prints a single cash document. The constructor hands the document, together with its cash
' report, to the base cash-document report, and PrepareReportTables adds the user-name formula
' field after the base tables. The title is the document number, or empty when no document is
' held.
Imports System.Data.SqlClient

Public Class CReportDokKasDok
    Inherits CBaseReportDokKas

    Public Sub New(lObjDokumentKasowy As CDokumentKasowy)
        MyBase.New("DokKasDok", lObjDokumentKasowy.RaportKasowy, lObjDokumentKasowy)

    End Sub

    Protected Overrides Sub PrepareReportTables()
        MyBase.PrepareReportTables()

        AddFormulaFields(eFieldsType.UserName)

    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Dim lStrRes As String = ""

            If Not IsNothing(mvarDokumentKasowy) Then
                lStrRes = mvarDokumentKasowy.NrDokumentu
            End If

            Return lStrRes
        End Get
    End Property



End Class
