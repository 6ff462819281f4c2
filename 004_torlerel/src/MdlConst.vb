''' <summary>
''' Shared constants: .NET format strings for amounts, quantities, areas and timestamps, a
''' line-break string, a help folder, a service user name and a help file name.
''' </summary>
Module MdlConst

    Public Const DL_SEGMENTU_KONTA As Integer = 5

    ''' <summary>
    ''' Spaces are literal group separators and the period takes the current culture's decimal
    ''' separator, so 1234567.891 gives 1 234 567.89.
    ''' </summary>
    Public Const V_KWOTA As String = "### ### ##0.00"
    Public Const V_KWOTA_C As String = "### ### ##0"
    Public Const V_ILOSC As String = "### ##0.0000"
    Public Const V_ILOSC_6 As String = "### ##0.000000"
    Public Const V_DATA As String = "yyyy-MM-dd"
    Public Const V_POWIERZCHNIA As String = "### ### ##0.00"
    Public Const V_DATA_CZAS As String = "yyyy-MM-dd HH:mm:ss"
    ''' <summary>
    ''' The seven f digits show 100-nanosecond ticks.
    ''' </summary>
    Public Const V_DATA_CZAS_MS As String = "yyyy-MM-dd HH:mm:ss.fffffff"

    ''' <summary>
    ''' Unqualified vbNewLine in this namespace resolves here, giving carriage return then line
    ''' feed.
    ''' </summary>
    Public Const vbNewLine As String = vbCr & vbLf

    Public Const V_HELP_PATCH As String = "\\203.0.113.10\Users\jnowak\ProjektyVS2022\TorleRel18\Ksiegowosc .NET Help"
    Public Const V_SERVICE_USER_NAME As String = "PVPOMOC"

    ' Definicje stałych
    Public Const V_HELP_FILENAME = "torlerel.chm"

End Module
