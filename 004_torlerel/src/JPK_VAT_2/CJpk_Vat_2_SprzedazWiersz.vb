' Models one sales row of a JPK VAT document as a fixed set of typed child elements, each able to
' render itself as XML text. The constructor gives the base class the row's tag name, and the two
' overrides supply the attribute text and the inner content. The inner content is built by
' concatenating each child's XMLString in a hard-coded order. GetDecFieldValue lets code in the
' same assembly read any amount column by its name instead of by field reference.
Imports torlerel.JPK

Namespace JPK_VAT_2
Public Class CJpk_Vat_2_SprzedazWiersz : Inherits CBaseJpkElement
    ''' <summary>
    ''' Typ is the only attribute this row emits through XMLAttributes. It starts as "G", but
    ''' because it is a public field, callers can replace it.
    ''' </summary>
    Public Typ As New CJpkElementAttrib("typ", "G")

    ''' <summary>
    ''' Every child is built with the "tns" prefix, matching the prefix in the row's own tag
    ''' "tns:SprzedazWiersz". A new field should use the same prefix so the output stays in one
    ''' namespace.
    ''' </summary>
    Public LpSprzedazy As New TNaturalnyJPK("LpSprzedazy", "tns")
    Public NrKontrahenta As New TZnakowyJPK("NrKontrahenta", "", "tns")
    Public NazwaKontrahenta As New TZnakowyJPK("NazwaKontrahenta", "", "tns")
    Public AdresKontrahenta As New TZnakowyJPK("AdresKontrahenta", "", "tns")
    Public DowodSprzedazy As New TZnakowyJPK("DowodSprzedazy", "", "tns")
    Public DataWystawienia As New TData("DataWystawienia", "tns")
    Public DataSprzedazy As New TData("DataSprzedazy", "tns")
    ''' <summary>
    ''' The amount fields run from K_10 to K_39. Neither XMLValue nor GetDecFieldValue loops over
    ''' fields, so any amount field added or removed here must also be added to or removed from both
    ''' of those methods by hand.
    ''' </summary>
    Public K_10 As New TKwotowyJPK("K_10", "tns")
    Public K_11 As New TKwotowyJPK("K_11", "tns")
    Public K_12 As New TKwotowyJPK("K_12", "tns")
    Public K_13 As New TKwotowyJPK("K_13", "tns")
    Public K_14 As New TKwotowyJPK("K_14", "tns")
    Public K_15 As New TKwotowyJPK("K_15", "tns")
    Public K_16 As New TKwotowyJPK("K_16", "tns")
    Public K_17 As New TKwotowyJPK("K_17", "tns")
    Public K_18 As New TKwotowyJPK("K_18", "tns")
    Public K_19 As New TKwotowyJPK("K_19", "tns")
    Public K_20 As New TKwotowyJPK("K_20", "tns")
    Public K_21 As New TKwotowyJPK("K_21", "tns")
    Public K_22 As New TKwotowyJPK("K_22", "tns")
    Public K_23 As New TKwotowyJPK("K_23", "tns")
    Public K_24 As New TKwotowyJPK("K_24", "tns")
    Public K_25 As New TKwotowyJPK("K_25", "tns")
    Public K_26 As New TKwotowyJPK("K_26", "tns")
    Public K_27 As New TKwotowyJPK("K_27", "tns")
    Public K_28 As New TKwotowyJPK("K_28", "tns")
    Public K_29 As New TKwotowyJPK("K_29", "tns")
    Public K_30 As New TKwotowyJPK("K_30", "tns")
    Public K_31 As New TKwotowyJPK("K_31", "tns")
    Public K_32 As New TKwotowyJPK("K_32", "tns")
    Public K_33 As New TKwotowyJPK("K_33", "tns")
    Public K_34 As New TKwotowyJPK("K_34", "tns")
    Public K_35 As New TKwotowyJPK("K_35", "tns")
    Public K_36 As New TKwotowyJPK("K_36", "tns")
    Public K_37 As New TKwotowyJPK("K_37", "tns")
    Public K_38 As New TKwotowyJPK("K_38", "tns")
    Public K_39 As New TKwotowyJPK("K_39", "tns")

    Public Sub New()
        ' The tag name passed to the base already includes the namespace prefix, so the base
        ' receives the qualified name.
        MyBase.New("tns:SprzedazWiersz")
    End Sub

    Public Overrides Function XMLAttributes() As String
        Return Typ.XMLString
    End Function

    ''' <summary>
    ''' Output order follows the statements below exactly, not the order of the field declarations.
    ''' Moving a line changes where that child appears in the XML.
    ''' </summary>
    Public Overrides Function XMLValue() As String
        ' Starts empty so that each child's XMLString is simply appended.
        Dim lStr As String = ""
        lStr &= LpSprzedazy.XMLString
        lStr &= NrKontrahenta.XMLString
        lStr &= NazwaKontrahenta.XMLString
        lStr &= AdresKontrahenta.XMLString
        lStr &= DowodSprzedazy.XMLString
        lStr &= DataWystawienia.XMLString
        lStr &= DataSprzedazy.XMLString
        lStr &= K_10.XMLString
        lStr &= K_11.XMLString
        lStr &= K_12.XMLString
        lStr &= K_13.XMLString
        lStr &= K_14.XMLString
        lStr &= K_15.XMLString
        lStr &= K_16.XMLString
        lStr &= K_17.XMLString
        lStr &= K_18.XMLString
        lStr &= K_19.XMLString
        lStr &= K_20.XMLString
        lStr &= K_21.XMLString
        lStr &= K_22.XMLString
        lStr &= K_23.XMLString
        lStr &= K_24.XMLString
        lStr &= K_25.XMLString
        lStr &= K_26.XMLString
        lStr &= K_27.XMLString
        lStr &= K_28.XMLString
        lStr &= K_29.XMLString
        lStr &= K_30.XMLString
        lStr &= K_31.XMLString
        lStr &= K_32.XMLString
        lStr &= K_33.XMLString
        lStr &= K_34.XMLString
        lStr &= K_35.XMLString
        lStr &= K_36.XMLString
        lStr &= K_37.XMLString
        lStr &= K_38.XMLString
        lStr &= K_39.XMLString

        Return lStr
    End Function

    ''' <summary>
    ''' Matches the name against the case labels as an exact string. For example, "K_15" returns
    ''' K_15.Value, while "k_15" or "K_9" fall through to the final return.
    ''' </summary>
    Friend Function GetDecFieldValue(lStrFieldName As String) As Decimal
        Select Case lStrFieldName

            ' Only the amount fields can be looked up here. LpSprzedazy, the dates and the text
            ' fields have no case.
            Case "K_10" : Return K_10.Value
            Case "K_11" : Return K_11.Value
            Case "K_12" : Return K_12.Value
            Case "K_13" : Return K_13.Value
            Case "K_14" : Return K_14.Value
            Case "K_15" : Return K_15.Value
            Case "K_16" : Return K_16.Value
            Case "K_17" : Return K_17.Value
            Case "K_18" : Return K_18.Value
            Case "K_19" : Return K_19.Value
            Case "K_20" : Return K_20.Value
            Case "K_21" : Return K_21.Value
            Case "K_22" : Return K_22.Value
            Case "K_23" : Return K_23.Value
            Case "K_24" : Return K_24.Value
            Case "K_25" : Return K_25.Value
            Case "K_26" : Return K_26.Value
            Case "K_27" : Return K_27.Value
            Case "K_28" : Return K_28.Value
            Case "K_29" : Return K_29.Value
            Case "K_30" : Return K_30.Value
            Case "K_31" : Return K_31.Value
            Case "K_32" : Return K_32.Value
            Case "K_33" : Return K_33.Value
            Case "K_34" : Return K_34.Value
            Case "K_35" : Return K_35.Value
            Case "K_36" : Return K_36.Value
            Case "K_37" : Return K_37.Value
            Case "K_38" : Return K_38.Value
            Case "K_39" : Return K_39.Value

        End Select

        ' Nothing converted to the Decimal return type becomes 0, so an unknown field name cannot
        ' be told apart from a real zero amount.
        Return Nothing
    End Function

End Class
End Namespace
