''' <summary>
''' Two report classes differ only in the report name passed to the shared base, together with the
''' print settings.
''' </summary>
Public Class CReportBlankietyLokale
    Inherits CBaseReportBlankietyLokale

    Friend Sub New(ByVal lObjDrukBlankietowLokale As CDrukBlankietowLokale)
        MyBase.New(lObjDrukBlankietowLokale, "BlankietyLokale")
    End Sub

End Class

''' <summary>
''' Same setup, with the BlankietyLokaleEx report name.
''' </summary>
Public Class CReportBlankietyLokaleEx
    Inherits CBaseReportBlankietyLokale

    Friend Sub New(ByVal lObjDrukBlankietowLokale As CDrukBlankietowLokale)
        MyBase.New(lObjDrukBlankietowLokale, "BlankietyLokaleEx")
    End Sub

End Class
