''' <summary>
''' Both listing classes pass the same arguments to the base. They differ only in report name and in
''' the CApp.YesNo flag, which is No here and Yes in CReportPozycjeSlownikaELVONIXLst.
''' </summary>
Public Class CReportPozycjeSlownikaLista
	Inherits CBaseReportPozycjeSlownika

	Public Sub New(lObjSlownik As CSlownik, Optional lObjPozycjaSlownika As CPozycjaSlownika = Nothing)
		MyBase.New("PozycjeSlLista", lObjSlownik, CApp.YesNo.No, lObjPozycjaSlownika)
	End Sub
End Class

Public Class CReportPozycjeSlownikaELVONIXLst
	Inherits CBaseReportPozycjeSlownika

	Public Sub New(lObjSlownik As CSlownik, Optional lObjPozycjaSlownika As CPozycjaSlownika = Nothing)
		MyBase.New("PozycjeSlElvonixLst", lObjSlownik, CApp.YesNo.Yes, lObjPozycjaSlownika)
	End Sub
End Class
