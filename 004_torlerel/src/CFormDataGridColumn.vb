' Describes one grid column: the data field it maps to, its header text, alignment, format string,
' width and whether it is read-only. Instances are plain settings holders with no validation. Name
' is kept apart from MappingName, and no constructor sets it.
Imports System.Windows.Forms
Public Class CFormDataGridColumn

    Private mvarName As String = ""

    Private mvarMappingName As String = ""

    Private mvarHeaderText As String = ""

    ''' <summary>
    ''' Left alignment, an empty format, width 100 and an editable column are the defaults a column
    ''' keeps unless the six-argument constructor or a setter changes them.
    ''' </summary>
    Private mvarAlignment As HorizontalAlignment = HorizontalAlignment.Left

    Private mvarFormat As String = ""

    Private mvarWidth As Integer = 100

    Private mvarReadOnly As Boolean = False

    Sub New()

    End Sub

    ''' <summary>
    ''' Sets only the mapped field and the header, so alignment, format, width and read-only stay at
    ''' their field defaults.
    ''' </summary>
    Sub New(ByVal lStrMappingName As String, ByVal lStrHeaderText As String)

        mvarMappingName = lStrMappingName

        mvarHeaderText = lStrHeaderText

    End Sub

    ''' <summary>
    ''' Sets every field except Name, which stays empty until its setter is used.
    ''' </summary>
    Sub New(ByVal lStrMappingName As String, ByVal lStrHeaderText As String, ByVal lIntWidth As Integer, ByVal lAlignment As HorizontalAlignment, ByVal lStrFormat As String, ByVal lBReadOnly As Boolean)

        mvarMappingName = lStrMappingName

        mvarHeaderText = lStrHeaderText

        mvarAlignment = lAlignment

        mvarFormat = lStrFormat

        mvarReadOnly = lBReadOnly

        mvarWidth = lIntWidth

    End Sub

    Public Property Name() As String
        Get
            Return mvarName
        End Get
        Set(ByVal Value As String)
            mvarName = Value
        End Set
    End Property

    Public Property MappingName() As String
        Get
            Return mvarMappingName
        End Get
        Set(ByVal Value As String)
            mvarMappingName = Value
        End Set
    End Property

    Public Property HeaderText() As String
        Get
            Return mvarHeaderText
        End Get
        Set(ByVal Value As String)
            mvarHeaderText = Value
        End Set
    End Property

    Public Property Alignment() As HorizontalAlignment
        Get
            Return mvarAlignment
        End Get
        Set(ByVal Value As HorizontalAlignment)
            mvarAlignment = Value
        End Set
    End Property

    Public Property Format() As String
        Get
            Return mvarFormat
        End Get
        Set(ByVal Value As String)
            mvarFormat = Value
        End Set
    End Property

    Public Property Width() As Integer
        Get
            Return mvarWidth
        End Get
        Set(ByVal Value As Integer)
            mvarWidth = Value
        End Set
    End Property

    ''' <summary>
    ''' The brackets are needed because ReadOnly is a Visual Basic keyword.
    ''' </summary>
    Public Property [ReadOnly]() As Boolean
        Get
            Return mvarReadOnly
        End Get
        Set(ByVal Value As Boolean)
            mvarReadOnly = Value
        End Set
    End Property
End Class
