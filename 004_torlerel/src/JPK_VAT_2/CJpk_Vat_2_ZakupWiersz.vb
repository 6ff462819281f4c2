' Purchase row builder in the JPK_VAT_2 namespace, laid out like the JPK_VAT_1 purchase row but
' with different supplier field names, two dates and amounts K_43 to K_50. Every field object and
' the base constructor receive an extra "tns" argument, so a new field should be given the same
' argument to match its siblings. XMLAttributes returns the Typ attribute, XMLValue joins each
' child's XMLString in a fixed order, and GetDecFieldValue reads an amount by name.
Option Strict On

Imports torlerel.JPK

Namespace JPK_VAT_2
   Public Class CJpk_Vat_2_ZakupWiersz
      Inherits torlerel.JPK.CBaseJpkElement
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Public Typ As New CJpkElementAttrib("typ", "G")
      Public LpZakupu As New TNaturalnyJPK("LpZakupu", "tns")
      ''' <summary>
      ''' Text fields take a three-argument constructor with an empty string between the name and
      ''' "tns". The number, date and amount fields take only two arguments.
      ''' </summary>
      Public NrDostawcy As New TZnakowyJPK("NrDostawcy", "", "tns")
      Public NazwaDostawcy As New TZnakowyJPK("NazwaDostawcy", "", "tns")
      Public AdresDostawcy As New TZnakowyJPK("AdresDostawcy", "", "tns")
      Public DowodZakupu As New TZnakowyJPK("DowodZakupu", "", "tns")
      Public DataZakupu As New TData("DataZakupu", "tns")
      Public DataWplywu As New TData("DataWplywu", "tns")
      Public K_43 As New TKwotowyJPK("K_43", "tns")
      Public K_44 As New TKwotowyJPK("K_44", "tns")
      Public K_45 As New TKwotowyJPK("K_45", "tns")
      Public K_46 As New TKwotowyJPK("K_46", "tns")
      Public K_47 As New TKwotowyJPK("K_47", "tns")
      Public K_48 As New TKwotowyJPK("K_48", "tns")
      Public K_49 As New TKwotowyJPK("K_49", "tns")
      ''' <summary>
      ''' K_43 to K_50 make eight amounts, and there is no K_42 here, unlike the JPK_VAT_1 purchase
      ''' row.
      ''' </summary>
      Public K_50 As New TKwotowyJPK("K_50", "tns")
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Public Sub New()
         MyBase.New("ZakupWiersz", "tns")
      End Sub
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Public Overrides Function XMLAttributes() As String
         Return (Typ.XMLString)
      End Function
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Public Overrides Function XMLValue() As String
         ' Builds the child XML in a fixed order: seven identifying fields first, then the eight
         ' amounts from K_43 to K_50.
         XMLValue = ""
         XMLValue &= LpZakupu.XMLString
         XMLValue &= NrDostawcy.XMLString
         XMLValue &= NazwaDostawcy.XMLString
         XMLValue &= AdresDostawcy.XMLString
         XMLValue &= DowodZakupu.XMLString
         XMLValue &= DataZakupu.XMLString
         XMLValue &= DataWplywu.XMLString
         XMLValue &= K_43.XMLString
         XMLValue &= K_44.XMLString
         XMLValue &= K_45.XMLString
         XMLValue &= K_46.XMLString
         XMLValue &= K_47.XMLString
         XMLValue &= K_48.XMLString
         XMLValue &= K_49.XMLString
         XMLValue &= K_50.XMLString
      End Function
      '///////////////////////////////////////////////////////////////////////////////////////////////////////////
      Friend Function GetDecFieldValue(ByVal lStrFieldName As String) As Decimal
         Select Case lStrFieldName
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
            Case "K_49"
               Return K_49.Value
            Case "K_50"
               Return K_50.Value
            Case Else
               Debug.Assert(False)
               ' Unlike the JPK_VAT_1 rows, the fallback return is explicit here. Nothing converts
               ' to Decimal zero, so a name such as "K_42" yields 0 after the debug-only
               ' assertion.
               Return Nothing

         End Select
      End Function

   End Class

End Namespace
