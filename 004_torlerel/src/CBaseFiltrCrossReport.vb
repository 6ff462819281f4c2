' Holds a cross-report filter's date range, with both ends starting at the system date.
Imports System.Data.SqlClient

Public MustInherit Class CBaseFiltrCrossReport
    Friend DataOd As Date = ObjApp.DataSystemowa
    Friend DataDo As Date = ObjApp.DataSystemowa

    Public MustOverride ReadOnly Property CrossReport As CCrossReports.eCrossReport
End Class
