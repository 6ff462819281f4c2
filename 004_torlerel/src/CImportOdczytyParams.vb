''' <summary>
''' Holds the settings for importing meter readings from a text file: the chosen file format and the
''' file path. FillCboFormatPliku fills a ComboBox with one CListItem per format and selects the
''' caller's format. OpisPliku returns a user-facing text for each format, listing the field
''' separator and the 1-based field positions that hold the meter identifier and the current
''' reading. The FormatPliku and File properties store the two settings the caller picks, with no
''' checks, so any code reading them gets exactly what was last assigned.
''' </summary>
Public Class CImportOdczytyParams

    ''' <summary>
    ''' Members take implicit values counting up from 0 in declaration order, so PV02CSV is 8 even
    ''' though it is shown second in the list. New members added at the end keep the existing
    ''' numbers unchanged. Inserting a member earlier would shift every later value.
    ''' </summary>
    Public Enum eFormatPliku
        PV01CSV = 0
        TECHEM_WWA
        APATOR_TELEMETRIA
        APATOR_TELEMETRIA_NRNAKLADKI
        METRONA_TYP_O1
        ISTA_01
        HYDROLINK_NRNAKLADKI
        FILA_NRMIERNIKA
        PV02CSV
        HYDROLINK_NRMIERNIKA
        FILA_NRNAKLADKI
        APATOR_INKASENT_PC4_NRMIERNIKA
        APATOR_INKASENT_PC4_NRNAKLADKI
    End Enum

    ''' <summary>
    ''' Starts as PV01CSV (0), so a new instance reports that format until FormatPliku is assigned.
    ''' </summary>
    Dim mvarFormatPliku As eFormatPliku = eFormatPliku.PV01CSV
    ''' <summary>
    ''' Empty until File is set; nothing here checks that the path exists or is non-empty.
    ''' </summary>
    Dim mvarFile As String = ""

    ''' <summary>
    ''' Rebuilds the list from scratch on every call, so calling it twice gives no duplicate
    ''' entries. The entries appear in the order added below, not in enum order. This is why the
    ''' selection is matched on each item's Id rather than on a list index.
    ''' </summary>
    Friend Sub FillCboFormatPliku(ByVal lObjCbo As Windows.Forms.ComboBox, ByVal lSelectedItem As eFormatPliku)
        ' Clear also drops any current selection, so the box has no selected item until the loop
        ' below finds a match.
        lObjCbo.Items.Clear()
        lObjCbo.Items.Add(New CListItem(eFormatPliku.PV01CSV, "AlreTra format 1 (CSV, TXT)"))
        lObjCbo.Items.Add(New CListItem(eFormatPliku.PV02CSV, "AlreTra format 2 (CSV, TXT)"))
        lObjCbo.Items.Add(New CListItem(eFormatPliku.TECHEM_WWA, "Techem Warszawa (CSV, TXT)"))
        lObjCbo.Items.Add(New CListItem(eFormatPliku.APATOR_TELEMETRIA, "Apator Telemetria - numer miernika (CSV)"))
        lObjCbo.Items.Add(New CListItem(eFormatPliku.APATOR_TELEMETRIA_NRNAKLADKI, "Apator Telemetria - numer nakładki (CSV)"))
        lObjCbo.Items.Add(New CListItem(eFormatPliku.APATOR_INKASENT_PC4_NRMIERNIKA, "Apator Inkasent PC4 – numer miernika (CSV)"))
        lObjCbo.Items.Add(New CListItem(eFormatPliku.APATOR_INKASENT_PC4_NRNAKLADKI, "Apator Inkasent PC4 – numer radiowy (CSV)"))
        lObjCbo.Items.Add(New CListItem(eFormatPliku.METRONA_TYP_O1, "Metrona Plik TXT Typ O1"))
        lObjCbo.Items.Add(New CListItem(eFormatPliku.ISTA_01, "Ista (CSV, TXT)"))
        lObjCbo.Items.Add(New CListItem(eFormatPliku.HYDROLINK_NRNAKLADKI, "HYDROLINK - nr nakładki (CSV)"))
        lObjCbo.Items.Add(New CListItem(eFormatPliku.HYDROLINK_NRMIERNIKA, "HYDROLINK - nr miernika (CSV)"))
        lObjCbo.Items.Add(New CListItem(eFormatPliku.FILA_NRMIERNIKA, "FILA - nr miernika (CSV)"))
        lObjCbo.Items.Add(New CListItem(eFormatPliku.FILA_NRNAKLADKI, "FILA - nr nakładki (CSV)"))
        ' All 13 enum members are added above, so any defined value finds exactly one match. A
        ' value outside the enum matches nothing and leaves the box with no selection. The loop
        ' does not stop early, but with one item per format at most one assignment happens.
        For Each lObjCboItem As CListItem In lObjCbo.Items
            If lObjCboItem.Id = lSelectedItem Then lObjCbo.SelectedItem = lObjCboItem
        Next
    End Sub

    ''' <summary>
    ''' A read-only property that takes a parameter: it returns the description for the given format
    ''' rather than for the stored FormatPliku. Each line ends with vbCrLf, ready for a multi-line
    ''' text box or message. Field numbers in the text are 1-based positions.
    ''' </summary>
    Friend ReadOnly Property OpisPliku(ByVal lFormatPliku As CImportOdczytyParams.eFormatPliku) As String
        Get
            ' Default result. Every defined member has its own Case below, so only an undefined
            ' value returns this empty string.
            OpisPliku = ""
            Select Case lFormatPliku
                Case eFormatPliku.PV01CSV
                    OpisPliku = "Plik tekstowy " & vbCrLf &
                                "Znak końca linii: CRLF" & vbCrLf &
                                "Separotor pól: średnik" & vbCrLf &
                                "Pole 1: Symbol ewidencji" & vbCrLf &
                                "Pole 2: Identyfikator budynku" & vbCrLf &
                                "Pole 3: Identyfikator lokalu" & vbCrLf &
                                "Pole 5: Identyfikator miernika" & vbCrLf &
                                "Pole 11: Stan aktualny (m3)" & vbCrLf &
                                "Pozostałe pola są ignorowane" & vbCrLf
                Case eFormatPliku.TECHEM_WWA
                    OpisPliku = "Plik tekstowy " & vbCrLf &
                                "Znak końca linii: CRLF" & vbCrLf &
                                "Separotor pól: średnik" & vbCrLf &
                                "Pole 14: Numer miernika" & vbCrLf &
                                "Pole 28: Stan aktualny (m3)" & vbCrLf &
                                "Pozostałe pola są ignorowane" & vbCrLf
                Case eFormatPliku.APATOR_TELEMETRIA
                    OpisPliku = "Plik tekstowy " & vbCrLf &
                                "Znak końca linii: CRLF" & vbCrLf &
                                "Separotor pól: średnik" & vbCrLf &
                                "Pole 9: Numer miernika" & vbCrLf &
                                "Pole 12: Stan aktualny (m3)" & vbCrLf &
                                "Pozostałe pola są ignorowane" & vbCrLf
                Case eFormatPliku.APATOR_TELEMETRIA_NRNAKLADKI
                    OpisPliku = "Plik tekstowy " & vbCrLf &
                                "Znak końca linii: CRLF" & vbCrLf &
                                "Separotor pól: średnik" & vbCrLf &
                                "Pole 10: Numer nakładki" & vbCrLf &
                                "Pole 12: Stan aktualny (m3)" & vbCrLf &
                                "Pozostałe pola są ignorowane" & vbCrLf
                ' Both PC4 variants name Windows-1250 in their text, while the other formats name
                ' no encoding. This property only produces text and does not read files itself.
                Case eFormatPliku.APATOR_INKASENT_PC4_NRMIERNIKA
                    OpisPliku = "Plik tekstowy Windows-1250" & vbCrLf &
                                "Znak końca linii: CRLF" & vbCrLf &
                                "Separotor pól: średnik" & vbCrLf &
                                "Pole 12: Numer miernika" & vbCrLf &
                                "Pole 14: Stan aktualny (m3)" & vbCrLf &
                                "Pozostałe pola są ignorowane" & vbCrLf
                ' Same layout as the previous case, except the identifier is taken from field 11
                ' instead of field 12.
                Case eFormatPliku.APATOR_INKASENT_PC4_NRNAKLADKI
                    OpisPliku = "Plik tekstowy Windows-1250" & vbCrLf &
                                "Znak końca linii: CRLF" & vbCrLf &
                                "Separotor pól: średnik" & vbCrLf &
                                "Pole 11: Numer radiowy" & vbCrLf &
                                "Pole 14: Stan aktualny (m3)" & vbCrLf &
                                "Pozostałe pola są ignorowane" & vbCrLf
                ' This is the only format whose reading is described in litres rather than m3.
                Case eFormatPliku.METRONA_TYP_O1
                    OpisPliku = "Plik tekstowy " & vbCrLf &
                                "Znak końca linii: CRLF" & vbCrLf &
                                "Separotor pól: średnik" & vbCrLf &
                                "Pole 8: Numer miernika" & vbCrLf &
                                "Pole 10: Stan aktualny (litry)" & vbCrLf &
                                "Pozostałe pola są ignorowane" & vbCrLf
                Case eFormatPliku.ISTA_01
                    OpisPliku = "Plik tekstowy " & vbCrLf &
                                "Znak końca linii: CRLF" & vbCrLf &
                                "Separotor pól: średnik" & vbCrLf &
                                "Pole 7: Numer miernika" & vbCrLf &
                                "Pole 9: Stan aktualny (m3)" & vbCrLf &
                                "Pozostałe pola są ignorowane" & vbCrLf
                ' The two HYDROLINK variants share the reading in field 12 and differ only in
                ' where the identifier comes from: field 3 here and field 2 below.
                Case eFormatPliku.HYDROLINK_NRNAKLADKI
                    OpisPliku = "Plik tekstowy " & vbCrLf &
                                "Znak końca linii: CRLF" & vbCrLf &
                                "Separotor pól: średnik" & vbCrLf &
                                "Pole 3: Numer radiowy" & vbCrLf &
                                "Pole 12: Stan aktualny (m3)" & vbCrLf &
                                "Pozostałe pola są ignorowane" & vbCrLf
                Case eFormatPliku.HYDROLINK_NRMIERNIKA
                    OpisPliku = "Plik tekstowy " & vbCrLf &
                                "Znak końca linii: CRLF" & vbCrLf &
                                "Separotor pól: średnik" & vbCrLf &
                                "Pole 2: Numer miernika" & vbCrLf &
                                "Pole 12: Stan aktualny (m3)" & vbCrLf &
                                "Pozostałe pola są ignorowane" & vbCrLf
                ' Both FILA variants read the value from field 6; the identifier comes from field
                ' 5 here and field 1 in the next case.
                Case eFormatPliku.FILA_NRMIERNIKA
                    OpisPliku = "Plik tekstowy " & vbCrLf &
                                "Znak końca linii: CRLF" & vbCrLf &
                                "Separotor pól: średnik" & vbCrLf &
                                "Pole 5: Numer miernika" & vbCrLf &
                                "Pole 6: Stan aktualny (m3)" & vbCrLf &
                                "Pozostałe pola są ignorowane" & vbCrLf
                Case eFormatPliku.FILA_NRNAKLADKI
                    OpisPliku = "Plik tekstowy " & vbCrLf &
                                "Znak końca linii: CRLF" & vbCrLf &
                                "Separotor pól: średnik" & vbCrLf &
                                "Pole 1: Numer modułu radiowego" & vbCrLf &
                                "Pole 6: Stan aktualny (m3)" & vbCrLf &
                                "Pozostałe pola są ignorowane" & vbCrLf
                ' This description lists all four fields, including the ignored ones, and has no
                ' closing line about other fields being ignored.
                Case eFormatPliku.PV02CSV
                    OpisPliku = "Plik tekstowy " & vbCrLf &
                                "Znak końca linii: CRLF" & vbCrLf &
                                "Separotor pól: średnik" & vbCrLf &
                                "Pole 1: Lokal (pole ignorowane)" & vbCrLf &
                                "Pole 2: Numer miernika" & vbCrLf &
                                "Pole 3: Stan poprzedni (m3) (pole ignorowane)" & vbCrLf &
                                "Pole 4: Stan aktualny (m3)" & vbCrLf
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Plain stored value with no validation. Any integer cast to the enum is accepted and kept.
    ''' </summary>
    Friend Property FormatPliku() As eFormatPliku
        Get
            Return mvarFormatPliku
        End Get
        Set(ByVal value As eFormatPliku)
            mvarFormatPliku = value
        End Set
    End Property

    ''' <summary>
    ''' Stores the path string exactly as assigned, including Nothing or an empty string.
    ''' </summary>
    Friend Property File() As String
        Get
            Return mvarFile
        End Get
        Set(ByVal value As String)
            mvarFile = value
        End Set
    End Property

End Class
