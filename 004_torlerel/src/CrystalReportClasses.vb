' The report classes that Crystal generates from each X.rpt and that the Cached* wrappers create (New X).
' Like DokRozlPow.Designer.vb, each names its layout, the embedded resource torlerel.X.rpt; the .rpt
' files ship as Reports/*.rpt, copied beside the program; the section accessors generated from them
' are left out.

Public Class DokCzSkl
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' ResourceName is the bare layout file name. Every class in this file uses its own class name
    ''' plus ".rpt" here, so renaming a class and its layout means changing both.
    ''' </summary>
    Public Overrides Property ResourceName As String = "DokCzSkl.rpt"
    ''' <summary>
    ''' NewGenerator is True in every class in this file. A new report class added here should copy
    ''' all three overrides unchanged, this line included.
    ''' </summary>
    Public Overrides Property NewGenerator As Boolean = True
    ''' <summary>
    ''' FullResourceName is ResourceName with "torlerel." in front. Manifest resource names are
    ''' matched with case, so this string must equal the embedded resource's name exactly.
    ''' </summary>
    Public Overrides Property FullResourceName As String = "torlerel.DokCzSkl.rpt"
End Class

''' <summary>
''' DokCzSklBud only shares a name prefix with DokCzSkl. It is a separate class with its own layout,
''' and creating it loads only DokCzSklBud.rpt.
''' </summary>
Public Class DokCzSklBud
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    ''' <summary>
    ''' These are read-write auto-properties with initial values. Each new instance starts with
    ''' these names, and a reassignment changes only that one instance.
    ''' </summary>
    Public Overrides Property ResourceName As String = "DokCzSklBud.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.DokCzSklBud.rpt"
End Class

''' <summary>
''' The class is spelled DokCzSkInd, and its two resource strings use that same spelling. Any code
''' that creates it or refers to its layout must use these letters as they stand.
''' </summary>
Public Class DokCzSkInd
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "DokCzSkInd.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.DokCzSkInd.rpt"
End Class

Public Class DokCzVat
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "DokCzVat.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.DokCzVat.rpt"
End Class

Public Class DokKasDok
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "DokKasDok.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.DokKasDok.rpt"
End Class

Public Class DokKasRap
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "DokKasRap.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.DokKasRap.rpt"
End Class

''' <summary>
''' DokKasRapAllEw adds no members beyond the three names. The difference from DokKasRap is only
''' which embedded layout it points at.
''' </summary>
Public Class DokKasRapAllEw
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "DokKasRapAllEw.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.DokKasRapAllEw.rpt"
End Class

Public Class DokKs
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "DokKs.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.DokKs.rpt"
End Class

Public Class DokKsD
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "DokKsD.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.DokKsD.rpt"
End Class

''' <summary>
''' DokKs, DokKsD, DokKsDSynt and DokKsZ are four unrelated classes. Changing one layout name leaves
''' the other three untouched.
''' </summary>
Public Class DokKsDSynt
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "DokKsDSynt.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.DokKsDSynt.rpt"
End Class

Public Class DokKsZ
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "DokKsZ.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.DokKsZ.rpt"
End Class

Public Class DokPoza
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "DokPoza.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.DokPoza.rpt"
End Class

Public Class DokPozaD
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "DokPozaD.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.DokPozaD.rpt"
End Class

''' <summary>
''' The ObrSalda classes from here to ObrSaldaSynt each keep the class name, ResourceName and
''' FullResourceName in step. Copy that triple exactly when adding another.
''' </summary>
Public Class ObrSaldaAnal
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "ObrSaldaAnal.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.ObrSaldaAnal.rpt"
End Class

Public Class ObrSaldaAnalSum
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "ObrSaldaAnalSum.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.ObrSaldaAnalSum.rpt"
End Class

Public Class ObrSaldaDwAll
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "ObrSaldaDwAll.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.ObrSaldaDwAll.rpt"
End Class

Public Class ObrSaldaDwAnal
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "ObrSaldaDwAnal.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.ObrSaldaDwAnal.rpt"
End Class

Public Class ObrSaldaDwSynt
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "ObrSaldaDwSynt.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.ObrSaldaDwSynt.rpt"
End Class

Public Class ObrSaldaSl
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "ObrSaldaSl.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.ObrSaldaSl.rpt"
End Class

Public Class ObrSaldaSynt
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "ObrSaldaSynt.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.ObrSaldaSynt.rpt"
End Class

''' <summary>
''' The PlanKont classes follow the same rule: the FullResourceName prefix is fixed at "torlerel."
''' and the rest repeats ResourceName.
''' </summary>
Public Class PlanKontSl
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "PlanKontSl.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.PlanKontSl.rpt"
End Class

Public Class PlanKontSlNazwa
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "PlanKontSlNazwa.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.PlanKontSlNazwa.rpt"
End Class

Public Class PlanKontSlPoczta
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "PlanKontSlPoczta.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.PlanKontSlPoczta.rpt"
End Class

Public Class PlanKontZnacz
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "PlanKontZnacz.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.PlanKontZnacz.rpt"
End Class

Public Class PlanKontZw
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "PlanKontZw.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.PlanKontZw.rpt"
End Class

Public Class PozycjeSlElvonixInd
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "PozycjeSlElvonixInd.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.PozycjeSlElvonixInd.rpt"
End Class

Public Class PozycjeSlElvonixLst
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "PozycjeSlElvonixLst.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.PozycjeSlElvonixLst.rpt"
End Class

Public Class SaldaKontPozaSpr
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "SaldaKontPozaSpr.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.SaldaKontPozaSpr.rpt"
End Class

Public Class SprFinPoza
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "SprFinPoza.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.SprFinPoza.rpt"
End Class

Public Class SrodkiTrwaleLst
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "SrodkiTrwaleLst.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.SrodkiTrwaleLst.rpt"
End Class

''' <summary>
''' SwiadectwaEnLst is the last class here. A new report goes in as another class with the same
''' three overrides and a matching embedded .rpt.
''' </summary>
Public Class SwiadectwaEnLst
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Overrides Property ResourceName As String = "SwiadectwaEnLst.rpt"
    Public Overrides Property NewGenerator As Boolean = True
    Public Overrides Property FullResourceName As String = "torlerel.SwiadectwaEnLst.rpt"
End Class
