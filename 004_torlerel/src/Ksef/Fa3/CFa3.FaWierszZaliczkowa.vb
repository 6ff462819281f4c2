' Defines typed classes, nested in CFa3's partial classes, that each stand for one named XML
' element and can be rebuilt from a parent XmlNode through a shared Create factory. Every value
' Create finds its element under the given parent with GetNode and reads its text with GetValue.
' It returns a new instance when GetValue returns True and Nothing otherwise, so a missing element
' never throws, but text that fails to parse does. Decimal text is parsed with the invariant
' culture, while dates and integers use the current culture. Classes derived from CWybor1 keep
' only their element name, so they record nothing but the element's presence.
' CFakturaZaliczkowaColl gathers FakturaZaliczkowa elements, and its abstract item class picks one
' of two concrete forms from the first child element it recognises.
Imports System.Xml

Namespace Ksef.Fa3
Partial Public Class CFa3
	Inherits CXmlDoc

	Partial Public Class CFaktura
		Inherits CXmlDocElement


		Partial Public Class CFa
			Inherits CXmlDocElement

			Partial Public Class CFaWierszColl
				Inherits CXmlDocElementColl

				Partial Public Class CFaWiersz
					Inherits CXmlDocElement

					''' <summary>
					''' Decimal-valued element KwotaAkcyzy; the value goes to CXmlDocElementValueDec
					''' together with the element name.
					''' </summary>
					Public Class CKwotaAkcyzy
						Inherits CXmlDocElementValueDec
						Public Sub New(lValue As Decimal)
							MyBase.New("KwotaAkcyzy", lValue)
						End Sub
						Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CKwotaAkcyzy
							Dim lValue As String = ""
							' GetNode's result goes straight into GetValue, so an absent
							' KwotaAkcyzy makes GetValue return False and Create returns Nothing
							' instead of failing.
							If GetValue(GetNode(lXmlParentNode, "KwotaAkcyzy"), lValue) Then
								' InvariantCulture treats '.' as the decimal point and ',' as a
								' group separator, so "12.50" becomes 12.50 while "12,50" becomes
								' 1250. Non-numeric text throws FormatException out of Create.
								Return New CKwotaAkcyzy(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
							End If
							Return Nothing
						End Function
					End Class

					''' <summary>
					''' Marker element: the constructor passes only the name P_12_Zal_15 to CWybor1,
					''' and no value is stored.
					''' </summary>
					Public Class CP_12_Zal_15
						Inherits CWybor1
						Public Sub New()
							MyBase.New("P_12_Zal_15")
						End Sub
						Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CP_12_Zal_15
							Dim lValue As String = ""
							' The element's text is read into lValue but then discarded; only the
							' fact that GetValue returned True matters here.
							If GetValue(GetNode(lXmlParentNode, "P_12_Zal_15"), lValue) Then
								Return New CP_12_Zal_15()
							End If
							Return Nothing
						End Function
					End Class

					Public Class CP_12_XII
						Inherits CXmlDocElementValueDec
						Public Sub New(lValue As Decimal)
							MyBase.New("P_12_XII", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_12_XII
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "P_12_XII"), lValue) Then
								' Same invariant-culture parse as KwotaAkcyzy. The decimal classes
								' below repeat this pattern and differ only in the element name.
								Return New CP_12_XII(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
							End If
							Return Nothing
						End Function
					End Class

					''' <summary>
					''' String-valued element whose allowed values are restricted by the Validate
					''' override below.
					''' </summary>
					Public Class CP_12
						Inherits CXmlDocElementValueString
						Public Sub New(lValue As String)
							MyBase.New("P_12", lValue)
						End Sub
						''' <summary>
						''' Each listed Case has an empty body, so a matching value leaves the
						''' method without error. The check covers exactly fourteen literals, spaces
						''' included, so "0KR" or "np  I" reach Case Else. CStr of Nothing gives a
						''' null string, which matches no Case and also throws.
						''' </summary>
						Protected Overrides Sub Validate(ByVal lValue As Object)
							Select Case CStr(lValue)
								Case "23"
								Case "22"
								Case "8"
								Case "7"
								Case "5"
								Case "4"
								Case "3"
								Case "0 KR"
								Case "0 WDT"
								Case "0 EX"
								Case "zw"
								Case "oo"
								Case "np I"
								Case "np II"
								Case Else
									Throw New Exception("Nieprawidłowa wartość stawki")
							End Select
						End Sub
						Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CP_12
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "P_12"), lValue) Then
								' Create does no checking of its own and passes the raw text
								' straight to the constructor.
								Return New CP_12(lValue)
							End If
							Return Nothing
						End Function
					End Class

					Public Class CP_11Vat
						Inherits CXmlDocElementValueDec
						Public Sub New(lValue As Decimal)
							MyBase.New("P_11Vat", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_11Vat
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "P_11Vat"), lValue) Then
								Return New CP_11Vat(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
							End If
							Return Nothing
						End Function
					End Class

					Public Class CP_11A
						Inherits CXmlDocElementValueDec
						Public Sub New(lValue As Decimal)
							MyBase.New("P_11A", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_11A
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "P_11A"), lValue) Then
								Return New CP_11A(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
							End If
							Return Nothing
						End Function
					End Class

					Public Class CP_11
						Inherits CXmlDocElementValueDec
						Public Sub New(lValue As Decimal)
							MyBase.New("P_11", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_11
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "P_11"), lValue) Then
								Return New CP_11(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
							End If
							Return Nothing
						End Function
					End Class

					Public Class CP_10
						Inherits CXmlDocElementValueDec
						Public Sub New(lValue As Decimal)
							MyBase.New("P_10", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_10
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "P_10"), lValue) Then
								Return New CP_10(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
							End If
							Return Nothing
						End Function
					End Class

					Public Class CP_9B
						Inherits CXmlDocElementValueDec
						Public Sub New(lValue As Decimal)
							MyBase.New("P_9B", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_9B
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "P_9B"), lValue) Then
								Return New CP_9B(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
							End If
							Return Nothing
						End Function
					End Class

					Public Class CP_9A
						Inherits CXmlDocElementValueDec
						Public Sub New(lValue As Decimal)
							MyBase.New("P_9A", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_9A
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "P_9A"), lValue) Then
								Return New CP_9A(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
							End If
							Return Nothing
						End Function
					End Class

					Public Class CP_8B
						Inherits CXmlDocElementValueDec
						Public Sub New(lValue As Decimal)
							MyBase.New("P_8B", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_8B
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "P_8B"), lValue) Then
								Return New CP_8B(Decimal.Parse(lValue, System.Globalization.CultureInfo.InvariantCulture))
							End If
							Return Nothing
						End Function
					End Class

					Public Class CP_8A
						Inherits CXmlDocElementValueString
						Public Sub New(lValue As String)
							MyBase.New("P_8A", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_8A
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "P_8A"), lValue) Then
								' String-valued classes such as this one keep the element text
								' exactly as GetValue supplies it, with no trimming or parsing.
								' CPKOB, CCN, CPKWiU, CGTIN, CIndeks, CP_7 and CUU_ID follow the
								' same pattern.
								Return New CP_8A(lValue)
							End If
							Return Nothing
						End Function
					End Class

					Public Class CPKOB
						Inherits CXmlDocElementValueString
						Public Sub New(lValue As String)
							MyBase.New("PKOB", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CPKOB
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "PKOB"), lValue) Then
								Return New CPKOB(lValue)
							End If
							Return Nothing
						End Function
					End Class

					Public Class CCN
						Inherits CXmlDocElementValueString
						Public Sub New(lValue As String)
							MyBase.New("CN", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CCN
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "CN"), lValue) Then
								Return New CCN(lValue)
							End If
							Return Nothing
						End Function
					End Class

					Public Class CPKWiU
						Inherits CXmlDocElementValueString
						Public Sub New(lValue As String)
							MyBase.New("PKWiU", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CPKWiU
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "PKWiU"), lValue) Then
								Return New CPKWiU(lValue)
							End If
							Return Nothing
						End Function
					End Class

					Public Class CGTIN
						Inherits CXmlDocElementValueString
						Public Sub New(lValue As String)
							MyBase.New("GTIN", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CGTIN
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "GTIN"), lValue) Then
								Return New CGTIN(lValue)
							End If
							Return Nothing
						End Function
					End Class

					Public Class CIndeks
						Inherits CXmlDocElementValueString
						Public Sub New(lValue As String)
							MyBase.New("Indeks", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CIndeks
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "Indeks"), lValue) Then
								Return New CIndeks(lValue)
							End If
							Return Nothing
						End Function
					End Class

					Public Class CP_7
						Inherits CXmlDocElementValueString
						Public Sub New(ByVal lNazwaTowaru As String)
							MyBase.New("P_7", lNazwaTowaru)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_7
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "P_7"), lValue) Then
								Return New CP_7(lValue)
							End If
							Return Nothing
						End Function
					End Class

					Public Class CP_6A
						Inherits CXmlDocElementValueDate
						Public Sub New(ByVal lDataDostawy As Date)
							' The base receives the format string "yyyy-MM-dd" along with the
							' element name and the date.
							MyBase.New("P_6A", lDataDostawy, "yyyy-MM-dd")
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CP_6A
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "P_6A"), lValue) Then
								' Date.Parse uses the current culture rather than the invariant
								' culture used for decimals. An unparsable string throws
								' FormatException.
								Return New CP_6A(Date.Parse(lValue))
							End If
							Return Nothing
						End Function
					End Class

					Public Class CUU_ID
						Inherits CXmlDocElementValueString
						Public Sub New(lValue As String)
							MyBase.New("UU_ID", lValue)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CUU_ID
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "UU_ID"), lValue) Then
								Return New CUU_ID(lValue)
							End If
							Return Nothing
						End Function
					End Class

					Public Class CNrWierszaFa
						Inherits CXmlDocElementValueInt
						Public Sub New(ByVal lNrKolejny As Integer)
							MyBase.New("NrWierszaFa", lNrKolejny)
						End Sub
						Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CNrWierszaFa
							Dim lValue As String = ""
							If GetValue(GetNode(lXmlParentNode, "NrWierszaFa"), lValue) Then
								' Integer.Parse accepts only whole numbers under the current
								' culture, so text such as "1.0" or "" throws FormatException.
								Return New CNrWierszaFa(Integer.Parse(lValue))
							End If
							Return Nothing
						End Function
					End Class

				End Class
			End Class


			''' <summary>
			''' Marker element at CFa level, built the same way as P_12_Zal_15: the element's
			''' presence alone yields an instance.
			''' </summary>
			Public Class CZwrotAkcyzy
				Inherits CWybor1
				Public Sub New()
					MyBase.New("ZwrotAkcyzy")
				End Sub
				Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CZwrotAkcyzy
					Dim lValue As String = ""
					If GetValue(GetNode(lXmlParentNode, "ZwrotAkcyzy"), lValue) Then
						Return New CZwrotAkcyzy
					End If
					Return Nothing
				End Function
			End Class

			''' <summary>
			''' Collection restricted to CFakturaZaliczkowa items through its own Add overload and a
			''' shadowing typed indexer.
			''' </summary>
			Public Class CFakturaZaliczkowaColl
				Inherits CXmlDocElementColl
				Public Sub New()
					MyBase.New(100)
				End Sub
				Public Overloads Sub Add(ByVal lItem As CFakturaZaliczkowa)
					MyBase.Add(lItem)
				End Sub
				Default Public Shadows Property Item(index As Integer) As CFakturaZaliczkowa
					Get
						' The cast throws InvalidCastException if the slot holds something other
						' than a CFakturaZaliczkowa. The shadowing Item hides the base indexer
						' only when the collection is used through this type.
						Return CType(MyBase.Item(index), CFakturaZaliczkowa)
					End Get
					Set(value As CFakturaZaliczkowa)
						MyBase.Item(index) = value
					End Set
				End Property
				''' <summary>
				''' Always returns a collection and never Nothing: with no FakturaZaliczkowa
				''' elements under the parent, the loop does nothing and the collection is empty.
				''' </summary>
				Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFakturaZaliczkowaColl
					Dim lCollections As New CFakturaZaliczkowaColl
					Dim lNodeList As List(Of XmlNode) = CXmlDocElement.GetNodeList(lXmlParentNode, "FakturaZaliczkowa")
					For Each lNode As XmlNode In lNodeList
						' Each node is passed to CFakturaZaliczkowa.Create, and whatever it
						' returns, including Nothing, is handed to Add.
						lCollections.Add(CFakturaZaliczkowa.Create(lNode))
					Next
					Return lCollections
				End Function

				''' <summary>
				''' Abstract base for the two forms; its constructor fixes the element name
				''' FakturaZaliczkowa for both subclasses.
				''' </summary>
				Public MustInherit Class CFakturaZaliczkowa
					Inherits CXmlDocElement
					Public Sub New()
						MyBase.New("FakturaZaliczkowa")
					End Sub
					Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFakturaZaliczkowa
						Dim lNode As XmlNode = Nothing
						lNode = GetNode(lXmlParentNode, "FakturaZaliczkowa")
						If Not IsNothing(lNode) Then
							' The first child whose name is one of the two Case values decides the
							' subclass, and the method returns immediately. Other children are
							' skipped. For children NrFaZaliczkowej, NrKSeFZN, the second child
							' decides and the result is CFakturaZaliczkowaNrKSeFZN. If neither
							' name occurs, the method falls through to Nothing.
							For Each lChild As XmlNode In lNode.ChildNodes
								Select Case lChild.Name
									Case "NrKSeFZN"
										' lNode, the located FakturaZaliczkowa node, is passed on
										' as the parent for the subclass's own lookup.
										Return CFakturaZaliczkowaNrKSeFZN.Create(lNode)
									Case "NrKSeFFaZaliczkowej"
										Return CFakturaZaliczkowaNrKSeFFaZaliczkowej.Create(lNode)
								End Select
							Next
						End If
						Return Nothing
					End Function

					''' <summary>
					''' Form holding a single NrKSeFFaZaliczkowej value.
					''' </summary>
					Public Class CFakturaZaliczkowaNrKSeFFaZaliczkowej
						Inherits CFakturaZaliczkowa
						Public NrKSeFFaZaliczkowej As CNrKSeFFaZaliczkowej
						''' <summary>
						''' The parameterless constructor implicitly runs CFakturaZaliczkowa's
						''' New(), which sets the element name, and leaves NrKSeFFaZaliczkowej as
						''' Nothing.
						''' </summary>
						Public Sub New()
						End Sub
						Public Sub New(ByVal lNrKsef As String)
							Me.New()
							NrKSeFFaZaliczkowej = New CNrKSeFFaZaliczkowej(lNrKsef)
						End Sub
						Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
							' The field must be assigned before writing, or this call throws
							' NullReferenceException.
							NrKSeFFaZaliczkowej.WriteAsXml(writer)
						End Sub
						Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFakturaZaliczkowaNrKSeFFaZaliczkowej
							Dim lNode As XmlNode = Nothing
							lNode = GetNode(lXmlParentNode, "FakturaZaliczkowa")
							If Not IsNothing(lNode) Then
								Dim lFakturaZaliczkowa As New CFakturaZaliczkowaNrKSeFFaZaliczkowej
								With lFakturaZaliczkowa
									' If the child's value cannot be read,
									' CNrKSeFFaZaliczkowej.Create returns Nothing, which is stored
									' as is.
									.NrKSeFFaZaliczkowej = CNrKSeFFaZaliczkowej.Create(lNode)
								End With
								Return lFakturaZaliczkowa
							End If
							Return Nothing
						End Function
						Public Class CNrKSeFFaZaliczkowej
							Inherits CXmlDocElementValueString
							Public Sub New(ByVal lNrKsef As String)
								MyBase.New("NrKSeFFaZaliczkowej", lNrKsef)
							End Sub
							Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CNrKSeFFaZaliczkowej
								Dim lValue As String = ""
								If GetValue(GetNode(lXmlParentNode, "NrKSeFFaZaliczkowej"), lValue) Then
									Return New CNrKSeFFaZaliczkowej(lValue)
								End If
								Return Nothing
							End Function
						End Class
					End Class

					''' <summary>
					''' Form that writes a NrKSeFZN marker followed by NrFaZaliczkowej.
					''' </summary>
					Public Class CFakturaZaliczkowaNrKSeFZN
						Inherits CFakturaZaliczkowa
						Public NrKSeFZN As CNrKSeFZN
						Public NrFaZaliczkowej As CNrFaZaliczkowej
						Public Sub New()
							' The marker is created up front, so an instance built with the string
							' constructor always writes NrKSeFZN.
							NrKSeFZN = New CNrKSeFZN
						End Sub
						Public Sub New(ByVal lNrFaZaliczkowej As String)
							Me.New()
							NrFaZaliczkowej = New CNrFaZaliczkowej(lNrFaZaliczkowej)
						End Sub
						Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
							' The output order is fixed: the marker first, then NrFaZaliczkowej.
							' After the parameterless constructor NrFaZaliczkowej is Nothing, so
							' writing then throws NullReferenceException.
							NrKSeFZN.WriteAsXml(writer)
							NrFaZaliczkowej.WriteAsXml(writer)
						End Sub
						Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CFakturaZaliczkowaNrKSeFZN
							Dim lNode As XmlNode = Nothing
							lNode = GetNode(lXmlParentNode, "FakturaZaliczkowa")
							If Not IsNothing(lNode) Then
								Dim lFakturaZaliczkowa As New CFakturaZaliczkowaNrKSeFZN
								With lFakturaZaliczkowa
									' This replaces the marker created by the constructor with the
									' lookup result, which is Nothing when no NrKSeFZN element is
									' found.
									.NrKSeFZN = CNrKSeFZN.Create(lNode)
									.NrFaZaliczkowej = CNrFaZaliczkowej.Create(lNode)
								End With
								Return lFakturaZaliczkowa
							End If
							Return Nothing
						End Function
						Public Class CNrFaZaliczkowej
							Inherits CXmlDocElementValueString
							Public Sub New(lValue As String)
								MyBase.New("NrFaZaliczkowej", lValue)
							End Sub
							Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CNrFaZaliczkowej
								Dim lValue As String = ""
								If GetValue(GetNode(lXmlParentNode, "NrFaZaliczkowej"), lValue) Then
									Return New CNrFaZaliczkowej(lValue)
								End If
								Return Nothing
							End Function
						End Class
						''' <summary>
						''' Marker element with no value: Create returns an instance only when
						''' GetValue returns True for NrKSeFZN.
						''' </summary>
						Public Class CNrKSeFZN
							Inherits CWybor1
							Public Sub New()
								MyBase.New("NrKSeFZN")
							End Sub
							Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CNrKSeFZN
								Dim lValue As String = ""
								If GetValue(GetNode(lXmlParentNode, "NrKSeFZN"), lValue) Then
									Return New CNrKSeFZN()
								End If
								Return Nothing
							End Function
						End Class
					End Class
				End Class
			End Class

			Partial Public Class CDodatkowyOpisColl
				Inherits CXmlDocElementColl
				Public Sub New()
					MyBase.New(10000)
				End Sub
				''' <summary>
				''' Nothing assigned to an Integer is 0, so leaving out lNrWiersza passes 0 to the
				''' CDodatkowyOpis constructor.
				''' </summary>
				Public Overloads Sub Add(ByVal lKlucz As String, ByVal lWartosc As String, Optional ByVal lNrWiersza As Integer = Nothing)
					MyBase.Add(New CDodatkowyOpis(lKlucz, lWartosc, lNrWiersza))
				End Sub
				Public Overloads Sub Add(ByVal lItem As CDodatkowyOpis)
					MyBase.Add(lItem)
				End Sub
			End Class

		End Class
	End Class
End Class
End Namespace
