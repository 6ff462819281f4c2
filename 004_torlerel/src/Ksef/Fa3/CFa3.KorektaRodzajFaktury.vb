' Maps a set of nested XML elements to typed objects and writes them back. Each nested class
' stands for one element, and its shared Create takes the parent node, looks up its own child by
' name and returns a filled instance, or Nothing when the element is absent or has no value.
' Composite elements fill their fields by calling each child's Create in turn. They write those
' children back through WriteValueAsXml in a fixed order. Where several alternatives may appear,
' an abstract base's Create inspects the XML and hands off to the matching subclass's Create.
Option Strict On
Option Explicit On

Imports System.Xml

Namespace Ksef.Fa3

Partial Public Class CFa3

  Inherits CXmlDoc

  Partial Public Class CFaktura
    Inherits CXmlDocElement

    Partial Public Class CFa
      Inherits CXmlDocElement

      Partial Public Class CInfo_Kor_KorZal_KorRoz
        Inherits CXmlDocElement

        Partial Public Class COkresFaKorygowanej
          Inherits CXmlDocElementValueString

          ''' <summary>
          ''' Looks up the OkresFaKorygowanej child of the given parent and wraps its text; when
          ''' GetValue reports no value, the caller receives Nothing rather than an element with
          ''' empty text.
          ''' </summary>
          Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As COkresFaKorygowanej
            Dim lValue As String = ""
            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "OkresFaKorygowanej"), lValue) Then

              Return New COkresFaKorygowanej(lValue)
            Else
              Return Nothing

            End If
          End Function

        End Class    'COkresFaKorygowanej

        ''' <summary>
        ''' Typed wrapper over CXmlDocElementColl for CDaneFaKorygowanej items; the Shadows members
        ''' only add casts, and the items are kept by the base collection.
        ''' </summary>
        Public Class CDaneFaKorygowanejColl
          Inherits CXmlDocElementColl

          Public Sub New()
            MyBase.New(50000)

          End Sub

          ''' <summary>
          ''' DirectCast does no conversion, so reading throws InvalidCastException if the base slot
          ''' holds an object of another type.
          ''' </summary>
          Default Public Shadows Property Item(ByVal index As Integer) As CDaneFaKorygowanej

            Get
              Return DirectCast(MyBase.Item(index), CDaneFaKorygowanej)

            End Get
            Set(ByVal Value As CDaneFaKorygowanej)
              MyBase.Item(index) = Value

            End Set
          End Property

          Public Shadows Sub Add(ByVal lValue As CDaneFaKorygowanej)
            MyBase.Add(lValue)

          End Sub

          ''' <summary>
          ''' Builds one entry per DaneFaKorygowanej node under the parent, in document order; with
          ''' no such node the result is an empty collection, not Nothing.
          ''' </summary>
          Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CDaneFaKorygowanejColl
            Dim result As New CDaneFaKorygowanejColl

            For Each lNode As XmlNode In CXmlDocElement.GetNodeList(lXmlParentNode, "DaneFaKorygowanej")
              ' Each matched node is passed as the parent to CDaneFaKorygowanej.Create, and its
              ' return value, Nothing included, is added unchanged.
              result.Add(CDaneFaKorygowanej.Create(lNode))
            Next
            Return result

          End Function

        End Class    'CDaneFaKorygowanejColl

        ''' <summary>
        ''' Composite element with three children: the issue date, the number, and one of the two
        ''' alternatives built by CNrKSeF_NrKSeFN.
        ''' </summary>
        Public Class CDaneFaKorygowanej
          Inherits CXmlDocElement

          Public DataWystFaKorygowanej As CDataWystFaKorygowanej
          Public NrFaKorygowanej As CNrFaKorygowanej
          Public NrKSeFNrKSeFN As CNrKSeF_NrKSeFN

          Public Sub New()
            MyBase.New("DaneFaKorygowanej")
          End Sub

          ''' <summary>
          ''' The three children are written in this fixed order, and none is checked for Nothing,
          ''' so all three must be set before this element is written.
          ''' </summary>
          Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
            Me.DataWystFaKorygowanej.WriteAsXml(writer)
            Me.NrFaKorygowanej.WriteAsXml(writer)
            Me.NrKSeFNrKSeFN.WriteAsXml(writer)

          End Sub

          ''' <summary>
          ''' Returns Nothing when the named child is missing; otherwise each field comes from its
          ''' own Create, so an absent child leaves just that field Nothing.
          ''' </summary>
          Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CDaneFaKorygowanej
            Dim lNode As XmlNode = CXmlDocElement.GetNode(lXmlParentNode, "DaneFaKorygowanej")

            If Not IsNothing(lNode) Then
              Dim result As New CDaneFaKorygowanej

              With result
                .DataWystFaKorygowanej = CDataWystFaKorygowanej.Create(lNode)
                .NrFaKorygowanej = CNrFaKorygowanej.Create(lNode)
                .NrKSeFNrKSeFN = CNrKSeF_NrKSeFN.Create(lNode)

              End With    'result
              Return result

            Else
              Return Nothing

            End If
          End Function

          ''' <summary>
          ''' Abstract base for two alternatives: a NrKSeF marker paired with NrKSeFFaKorygowanej,
          ''' or a lone NrKSeFN marker. The protected constructor means only the nested subclasses
          ''' can be instantiated.
          ''' </summary>
          Public MustInherit Class CNrKSeF_NrKSeFN
            Inherits CXmlDocElement

            Protected Sub New()

            End Sub

            ''' <summary>
            ''' Scans the children of the located DaneFaKorygowanej element in document order and
            ''' dispatches on the first one named NrKSeF or NrKSeFN, skipping all other names. For
            ''' example, children DataWystFaKorygowanej, NrFaKorygowanej, NrKSeFN select CNrKSeFN at
            ''' the third step. If neither name occurs, or the element is missing, Nothing is
            ''' returned.
            ''' </summary>
            Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CNrKSeF_NrKSeFN
              Dim lNode As XmlNode = CXmlDocElement.GetNode(lXmlParentNode, "DaneFaKorygowanej")

              If Not IsNothing(lNode) Then
                For Each lxn As XmlNode In lNode.ChildNodes
                  Select Case lxn.Name
                    Case "NrKSeF"
                      ' The whole located node, not the matched child, is handed to the subclass's
                      ' Create.
                      Return CNrKSeFNrKSeFFaKorygowanej.Create(lNode)

                    Case "NrKSeFN"
                      Return CNrKSeFN.Create(lNode)

                  End Select
                Next
              End If

              Return Nothing
            End Function

            ''' <summary>
            ''' Alternative holding only the NrKSeFN marker; the constructor creates that marker, so
            ''' a new instance can be written without further setup.
            ''' </summary>
            Public Class CNrKSeFN
              Inherits CNrKSeF_NrKSeFN

              Public NrKSeFN As CNrKSeFN_

              Public Sub New()
                Me.NrKSeFN = New CNrKSeFN_

              End Sub

              ''' <summary>
              ''' Overrides WriteAsXml itself rather than WriteValueAsXml and does not call the
              ''' base, so only the marker is written and this class adds no element of its own.
              ''' </summary>
              Public Overrides Sub WriteAsXml(ByVal writer As XmlWriter)
                Me.NrKSeFN.WriteAsXml(writer)

              End Sub

              ''' <summary>
              ''' When the NrKSeFN lookup yields Nothing, the field ends up Nothing, replacing the
              ''' marker made by the constructor.
              ''' </summary>
              Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CNrKSeFN
                Dim lNode As XmlNode = CXmlDocElement.GetNode(lXmlParentNode, "DaneFaKorygowanej")

                If Not IsNothing(lNode) Then
                  Dim result As New CNrKSeFN

                  With result
                    .NrKSeFN = CNrKSeFN_.Create(lNode)

                  End With    'result
                  Return result

                Else
                  Return Nothing

                End If
              End Function

              ''' <summary>
              ''' Marker element named NrKSeFN, built on CWybor1.
              ''' </summary>
              Public Class CNrKSeFN_
                Inherits CWybor1

                Public Sub New()
                  MyBase.New("NrKSeFN")

                End Sub

                Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CNrKSeFN_
                  Dim lValue As String = ""
                  ' The text read here serves only as a presence test; the new marker is built
                  ' without it, so its content is whatever CWybor1 supplies.
                  If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "NrKSeFN"), lValue) Then

                    Return New CNrKSeFN_

                  Else
                    Return Nothing

                  End If
                End Function

              End Class    'CNrKSeFN_

            End Class    'CNrKSeFN

            ''' <summary>
            ''' Alternative pairing the NrKSeF marker with the NrKSeFFaKorygowanej text value.
            ''' </summary>
            Public Class CNrKSeFNrKSeFFaKorygowanej
              Inherits CNrKSeF_NrKSeFN

              Public Class CNrKSeF
                Inherits CWybor1

                Public Sub New()
                  MyBase.New("NrKSeF")

                End Sub

                Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CNrKSeF
                  Dim lValue As String = ""
                  ' Same presence test as in CNrKSeFN_.Create: the value read is discarded and a
                  ' fresh marker is returned.
                  If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "NrKSeF"), lValue) Then

                    Return New CNrKSeF

                  Else
                    Return Nothing

                  End If
                End Function

              End Class    'CNrKSeF

              Public Class CNrKSeFFaKorygowanej
                Inherits CXmlDocElementValueString

                Public Sub New(ByVal lValue As String)
                  MyBase.New("NrKSeFFaKorygowanej", lValue)

                End Sub

                ''' <summary>
                ''' Wraps the NrKSeFFaKorygowanej text, or returns Nothing when that child has no
                ''' value.
                ''' </summary>
                Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CNrKSeFFaKorygowanej
                  Dim lValue As String = ""
                  If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "NrKSeFFaKorygowanej"), lValue) Then

                    Return New CNrKSeFFaKorygowanej(lValue)
                  Else
                    Return Nothing

                  End If
                End Function

              End Class    'CNrKSeFFaKorygowanej

              Public NrKSeF As CNrKSeF
              Public NrKSeFFaKorygowanej As CNrKSeFFaKorygowanej

              ''' <summary>
              ''' Leaves both fields Nothing; Create assigns them afterwards.
              ''' </summary>
              Public Sub New()

              End Sub

              ''' <summary>
              ''' Builds a complete alternative from the number text alone, also creating the
              ''' marker, so the result is ready to write.
              ''' </summary>
              Public Sub New(ByVal lNrKSeFFaKorygowanej As String)
                Me.NrKSeF = New CNrKSeF
                Me.NrKSeFFaKorygowanej = New CNrKSeFFaKorygowanej(lNrKSeFFaKorygowanej)

              End Sub

              ''' <summary>
              ''' Writes the marker first, then the number, with no enclosing element from this
              ''' class; both fields must be non-Nothing at this point.
              ''' </summary>
              Public Overrides Sub WriteAsXml(ByVal writer As XmlWriter)
                Me.NrKSeF.WriteAsXml(writer)
                Me.NrKSeFFaKorygowanej.WriteAsXml(writer)

              End Sub

              ''' <summary>
              ''' The two fields are filled independently, so a missing NrKSeFFaKorygowanej gives an
              ''' instance with only the marker set.
              ''' </summary>
              Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CNrKSeFNrKSeFFaKorygowanej
                Dim lNode As XmlNode = CXmlDocElement.GetNode(lXmlParentNode, "DaneFaKorygowanej")

                If Not IsNothing(lNode) Then
                  Dim result As New CNrKSeFNrKSeFFaKorygowanej

                  With result
                    .NrKSeF = CNrKSeF.Create(lNode)
                    .NrKSeFFaKorygowanej = CNrKSeFFaKorygowanej.Create(lNode)

                  End With    'result
                  Return result

                Else
                  Return Nothing

                End If
              End Function

            End Class    'CNrKSeFNrKSeFFaKorygowanej

          End Class    'CNrKSeF_NrKSeFN

          Public Class CNrFaKorygowanej
            Inherits CXmlDocElementValueString

            Public Sub New()
              MyBase.New("NrFaKorygowanej")

            End Sub

            ''' <summary>
            ''' Chains to the parameterless constructor to fix the element name, then stores the
            ''' text through Value.
            ''' </summary>
            Public Sub New(ByVal lValue As String)
              Me.New()
              Me.Value = lValue

            End Sub

            Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CNrFaKorygowanej
              Dim lValue As String = ""
              If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "NrFaKorygowanej"), lValue) Then

                Return New CNrFaKorygowanej(lValue)
              Else
                Return Nothing

              End If
            End Function

          End Class    'CNrFaKorygowanej

          Public Class CDataWystFaKorygowanej
            Inherits CXmlDocElementValueDate

            Public Sub New()
              ' Passes the element name and the yyyy-MM-dd pattern (four-digit year, then
              ' two-digit month and day) to the date base class.
              MyBase.New("DataWystFaKorygowanej", "yyyy-MM-dd")

            End Sub

            Public Sub New(ByVal lValue As Date)
              Me.New()
              Me.Value = lValue

            End Sub

            Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CDataWystFaKorygowanej
              Dim lValue As String = ""
              If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "DataWystFaKorygowanej"), lValue) Then

                ' Date.Parse uses the current culture and throws FormatException on text it cannot
                ' read as a date, so bad input fails here instead of returning Nothing.
                Return New CDataWystFaKorygowanej(Date.Parse(lValue))
              Else
                Return Nothing

              End If
            End Function

          End Class    'CDataWystFaKorygowanej

        End Class    'CDaneFaKorygowanej

        ''' <summary>
        ''' Integer element whose value is exposed as ETypKorekty.
        ''' </summary>
        Public Class CTypKorekty
          Inherits CXmlDocElementValueInt

          Public Sub New(ByVal lValue As ETypKorekty)
            MyBase.New("TypKorekty", lValue)

          End Sub

          ''' <summary>
          ''' Shadows the base Value with the enum type; the getter casts the stored integer back,
          ''' and the setter stores the enum's integer value.
          ''' </summary>
          Public Shadows Property Value As ETypKorekty

            Get
              Return CType(MyBase.Value, ETypKorekty)

            End Get
            Set(ByVal value As ETypKorekty)
              MyBase.Value = value

            End Set
          End Property

          Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CTypKorekty
            Dim lValue As String = ""
            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "TypKorekty"), lValue) Then

              ' CInt converts the text, so "2" becomes WDacieFakturyKorygujacej; a number outside
              ' 1 to 3, such as "7", is cast without a check and yields an unnamed enum value,
              ' while non-numeric text throws InvalidCastException.
              Return New CTypKorekty(CType(CInt(lValue), ETypKorekty))
            Else
              Return Nothing

            End If
          End Function

          ''' <summary>
          ''' The integers 1 to 3 are the values CTypKorekty stores and reads back.
          ''' </summary>
          Public Enum ETypKorekty As Integer
            WDacieFakturyPierwotnej = 1
            WDacieFakturyKorygujacej = 2
            WDacieInnej = 3
          End Enum

        End Class    'CTypKorekty

        Public Class CPrzyczynaKorekty
          Inherits CXmlDocElementValueString

          Public Sub New(ByVal lValue As String)
            MyBase.New("PrzyczynaKorekty", lValue)

          End Sub

          Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CPrzyczynaKorekty
            Dim lValue As String = ""
            ' Wraps the PrzyczynaKorekty text, or returns Nothing when that child has no value.
            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "PrzyczynaKorekty"), lValue) Then

              Return New CPrzyczynaKorekty(lValue)
            Else
              Return Nothing

            End If
          End Function

        End Class    'CPrzyczynaKorekty

      End Class    'CInfo_Kor_KorZal_KorRoz

      ''' <summary>
      ''' Abstract base for the RodzajFaktury element; each subclass passes one fixed code through
      ''' its constructor, so the subclass type tells which code an instance was built with.
      ''' </summary>
      Public MustInherit Class CRodzajFaktury
        Inherits CXmlDocElementValueString

        Protected Sub New(ByVal lValue As String)
          MyBase.New("RodzajFaktury", lValue)
        End Sub

        ''' <summary>
        ''' Reads the RodzajFaktury text once and picks the subclass by exact string match; for
        ''' example, "KOR_ZAL" yields CRodzajFakturyKOR_ZAL. A missing element, no value, or any
        ''' code other than the seven listed returns Nothing.
        ''' </summary>
        Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CRodzajFaktury
          Dim lNode As XmlNode = CXmlDocElement.GetNode(lXmlParentNode, "RodzajFaktury")

          Dim lValue As String = ""
          If CXmlDocElement.GetValue(lNode, lValue) Then
            Select Case lValue
              Case "VAT"
                ' The RodzajFaktury node itself is passed on as the parent for the subclass's own
                ' lookup.
                Return CRodzajFakturyVAT.Create(lNode)
              Case "KOR"
                Return CRodzajFakturyKOR.Create(lNode)
              Case "ZAL"
                Return CRodzajFakturyZAL.Create(lNode)
              Case "ROZ"
                Return CRodzajFakturyROZ.Create(lNode)
              Case "UPR"
                Return CRodzajFakturyUPR.Create(lNode)
              Case "KOR_ZAL"
                Return CRodzajFakturyKOR_ZAL.Create(lNode)
              Case "KOR_ROZ"
                Return CRodzajFakturyKOR_ROZ.Create(lNode)
            End Select
          End If
          Return Nothing
        End Function

        Public Class CRodzajFakturyKOR_ROZ
          Inherits CRodzajFaktury

          Public Sub New()
            MyBase.New("KOR_ROZ")
          End Sub

          ''' <summary>
          ''' Returns a new KOR_ROZ instance whenever the lookup yields a value; the text is not
          ''' compared here, so only CRodzajFaktury.Create checks the code. The sibling subclasses
          ''' below follow the same pattern with their own codes.
          ''' </summary>
          Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CRodzajFakturyKOR_ROZ
            Dim lValue As String = ""
            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "RodzajFaktury"), lValue) Then
              Return New CRodzajFakturyKOR_ROZ
            Else
              Return Nothing
            End If
          End Function

        End Class    'CRodzajFakturyKOR_ROZ

        Public Class CRodzajFakturyKOR_ZAL
          Inherits CRodzajFaktury

          Public Sub New()
            MyBase.New("KOR_ZAL")
          End Sub

          ''' <summary>
          ''' Called directly, this returns KOR_ZAL for any value found, so callers that need the
          ''' code checked go through CRodzajFaktury.Create.
          ''' </summary>
          Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CRodzajFakturyKOR_ZAL
            Dim lValue As String = ""
            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "RodzajFaktury"), lValue) Then
              Return New CRodzajFakturyKOR_ZAL
            Else
              Return Nothing
            End If
          End Function

        End Class    'CRodzajFakturyKOR_ZAL

        Public Class CRodzajFakturyUPR
          Inherits CRodzajFaktury

          Public Sub New()
            MyBase.New("UPR")
          End Sub

          ''' <summary>
          ''' The constructor's fixed UPR code is what gets stored, whatever text was read.
          ''' </summary>
          Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CRodzajFakturyUPR
            Dim lValue As String = ""
            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "RodzajFaktury"), lValue) Then
              Return New CRodzajFakturyUPR
            Else
              Return Nothing
            End If
          End Function

        End Class    'CRodzajFakturyUPR

        Public Class CRodzajFakturyROZ
          Inherits CRodzajFaktury

          Public Sub New()
            MyBase.New("ROZ")
          End Sub

          ''' <summary>
          ''' The text read is used only to test presence before the fixed ROZ instance is returned.
          ''' </summary>
          Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CRodzajFakturyROZ
            Dim lValue As String = ""
            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "RodzajFaktury"), lValue) Then
              Return New CRodzajFakturyROZ
            Else
              Return Nothing
            End If
          End Function

        End Class    'CRodzajFakturyROZ

        Public Class CRodzajFakturyZAL
          Inherits CRodzajFaktury

          Public Sub New()
            MyBase.New("ZAL")
          End Sub

          ''' <summary>
          ''' The text read is used only to test presence before the fixed ZAL instance is returned.
          ''' </summary>
          Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CRodzajFakturyZAL
            Dim lValue As String = ""
            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "RodzajFaktury"), lValue) Then
              Return New CRodzajFakturyZAL
            Else
              Return Nothing
            End If
          End Function

        End Class    'CRodzajFakturyZAL

        Public Class CRodzajFakturyKOR
          Inherits CRodzajFaktury

          Public Sub New()
            MyBase.New("KOR")
          End Sub

          ''' <summary>
          ''' The text read is used only to test presence before the fixed KOR instance is returned.
          ''' </summary>
          Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CRodzajFakturyKOR
            Dim lValue As String = ""
            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "RodzajFaktury"), lValue) Then
              Return New CRodzajFakturyKOR
            Else
              Return Nothing
            End If
          End Function

        End Class    'CRodzajFakturyKOR

        Public Class CRodzajFakturyVAT
          Inherits CRodzajFaktury

          Public Sub New()
            MyBase.New("VAT")
          End Sub

          ''' <summary>
          ''' The text read is used only to test presence before the fixed VAT instance is returned.
          ''' </summary>
          Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CRodzajFakturyVAT
            Dim lValue As String = ""
            If CXmlDocElement.GetValue(CXmlDocElement.GetNode(lXmlParentNode, "RodzajFaktury"), lValue) Then
              Return New CRodzajFakturyVAT
            Else
              Return Nothing
            End If
          End Function

        End Class    'CRodzajFakturyVAT

      End Class    'CRodzajFaktury

      Partial Public Class CAdnotacje
        Inherits CXmlDocElement

        ''' <summary>
        ''' Fields without an initializer stay Nothing on a new instance and must be assigned before
        ''' the element is written.
        ''' </summary>
        Public P_16 As CP_16
        Public P_17 As CP_17
        Public P_18 As CP_18
        Public P_18A As CP_18A
        Public Zwolnienie As CZwolnienie
        ''' <summary>
        ''' Default for a new instance: the P_22N alternative.
        ''' </summary>
        Public NoweSrodkiTransportu As CNoweSrodkiTransportu = New CNoweSrodkiTransportu.CNoweSrodkiTransportuP_22N
        ''' <summary>
        ''' Default for a new instance: option 2 of the two-way choice.
        ''' </summary>
        Public P_23 As New CP_23(CWybor_1_2.EWybor.Wybor_2)
        Public PMarzy As CPMarzy

        Public Sub New()
          MyBase.New("Adnotacje")
        End Sub

        ''' <summary>
        ''' Writes all eight children in this order with no Nothing checks, so every field must hold
        ''' a value first.
        ''' </summary>
        Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
          Me.P_16.WriteAsXml(writer)
          Me.P_17.WriteAsXml(writer)
          Me.P_18.WriteAsXml(writer)
          Me.P_18A.WriteAsXml(writer)
          Me.Zwolnienie.WriteAsXml(writer)
          Me.NoweSrodkiTransportu.WriteAsXml(writer)
          Me.P_23.WriteAsXml(writer)
          Me.PMarzy.WriteAsXml(writer)

        End Sub

        ''' <summary>
        ''' Returns Nothing when Adnotacje is absent; otherwise every field is replaced by its
        ''' child's Create result, including the two fields that have defaults.
        ''' </summary>
        Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CAdnotacje
          Dim lNode As XmlNode = CXmlDocElement.GetNode(lXmlParentNode, "Adnotacje")

          If Not IsNothing(lNode) Then
            Dim result As New CAdnotacje

            With result
              .P_16 = CP_16.Create(lNode)
              .P_17 = CP_17.Create(lNode)
              .P_18 = CP_18.Create(lNode)
              .P_18A = CP_18A.Create(lNode)
              .Zwolnienie = CZwolnienie.Create(lNode)
              ' Either the P_22 or the P_22N variant is kept as returned. A Nothing result
              ' passes through and replaces the default set on the field.
              .NoweSrodkiTransportu = CNoweSrodkiTransportu.Create(lNode)
              .P_23 = CP_23.Create(lNode)
              .PMarzy = CPMarzy.Create(lNode)
            End With    'result
            Return result

          Else
            Return Nothing
          End If
        End Function

        Partial Public Class CPMarzy
          Inherits CXmlDocElement

          ''' <summary>
          ''' Typed by the base class CBaseP_PMarzy23N, so an instance of any subclass of it can be
          ''' stored here.
          ''' </summary>
          Public P_PMarzyP_PMarzyN As CBaseP_PMarzy23N
        End Class    'CPMarzy

      End Class    'CAdnotacje


    End Class    'CFa

  End Class    'CFaktura

End Class    'CFa3

End Namespace
