' Two XML row builders derived from CBaseJpkElement, each holding one typed field object per child
' element plus a Typ attribute fixed at "G". Each class overrides XMLAttributes to return the Typ
' attribute text and XMLValue to join every child's XMLString in a fixed order. GetDecFieldValue
' lets code inside the assembly read a decimal amount field by passing its name as a string
' instead of touching the member directly. The sales row covers K_10 to K_38 and the purchase row
' K_42 to K_48, and the two ranges do not overlap.
Option Strict On

Imports torlerel.JPK

Namespace JPK_VAT_1
   ''' <summary>
   ''' Sales register row that passes "SprzedazWiersz" to the base constructor. Every field is
   ''' created in its declaration, so each starts as a live object rather than Nothing. Because they
   ''' are public fields, callers can still replace them.
   ''' </summary>
   Public Class CJpk_Vat_1_SprzedazWiersz
      Inherits torlerel.JPK.CBaseJpkElement
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Public Typ As New CJpkElementAttrib("typ", "G")
      ''' <summary>
      ''' Each field object gets the same text as its field name. For K_ fields that text must stay
      ''' in step with the case labels in GetDecFieldValue, or a lookup by name will miss.
      ''' </summary>
      Public LpSprzedazy As New TNaturalnyJPK("LpSprzedazy")
      Public DataSprzedazy As New TData("DataSprzedazy")
      Public DataWystawienia As New TData("DataWystawienia")
      Public NrDokumentu As New TZnakowyJPK("NrDokumentu")
      Public NazwaNabywcy As New TZnakowyJPK("NazwaNabywcy")
      Public AdresNabywcy As New TZnakowyJPK("AdresNabywcy")
      ''' <summary>
      ''' K_10 through K_38 are 29 amount fields. Adding or removing one means changing the
      ''' declaration, XMLValue and GetDecFieldValue together, because nothing links them
      ''' automatically.
      ''' </summary>
      Public K_10 As New TKwotowyJPK("K_10")
      Public K_11 As New TKwotowyJPK("K_11")
      Public K_12 As New TKwotowyJPK("K_12")
      Public K_13 As New TKwotowyJPK("K_13")
      Public K_14 As New TKwotowyJPK("K_14")
      Public K_15 As New TKwotowyJPK("K_15")
      Public K_16 As New TKwotowyJPK("K_16")
      Public K_17 As New TKwotowyJPK("K_17")
      Public K_18 As New TKwotowyJPK("K_18")
      Public K_19 As New TKwotowyJPK("K_19")
      Public K_20 As New TKwotowyJPK("K_20")
      Public K_21 As New TKwotowyJPK("K_21")
      Public K_22 As New TKwotowyJPK("K_22")
      Public K_23 As New TKwotowyJPK("K_23")
      Public K_24 As New TKwotowyJPK("K_24")
      Public K_25 As New TKwotowyJPK("K_25")
      Public K_26 As New TKwotowyJPK("K_26")
      Public K_27 As New TKwotowyJPK("K_27")
      Public K_28 As New TKwotowyJPK("K_28")
      Public K_29 As New TKwotowyJPK("K_29")
      Public K_30 As New TKwotowyJPK("K_30")
      Public K_31 As New TKwotowyJPK("K_31")
      Public K_32 As New TKwotowyJPK("K_32")
      Public K_33 As New TKwotowyJPK("K_33")
      Public K_34 As New TKwotowyJPK("K_34")
      Public K_35 As New TKwotowyJPK("K_35")
      Public K_36 As New TKwotowyJPK("K_36")
      Public K_37 As New TKwotowyJPK("K_37")
      Public K_38 As New TKwotowyJPK("K_38")
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Public Sub New()
         ' Only the name string is passed up here, whereas the JPK_VAT_2 row also passes a second
         ' argument.
         MyBase.New("SprzedazWiersz")
      End Sub
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Public Overrides Function XMLAttributes() As String
         ' Only the Typ attribute is written, and its value "G" is set at declaration and never
         ' changed in this class.
         Return (Typ.XMLString)
      End Function
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Public Overrides Function XMLValue() As String
         ' The function name serves as the accumulator and starts empty. Each following line
         ' appends one child's XMLString, and the line order is the child order in the output, so
         ' reordering lines reorders the XML.
         XMLValue = ""
         XMLValue &= LpSprzedazy.XMLString
         XMLValue &= DataSprzedazy.XMLString
         XMLValue &= DataWystawienia.XMLString
         XMLValue &= NrDokumentu.XMLString
         XMLValue &= NazwaNabywcy.XMLString
         XMLValue &= AdresNabywcy.XMLString
         ' All 29 amount fields are appended unconditionally, with K_10 first and K_38 last,
         ' whatever their values.
         XMLValue &= K_10.XMLString
         XMLValue &= K_11.XMLString
         XMLValue &= K_12.XMLString
         XMLValue &= K_13.XMLString
         XMLValue &= K_14.XMLString
         XMLValue &= K_15.XMLString
         XMLValue &= K_16.XMLString
         XMLValue &= K_17.XMLString
         XMLValue &= K_18.XMLString
         XMLValue &= K_19.XMLString
         XMLValue &= K_20.XMLString
         XMLValue &= K_21.XMLString
         XMLValue &= K_22.XMLString
         XMLValue &= K_23.XMLString
         XMLValue &= K_24.XMLString
         XMLValue &= K_25.XMLString
         XMLValue &= K_26.XMLString
         XMLValue &= K_27.XMLString
         XMLValue &= K_28.XMLString
         XMLValue &= K_29.XMLString
         XMLValue &= K_30.XMLString
         XMLValue &= K_31.XMLString
         XMLValue &= K_32.XMLString
         XMLValue &= K_33.XMLString
         XMLValue &= K_34.XMLString
         XMLValue &= K_35.XMLString
         XMLValue &= K_36.XMLString
         XMLValue &= K_37.XMLString
         XMLValue &= K_38.XMLString
      End Function
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Friend Function GetDecFieldValue(ByVal lStrFieldName As String) As Decimal
         ' Maps a name string to that amount field's decimal Value by exact case label, and covers
         ' only K_10 to K_38. The identifier, date and text fields cannot be reached this way. For
         ' example, "K_25" returns K_25.Value.
         Select Case lStrFieldName
            Case "K_10"
               Return K_10.Value
            Case "K_11"
               Return K_11.Value
            Case "K_12"
               Return K_12.Value
            Case "K_13"
               Return K_13.Value
            Case "K_14"
               Return K_14.Value
            Case "K_15"
               Return K_15.Value
            Case "K_16"
               Return K_16.Value
            Case "K_17"
               Return K_17.Value
            Case "K_18"
               Return K_18.Value
            Case "K_19"
               Return K_19.Value
            Case "K_20"
               Return K_20.Value
            Case "K_21"
               Return K_21.Value
            Case "K_22"
               Return K_22.Value
            Case "K_23"
               Return K_23.Value
            Case "K_24"
               Return K_24.Value
            Case "K_25"
               Return K_25.Value
            Case "K_26"
               Return K_26.Value
            Case "K_27"
               Return K_27.Value
            Case "K_28"
               Return K_28.Value
            Case "K_29"
               Return K_29.Value
            Case "K_30"
               Return K_30.Value
            Case "K_31"
               Return K_31.Value
            Case "K_32"
               Return K_32.Value
            Case "K_33"
               Return K_33.Value
            Case "K_34"
               Return K_34.Value
            Case "K_35"
               Return K_35.Value
            Case "K_36"
               Return K_36.Value
            Case "K_37"
               Return K_37.Value
            Case "K_38"
               Return K_38.Value
            Case Else
               ' An unknown name such as "K_39" or "LpSprzedazy" trips the assertion in debug
               ' builds only. Execution then leaves the Select without a Return, so the function
               ' yields Decimal's default of 0 in every build.
               Debug.Assert(False)
         End Select
      End Function
   End Class
   '///////////////////////////////////////////////////////////////////////////////////////////////////////////
   '///////////////////////////////////////////////////////////////////////////////////////////////////////////
   '///////////////////////////////////////////////////////////////////////////////////////////////////////////
   Public Class CJpk_Vat_1_ZakupWiersz
      Inherits torlerel.JPK.CBaseJpkElement
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Public Typ As New CJpkElementAttrib("typ", "G")
      ''' <summary>
      ''' Purchase register row whose six identifying fields are followed by seven amount fields,
      ''' K_42 to K_48. As in the sales row, each field is constructed in its declaration.
      ''' </summary>
      Public LpZakupu As New TNaturalnyJPK("LpZakupu")
      Public NazwaWystawcy As New TZnakowyJPK("NazwaWystawcy")
      Public AdresWystawcy As New TZnakowyJPK("AdresWystawcy")
      Public NrIdWystawcy As New TZnakowyJPK("NrIdWystawcy")
      Public NrFaktury As New TZnakowyJPK("NrFaktury")
      Public DataWplywuFaktury As New TData("DataWplywuFaktury")
      Public K_42 As New TKwotowyJPK("K_42")
      Public K_43 As New TKwotowyJPK("K_43")
      Public K_44 As New TKwotowyJPK("K_44")
      Public K_45 As New TKwotowyJPK("K_45")
      Public K_46 As New TKwotowyJPK("K_46")
      Public K_47 As New TKwotowyJPK("K_47")
      Public K_48 As New TKwotowyJPK("K_48")
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Public Sub New()
         ' Makes the same single-argument base call as the sales row, here with "ZakupWiersz".
         MyBase.New("ZakupWiersz")
      End Sub
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Public Overrides Function XMLAttributes() As String
         ' Writes the same fixed Typ attribute "G" as the sales row.
         Return (Typ.XMLString)
      End Function
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Public Overrides Function XMLValue() As String
         ' Appends the six identifying fields, then K_42 to K_48. The order of these lines, not
         ' the order of the declarations, sets the output order.
         XMLValue = ""
         XMLValue &= LpZakupu.XMLString
         XMLValue &= NazwaWystawcy.XMLString
         XMLValue &= AdresWystawcy.XMLString
         XMLValue &= NrIdWystawcy.XMLString
         XMLValue &= NrFaktury.XMLString
         XMLValue &= DataWplywuFaktury.XMLString
         XMLValue &= K_42.XMLString
         XMLValue &= K_43.XMLString
         XMLValue &= K_44.XMLString
         XMLValue &= K_45.XMLString
         XMLValue &= K_46.XMLString
         XMLValue &= K_47.XMLString
         XMLValue &= K_48.XMLString
      End Function
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Friend Function GetDecFieldValue(ByVal lStrFieldName As String) As Decimal
         ' Covers exactly K_42 to K_48. A sales name such as "K_10" is not recognised here, so
         ' each row type must be asked only for its own field names.
         Select Case lStrFieldName
            Case "K_42"
               Return K_42.Value
            Case "K_43"
               Return K_43.Value
            Case "K_44"
               Return K_44.Value
            Case "K_45"
               Return K_45.Value
            Case "K_46"
               Return K_46.Value
            Case "K_47"
               Return K_47.Value
            Case "K_48"
               Return K_48.Value
            Case Else
               ' The assertion fires only in debug builds, and with no Return after it an
               ' unmatched name such as "K_41" returns 0.
               Debug.Assert(False)
         End Select
      End Function
   End Class
End Namespace
