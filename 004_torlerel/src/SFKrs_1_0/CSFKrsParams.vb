' Holds the option set for a report, with each field starting at a default member of the matching
' CSFKrsSprawozdanie enumeration so a new instance is usable without any assignments.
Namespace SFKrs_1_0

Public Class CSFKrsParams
    Public TypSprawozdania As CSFKrsSprawozdanie.eTypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
    Public Waluta As CSFKrsSprawozdanie.eWaluta = CSFKrsSprawozdanie.eWaluta.Zlote
    Public WariantRZiS As CSFKrsSprawozdanie.eWariantRZiS = CSFKrsSprawozdanie.eWariantRZiS.Porownawczy
    Public WersjaRZiS As CSFKrsSprawozdanie.eWersjaRZiS = CSFKrsSprawozdanie.eWersjaRZiS.Ustawa
    Public WariantIDPD As CSFKrsSprawozdanie.eWariantIDPD = CSFKrsSprawozdanie.eWariantIDPD.Prosty
    Public TypRP As CSFKrsSprawozdanie.eMetodaRachunkuPrzeplywow = CSFKrsSprawozdanie.eMetodaRachunkuPrzeplywow.Brak
    ''' <summary>
    ''' Unless changed, the schema version defaults to Schema_1_2.
    ''' </summary>
    Public WersjaSchemy As CSFKrsSprawozdanie.EWersjaSchemy = SFKrs_1_0.CSFKrsSprawozdanie.EWersjaSchemy.Schema_1_2
End Class

End Namespace
