''' <summary>
''' Holds a bank account and a CSlownik together so they can be handed around as one object; it has
''' no logic of its own. The parameterless constructor leaves both references Nothing until the
''' properties are set.
''' </summary>
Friend Class CRachunkiWirtualneParams

    Private mvarRachunekBankowy As CRachunekBankowy
    Private mvarSlownik As CSlownik

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Stores both references as given, without checking them.
    ''' </summary>
    Public Sub New(ByVal lObjRachunekBankowy As CRachunekBankowy, ByVal lObjSlownik As CSlownik)
        Me.New()
        Me.mvarRachunekBankowy = lObjRachunekBankowy
        Me.mvarSlownik = lObjSlownik
    End Sub

#Region "GetterSetter"
    Friend Property RachunekBankowy() As CRachunekBankowy
        Get
            Return Me.mvarRachunekBankowy
        End Get
        Set(ByVal value As CRachunekBankowy)
            Me.mvarRachunekBankowy = value
        End Set
    End Property
    Friend Property Slownik() As CSlownik
        Get
            Return Me.mvarSlownik
        End Get
        Set(ByVal value As CSlownik)
            Me.mvarSlownik = value
        End Set
    End Property
#End Region

End Class
