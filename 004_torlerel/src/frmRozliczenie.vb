' Declares the fields of a form class derived from frmBaseDbItem: a component container, a
' progress form reference and two Boolean flags.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel

Partial Public NotInheritable Class frmRozliczenie
    Inherits frmBaseDbItem

    Private components As System.ComponentModel.IContainer

    Private fProgressFillingColDokumenty As frmProgress

    Private mvarKsiegi As Boolean
    Private mvarSaved As Boolean
End Class   'frmRozliczenie
