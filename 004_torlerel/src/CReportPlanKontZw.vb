''' <summary>
''' Chart-of-accounts report variants that pass only their report name and filter to the shared
''' base. The Zw variant also overrides table preparation to add a licence text field after the base
''' has prepared its tables.
''' </summary>
Public Class CReportPlanKontZw
	Inherits CBaseReportPlanKont

	Friend Sub New(lObjFiltr As CFiltrPlanKont)
		MyBase.New("PlanKontZw", lObjFiltr)
	End Sub

	Protected Overrides Sub PrepareReportTables()
		' The base runs first, so the licence field is added on top of its tables and fields.
		MyBase.PrepareReportTables()
		AddTextField(eTextFieldsType.Licencja)
	End Sub
End Class

Public Class CReportPlanKontSl
	Inherits CBaseReportPlanKont

	Friend Sub New(lObjFiltr As CFiltrPlanKont)
		MyBase.New("PlanKontSl", lObjFiltr)
	End Sub
End Class

Public Class CReportPlanKontSlNazwa
	Inherits CBaseReportPlanKont

	Friend Sub New(lObjFiltr As CFiltrPlanKont)
		MyBase.New("PlanKontSlNazwa", lObjFiltr)
	End Sub
End Class

Public Class CReportPlanKontSlPoczta
	Inherits CBaseReportPlanKont

	Friend Sub New(lObjFiltr As CFiltrPlanKont)
		MyBase.New("PlanKontSlPoczta", lObjFiltr)
	End Sub
End Class

Public Class CReportPlanKontZnacz
	Inherits CBaseReportPlanKont

	Friend Sub New(lObjFiltr As CFiltrPlanKont)
		MyBase.New("PlanKontZnacz", lObjFiltr)
	End Sub
End Class
