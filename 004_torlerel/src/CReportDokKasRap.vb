''' <summary>
''' Prints a whole cash report. The report is handed to the base with no single document, and the
''' criteria formula field is added after the base tables. The title uses the report number and the
''' criteria show DataOd and DataDo as yyyy-MM-dd; both are empty when no report is held.
''' </summary>
Public Class CReportDokKasRap
    Inherits CBaseReportDokKas

    Public Sub New(lObjRaportKasowy As CRaportKasowy)
        MyBase.New("DokKasRap", lObjRaportKasowy, Nothing)

    End Sub

    Protected Overrides Sub PrepareReportTables()
        MyBase.PrepareReportTables()

        AddFormulaFields(eFieldsType.Kryteria)

    End Sub

    Protected Overrides ReadOnly Property Tytul As String
        Get
            Dim lStrRes As String = ""

            If Not IsNothing(mvarRaportKasowy) Then
                lStrRes = "Raport kasowy nr: " & mvarRaportKasowy.NrDokumentu
            End If

            Return lStrRes
        End Get
    End Property

    Protected Overrides ReadOnly Property Kryteria() As String
        Get
            Dim lStrRes As String = ""

            If Not IsNothing(mvarRaportKasowy) Then
                lStrRes = "Okres od: " & Format(mvarRaportKasowy.DataOd, "yyyy-MM-dd") & " do: " & Format(mvarRaportKasowy.DataDo, "yyyy-MM-dd")
            End If

            Return lStrRes
        End Get
    End Property

End Class
