''' <summary>
''' Both flags start as No. The parameterless constructor keeps those defaults.
''' </summary>
Public Class CRozrachunkiParams
    Private mvarCreateAutoNota As CApp.YesNo = CApp.YesNo.No
    Private mvarKsiegujAutoNota As CApp.YesNo = CApp.YesNo.No

    Friend Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Overwrites both default flags with the given values, with no check on them; Friend limits
    ''' construction to the same assembly.
    ''' </summary>
    Friend Sub New(ByVal lCreateAutoNota As CApp.YesNo, ByVal lKsiegujAutoNota As CApp.YesNo)
        MyBase.New()
        mvarCreateAutoNota = lCreateAutoNota
        mvarKsiegujAutoNota = lKsiegujAutoNota
    End Sub

    ''' <summary>
    ''' Setting this after construction replaces whichever value the constructor left.
    ''' </summary>
    Friend Property CreateAutoNota() As CApp.YesNo
        Get
            Return mvarCreateAutoNota
        End Get
        Set(value As CApp.YesNo)
            mvarCreateAutoNota = value
        End Set
    End Property

    ''' <summary>
    ''' Stored independently of CreateAutoNota, so nothing here keeps the two flags consistent with
    ''' each other.
    ''' </summary>
    Friend Property KsiegujAutoNota() As CApp.YesNo
        Get
            Return mvarKsiegujAutoNota
        End Get
        Set(value As CApp.YesNo)
            mvarKsiegujAutoNota = value
        End Set
    End Property

End Class
