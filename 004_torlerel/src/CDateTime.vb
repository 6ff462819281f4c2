''' <summary>
''' Holds a date value with an inclusive allowed range and checks it through Validate. Value starts
''' as the current time, the lower bound as the default Date and the upper bound as Date.MaxValue.
''' Each constructor overrides only the parts it receives. Validate first rejects a value equal to
''' the default Date, so that value never passes even when the range would include it. RokMiesiac
''' turns the stored value into a year-and-month integer: year 1234 and month 5 format as "1234"
''' &amp; "05", giving 123405.
''' </summary>
Class CDateTime
    Private mvarNothingDate As Date = Nothing
    Private mvarValue As Date = Now()
    Private mvarMinValue As Date = Nothing
    Private mvarMaxValue As Date = Date.MaxValue

    Friend Sub New()

    End Sub

    Friend Sub New(ByVal lValue As Date)
        mvarValue = lValue
    End Sub

    Friend Sub New(ByVal lValue As Date, ByVal lMinValue As Date, ByVal lMaxValue As Date)
        mvarValue = lValue
        mvarMinValue = lMinValue
        mvarMaxValue = lMaxValue
    End Sub

    Friend Property Value() As Date
        Get
            Return mvarValue
        End Get
        Set(ByVal Value As Date)
            mvarValue = Value
        End Set
    End Property

    Friend Property MinValue() As Date
        Get
            Return mvarMinValue
        End Get
        Set(ByVal Value As Date)
            mvarMinValue = Value
        End Set
    End Property

    Friend Property MaxValue() As Date
        Get
            Return mvarMaxValue
        End Get
        Set(ByVal Value As Date)
            mvarMaxValue = Value
        End Set
    End Property

    Friend Function Validate() As Boolean
        If mvarValue <> mvarNothingDate Then

            If mvarValue >= mvarMinValue And mvarValue <= mvarMaxValue Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Friend ReadOnly Property RokMiesiac As Integer
        Get
            Return CInt(Format(Year(mvarValue), "0000") & Format(Month(mvarValue), "00"))
        End Get
    End Property
End Class
