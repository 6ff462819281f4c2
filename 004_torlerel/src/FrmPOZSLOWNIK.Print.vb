' Declares a print form that only inherits frmBaseItem's behaviour.
Option Strict On

Public Class frmPrintPozycjeSlownikow
    Inherits torlerel.frmBaseItem

End Class
