' Reads and writes the PMarzy and NoweSrodkiTransportu choice groups, the P_23 value and the
' Zwolnienie element name as nested element classes. Reading goes through shared Create factories.
' A group factory finds its element, scans the children in document order and hands off to the
' subclass whose marker child it meets first. Each leaf Create only checks that its element yields
' a value. Writing uses WriteAsXml or WriteValueAsXml overrides that emit child elements in a
' fixed order, and marker objects hold no parsed text, so an object records only which branch of a
' choice was present.
Imports System.Xml
Imports System.Globalization
Namespace Ksef.Fa3
Partial Public Class CFa3
  Inherits CXmlDoc
  Partial Public Class CFaktura
    Inherits CXmlDoc.CXmlDocElement
    Partial Public Class CFa
      Inherits CXmlDoc.CXmlDocElement

      Partial Public Class CAdnotacje
        Inherits CXmlDoc.CXmlDocElement

        Partial Public Class CPMarzy
          Inherits CXmlDoc.CXmlDocElement
          Public Sub New()
            MyBase.New("PMarzy")
          End Sub

          ''' <summary>
          ''' All content comes from the branch object chosen by Create. There is no null check, so
          ''' a PMarzy whose branch field is Nothing cannot be written.
          ''' </summary>
          Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
            Me.P_PMarzyP_PMarzyN.WriteAsXml(writer)
          End Sub
          ''' <summary>
          ''' Returns Nothing when the parent has no PMarzy child. Otherwise the branch field takes
          ''' whatever CBaseP_PMarzy23N.Create returns, which is Nothing when no recognised marker
          ''' child is found.
          ''' </summary>
          Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CPMarzy
            Dim lXmlNode As Xml.XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "PMarzy")
            If IsNothing(lXmlNode) = False Then
              Dim lLocalObject As New CPMarzy
              With lLocalObject
                .P_PMarzyP_PMarzyN = CBaseP_PMarzy23N.Create(lXmlNode)
              End With
              Return lLocalObject
            Else
              Return Nothing
            End If
          End Function
          ''' <summary>
          ''' Abstract root of the two PMarzy branches. One starts with the P_PMarzy marker and
          ''' carries a further sub-choice; the other holds only P_PMarzyN. Its constructor passes
          ''' no element name, and the subclasses override WriteAsXml itself, so each branch writes
          ''' its children straight out.
          ''' </summary>
          Public MustInherit Class CBaseP_PMarzy23N
            Inherits CXmlDoc.CXmlDocElement
            Protected Sub New()
              MyBase.New()
            End Sub
            Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CBaseP_PMarzy23N
              Dim lXmlNode As Xml.XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "PMarzy")
              If IsNothing(lXmlNode) = False Then
                ' Children are checked in document order, and the first matching name decides the
                ' branch; other names are skipped. With children P_PMarzy then P_PMarzy_2, the
                ' P_PMarzy branch is chosen on the first child.
                For Each lChildNode As XmlNode In lXmlNode.ChildNodes
                  Select Case lChildNode.Name
                    Case "P_PMarzy" : Return CBaseP_PMarzy23.Create(lXmlNode)
                    Case "P_PMarzyN" : Return CPMarzyP_PMarzyN.Create(lXmlNode)
                  End Select
                Next
                ' A PMarzy element holding neither marker gives Nothing, the same result as a
                ' missing PMarzy.
                Return Nothing
              Else
                Return Nothing
              End If
            End Function
            ''' <summary>
            ''' Abstract P_PMarzy branch. Each concrete subclass calls MyBase.WriteAsXml first, so
            ''' the P_PMarzy marker always comes before that subclass's own marker.
            ''' </summary>
            Public MustInherit Class CBaseP_PMarzy23
              Inherits CBaseP_PMarzy23N
              ''' <summary>
              ''' Created with the object, so the marker is present on output; Create never reads
              ''' its text.
              ''' </summary>
              Public P_PMarzy As CP_PMarzy = New CP_PMarzy
              Public Overrides Sub WriteAsXml(writer As XmlWriter)
                Me.P_PMarzy.WriteAsXml(writer)
              End Sub
              ''' <summary>
              ''' Shadows because shared members cannot be overridden. Only a call made through this
              ''' class's name reaches the four-way dispatch; CBaseP_PMarzy23N.Create still does the
              ''' two-way one.
              ''' </summary>
              Public Shared Shadows Function Create(ByVal lXmlParentNode As XmlNode) As CBaseP_PMarzy23
                Dim lXmlNode As Xml.XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "PMarzy")
                If IsNothing(lXmlNode) = False Then
                  ' The P_PMarzy child is not in the Select, so the loop passes over it and stops
                  ' at the first of the four sub-markers. Children P_PMarzy, P_PMarzy_3_2 give a
                  ' CP_PMarzyP_PMarzy_3_2.
                  For Each lChildNode As XmlNode In lXmlNode.ChildNodes
                    Select Case lChildNode.Name
                      Case "P_PMarzy_2" : Return CP_PMarzyP_PMarzy_2.Create(lXmlNode)
                      Case "P_PMarzy_3_1" : Return CP_PMarzyP_PMarzy_3_1.Create(lXmlNode)
                      Case "P_PMarzy_3_2" : Return CP_PMarzyP_PMarzy_3_2.Create(lXmlNode)
                      Case "P_PMarzy_3_3" : Return CP_PMarzyP_PMarzy_3_3.Create(lXmlNode)
                    End Select
                  Next
                  ' A P_PMarzy marker with none of the four sub-markers gives Nothing, so this
                  ' branch cannot be read back without one.
                  Return Nothing
                Else
                  Return Nothing
                End If
              End Function
              ''' <summary>
              ''' Marker for P_PMarzy, built from CWybor1 with only its element name.
              ''' </summary>
              Public Class CP_PMarzy
                Inherits CWybor1
                Public Sub New()
                  MyBase.New("P_PMarzy")
                End Sub
                ''' <summary>
                ''' Presence test only: the text read into fValue is thrown away. Any value GetValue
                ''' accepts gives the same fresh marker, and Nothing comes back only when GetValue
                ''' returns False.
                ''' </summary>
                Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CP_PMarzy
                  Dim fValue As String = ""
                  If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "P_PMarzy"), fValue) Then
                    Return New CP_PMarzy
                  Else
                    Return Nothing
                  End If
                End Function
              End Class
              Public Class CP_PMarzyP_PMarzy_2
                Inherits CBaseP_PMarzy23
                ''' <summary>
                ''' Created with the object, so Create only has to confirm the element and return a
                ''' new instance.
                ''' </summary>
                Public P_PMarzy_2 As CP_PMarzy_2 = New CP_PMarzy_2
                ''' <summary>
                ''' Writes P_PMarzy through the base, then P_PMarzy_2.
                ''' </summary>
                Public Overrides Sub WriteAsXml(writer As XmlWriter)
                  MyBase.WriteAsXml(writer)
                  Me.P_PMarzy_2.WriteAsXml(writer)
                End Sub
                ''' <summary>
                ''' Both fields come from their initialisers, and P_PMarzy is not checked again
                ''' here. The result depends only on whether P_PMarzy_2 yields a value.
                ''' </summary>
                Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CP_PMarzyP_PMarzy_2
                  Dim fValue As String = ""
                  If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "P_PMarzy_2"), fValue) Then
                    Return New CP_PMarzyP_PMarzy_2
                  Else
                    Return Nothing
                  End If
                End Function
                Public Class CP_PMarzy_2
                  Inherits CWybor1
                  Public Sub New()
                    MyBase.New("P_PMarzy_2")
                  End Sub
                  Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CP_PMarzy_2
                    Dim fValue As String = ""
                    If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "P_PMarzy_2"), fValue) Then
                      Return New CP_PMarzy_2
                    Else
                      Return Nothing
                    End If
                  End Function
                End Class
              End Class
              ''' <summary>
              ''' Same shape as the P_PMarzy_2 branch, for the P_PMarzy_3_3 marker. It writes
              ''' P_PMarzy then P_PMarzy_3_3.
              ''' </summary>
              Public Class CP_PMarzyP_PMarzy_3_3
                Inherits CBaseP_PMarzy23
                Public P_PMarzy_3_3 As CP_PMarzy_3_3 = New CP_PMarzy_3_3
                Public Overrides Sub WriteAsXml(writer As XmlWriter)
                  MyBase.WriteAsXml(writer)
                  Me.P_PMarzy_3_3.WriteAsXml(writer)
                End Sub
                Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CP_PMarzyP_PMarzy_3_3
                  Dim fValue As String = ""
                  If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "P_PMarzy_3_3"), fValue) Then
                    Return New CP_PMarzyP_PMarzy_3_3
                  Else
                    Return Nothing
                  End If
                End Function
                Public Class CP_PMarzy_3_3
                  Inherits CWybor1
                  Public Sub New()
                    MyBase.New("P_PMarzy_3_3")
                  End Sub
                  Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CP_PMarzy_3_3
                    Dim fValue As String = ""
                    If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "P_PMarzy_3_3"), fValue) Then
                      Return New CP_PMarzy_3_3
                    Else
                      Return Nothing
                    End If
                  End Function
                End Class
              End Class
              ''' <summary>
              ''' Same shape as the P_PMarzy_2 branch, for the P_PMarzy_3_2 marker.
              ''' </summary>
              Public Class CP_PMarzyP_PMarzy_3_2
                Inherits CBaseP_PMarzy23
                Public P_PMarzy_3_2 As CP_PMarzy_3_2 = New CP_PMarzy_3_2
                Public Overrides Sub WriteAsXml(writer As XmlWriter)
                  MyBase.WriteAsXml(writer)
                  Me.P_PMarzy_3_2.WriteAsXml(writer)
                End Sub
                Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CP_PMarzyP_PMarzy_3_2
                  Dim fValue As String = ""
                  If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "P_PMarzy_3_2"), fValue) Then
                    Return New CP_PMarzyP_PMarzy_3_2
                  Else
                    Return Nothing
                  End If
                End Function
                Public Class CP_PMarzy_3_2
                  Inherits CWybor1
                  Public Sub New()
                    MyBase.New("P_PMarzy_3_2")
                  End Sub
                  Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CP_PMarzy_3_2
                    Dim fValue As String = ""
                    If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "P_PMarzy_3_2"), fValue) Then
                      Return New CP_PMarzy_3_2
                    Else
                      Return Nothing
                    End If
                  End Function
                End Class
              End Class
              ''' <summary>
              ''' Same shape as the P_PMarzy_2 branch, for the P_PMarzy_3_1 marker.
              ''' </summary>
              Public Class CP_PMarzyP_PMarzy_3_1
                Inherits CBaseP_PMarzy23
                Public P_PMarzy_3_1 As CP_PMarzy_3_1 = New CP_PMarzy_3_1
                Public Overrides Sub WriteAsXml(writer As XmlWriter)
                  MyBase.WriteAsXml(writer)
                  Me.P_PMarzy_3_1.WriteAsXml(writer)
                End Sub
                Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CP_PMarzyP_PMarzy_3_1
                  Dim fValue As String = ""
                  If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "P_PMarzy_3_1"), fValue) Then
                    Return New CP_PMarzyP_PMarzy_3_1
                  Else
                    Return Nothing
                  End If
                End Function
                Public Class CP_PMarzy_3_1
                  Inherits CWybor1
                  Public Sub New()
                    MyBase.New("P_PMarzy_3_1")
                  End Sub
                  Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CP_PMarzy_3_1
                    Dim fValue As String = ""
                    If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "P_PMarzy_3_1"), fValue) Then
                      Return New CP_PMarzy_3_1
                    Else
                      Return Nothing
                    End If
                  End Function
                End Class
              End Class
            End Class
            ''' <summary>
            ''' P_PMarzyN branch. It derives from CBaseP_PMarzy23N directly, so it writes only
            ''' P_PMarzyN and never the P_PMarzy marker.
            ''' </summary>
            Public Class CPMarzyP_PMarzyN
              Inherits CBaseP_PMarzy23N
              Public P_PMarzyN As CP_PMarzyN = New CP_PMarzyN
              Public Overrides Sub WriteAsXml(writer As XmlWriter)
                Me.P_PMarzyN.WriteAsXml(writer)
              End Sub
              ''' <summary>
              ''' Looks up P_PMarzyN and passes that node to CP_PMarzyN.Create, which does its own
              ''' P_PMarzyN lookup from it. The default instance in the field is replaced by that
              ''' result, even when it is Nothing.
              ''' </summary>
              Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CPMarzyP_PMarzyN
                Dim lXmlNode As Xml.XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "P_PMarzyN")
                If IsNothing(lXmlNode) = False Then
                  Dim lLocalObject As New CPMarzyP_PMarzyN
                  With lLocalObject
                    .P_PMarzyN = CP_PMarzyN.Create(lXmlNode)
                  End With
                  Return lLocalObject
                Else
                  Return Nothing
                End If
              End Function
              Public Class CP_PMarzyN
                Inherits CWybor1
                Public Sub New()
                  MyBase.New("P_PMarzyN")
                End Sub
                ''' <summary>
                ''' Presence test like the other markers: the value text is ignored.
                ''' </summary>
                Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CP_PMarzyN
                  Dim fValue As String = ""
                  If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "P_PMarzyN"), fValue) Then
                    Return New CP_PMarzyN
                  Else
                    Return Nothing
                  End If
                End Function
              End Class
            End Class
          End Class
        End Class
        ''' <summary>
        ''' P_23 as a CWybor_1_2 choice that holds an EWybor value.
        ''' </summary>
        Public Class CP_23
          Inherits CWybor_1_2
          Public Sub New(ByVal lValue As EWybor)
            MyBase.New("P_23", lValue)
          End Sub
          ''' <summary>
          ''' Text becomes the enum through CInt and CType, so "2" gives the EWybor value whose
          ''' underlying number is 2. CType to an enum does not check that the number is a defined
          ''' member, and non-numeric text makes CInt throw.
          ''' </summary>
          Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CP_23
            Dim fValue As String = ""
            If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "P_23"), fValue) Then
              Return New CP_23(CType(CInt(fValue), EWybor))
            Else
              Return Nothing
            End If
          End Function
        End Class
        ''' <summary>
        ''' Abstract NoweSrodkiTransportu with two subclasses, chosen by a P_22 or P_22N child.
        ''' Unlike the PMarzy branches, this base passes the element name, and the subclasses
        ''' override WriteValueAsXml to give only the content.
        ''' </summary>
        Public MustInherit Class CNoweSrodkiTransportu
          Inherits CXmlDoc.CXmlDocElement
          Public Sub New()
            MyBase.New("NoweSrodkiTransportu")
          End Sub
          Public Shared Function Create(ByVal lXmlParentNode As XmlNode) As CNoweSrodkiTransportu
            Dim lXmlNode As Xml.XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "NoweSrodkiTransportu")
            If IsNothing(lXmlNode) = False Then
              ' The first P_22 or P_22N child in document order picks the subclass, and other
              ' children are skipped. If neither appears, the result is Nothing.
              For Each lChildNode As XmlNode In lXmlNode.ChildNodes
                Select Case lChildNode.Name
                  Case "P_22" : Return CNoweSrodkiTransportuP_22.Create(lXmlNode)
                  Case "P_22N" : Return CNoweSrodkiTransportuP_22N.Create(lXmlNode)
                End Select
              Next
              Return Nothing
            Else
              Return Nothing
            End If
          End Function
          ''' <summary>
          ''' Branch whose content is only the P_22N marker.
          ''' </summary>
          Public Class CNoweSrodkiTransportuP_22N
            Inherits CNoweSrodkiTransportu
            Public P_22N As CP_22N = New CP_22N
            Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
              Me.P_22N.WriteAsXml(writer)
            End Sub
            ''' <summary>
            ''' The default P_22N instance is replaced by the result of CP_22N.Create. A
            ''' NoweSrodkiTransportu without a readable P_22N therefore leaves the field Nothing.
            ''' </summary>
            Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CNoweSrodkiTransportuP_22N
              Dim lXmlNode As Xml.XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "NoweSrodkiTransportu")
              If IsNothing(lXmlNode) = False Then
                Dim lLocalObject As New CNoweSrodkiTransportuP_22N
                With lLocalObject
                  .P_22N = CP_22N.Create(lXmlNode)
                End With
                Return lLocalObject
              Else
                Return Nothing
              End If
            End Function
            Public Class CP_22N
              Inherits CWybor1
              Public Sub New()
                MyBase.New("P_22N")
              End Sub
              Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CP_22N
                Dim fValue As String = ""
                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "P_22N"), fValue) Then
                  Return New CP_22N
                Else
                  Return Nothing
                End If
              End Function
            End Class
          End Class
          ''' <summary>
          ''' P_22 branch: the P_22 marker, the P_42_5 choice and any number of NowySrodekTransportu
          ''' entries.
          ''' </summary>
          Public Class CNoweSrodkiTransportuP_22
            Inherits CNoweSrodkiTransportu
            ''' <summary>
            ''' ReadOnly and never filled from XML, so the marker is always the default instance.
            ''' </summary>
            Public ReadOnly P_22 As CP_22 = New CP_22
            ''' <summary>
            ''' Not initialised; it stays Nothing unless P_42_5 yields a value. WriteValueAsXml
            ''' calls it without a null check, so it must be set before writing.
            ''' </summary>
            Public P_42_5 As CP_42_5
            ''' <summary>
            ''' The ReadOnly reference keeps one collection per object; entries are added to it,
            ''' never swapped for a new list.
            ''' </summary>
            Public ReadOnly NowySrodekTransportuColl As CNowySrodekTransportuColl = New CNowySrodekTransportuColl
            ''' <summary>
            ''' Written in the order P_22, P_42_5, then each collected entry.
            ''' </summary>
            Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
              Me.P_22.WriteAsXml(writer)
              Me.P_42_5.WriteAsXml(writer)
              Me.NowySrodekTransportuColl.WriteAsXml(writer)
            End Sub
            Public Shared Overloads Function Create(ByVal lXmlParentNode As XmlNode) As CNoweSrodkiTransportuP_22
              Dim lXmlNode As Xml.XmlNode = CXmlDoc.CXmlDocElement.GetNode(lXmlParentNode, "NoweSrodkiTransportu")
              If IsNothing(lXmlNode) = False Then
                Dim lLocalObject As New CNoweSrodkiTransportuP_22
                Dim fValue As String = ""
                ' Converted with CInt and cast to EWybor, under the same rules as P_23.
                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlNode, "P_42_5"), fValue) Then
                  lLocalObject.P_42_5 = New CP_42_5(CType(CInt(fValue), CWybor_1_2.EWybor))
                End If
                ' Each child named NowySrodekTransportu becomes one entry, in document order.
                ' P_22, P_42_5 and any other children are skipped here, and no such child leaves
                ' the collection empty.
                For Each lChildNode As XmlNode In lXmlNode.ChildNodes
                  If lChildNode.Name = "NowySrodekTransportu" Then
                    lLocalObject.NowySrodekTransportuColl.Add(CreateNowySrodekTransportu(lChildNode))
                  End If
                Next
                Return lLocalObject
              Else
                Return Nothing
              End If
            End Function
            ''' <summary>
            ''' Builds one entry from its seven children. A field is set only when GetValue returns
            ''' True, so a missing child leaves it Nothing. The same fValue serves every lookup, but
            ''' the If guards mean a value left by an earlier lookup is never used.
            ''' </summary>
            Private Shared Function CreateNowySrodekTransportu(ByVal lXmlNode As XmlNode) As CNowySrodekTransportu
              Dim lLocalObject As New CNowySrodekTransportu
              Dim fValue As String = ""
              With lLocalObject
                ' ParseExact with "yyyy-MM-dd" and the invariant culture matches the pattern
                ' CP_22A writes, so a read-then-write keeps the same form. Any other layout throws
                ' FormatException instead of leaving the field empty.
                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlNode, "P_22A"), fValue) Then .P_22A = New CNowySrodekTransportu.CP_22A(Date.ParseExact(fValue, "yyyy-MM-dd", CultureInfo.InvariantCulture))
                ' Integer.Parse with the invariant culture turns "12" into 12. Non-numeric text
                ' throws FormatException, and a number outside the Int32 range throws
                ' OverflowException.
                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlNode, "P_NrWierszaNST"), fValue) Then .P_NrWierszaNST = New CNowySrodekTransportu.CP_NrWierszaNST(Integer.Parse(fValue, CultureInfo.InvariantCulture))
                ' This and the next four fields are kept as the raw text.
                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlNode, "P_22BMK"), fValue) Then .P_22BMK = New CNowySrodekTransportu.CP_22BMK(fValue)
                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlNode, "P_22BMD"), fValue) Then .P_22BMD = New CNowySrodekTransportu.CP_22BMD(fValue)
                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlNode, "P_22BK"), fValue) Then .P_22BK = New CNowySrodekTransportu.CP_22BK(fValue)
                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlNode, "P_22BNR"), fValue) Then .P_22BNR = New CNowySrodekTransportu.CP_22BNR(fValue)
                If CXmlDoc.CXmlDocElement.GetValue(CXmlDoc.CXmlDocElement.GetNode(lXmlNode, "P_22BRP"), fValue) Then .P_22BRP = New CNowySrodekTransportu.CP_22BRP(fValue)
              End With
              Return lLocalObject
            End Function
            Public Class CNowySrodekTransportuColl
              Inherits CXmlDoc.CXmlDocElementColl
              Public Sub New()
                MyBase.New(10000)
              End Sub
              ''' <summary>
              ''' Shadows the base indexer so callers get typed entries. The getter's CType throws
              ''' InvalidCastException if the base holds an element of another type.
              ''' </summary>
              Default Public Shadows Property Item(index As Integer) As CNowySrodekTransportu
                Get
                  Return CType(MyBase.Item(index), CNowySrodekTransportu)
                End Get
                Set(value As CNowySrodekTransportu)
                  MyBase.Item(index) = value
                End Set
              End Property
              ''' <summary>
              ''' Typed Add used by Create; the base Add is still reachable through the base type.
              ''' </summary>
              Public Overloads Sub Add(lValue As CNowySrodekTransportu)
                MyBase.Add(lValue)
              End Sub
            End Class
            ''' <summary>
            ''' One NowySrodekTransportu entry. P_22A and P_NrWierszaNST are written without a null
            ''' check, so they must be set; the other five are optional.
            ''' </summary>
            Public Class CNowySrodekTransportu
              Inherits CXmlDoc.CXmlDocElement
              Public P_22A As CP_22A
              Public P_NrWierszaNST As CP_NrWierszaNST
              Public P_22BMK As CP_22BMK
              Public P_22BMD As CP_22BMD
              Public P_22BK As CP_22BK
              Public P_22BNR As CP_22BNR
              Public P_22BRP As CP_22BRP
              Sub New()
                MyBase.New("NowySrodekTransportu")
              End Sub
              ''' <summary>
              ''' Writes the date, then the row number, then the five text elements in this fixed
              ''' order. Each text element whose field is Nothing is skipped through ?.
              ''' </summary>
              Protected Overrides Sub WriteValueAsXml(writer As XmlWriter)
                Me.P_22A.WriteAsXml(writer)
                Me.P_NrWierszaNST.WriteAsXml(writer)
                Me.P_22BMK?.WriteAsXml(writer)
                Me.P_22BMD?.WriteAsXml(writer)
                Me.P_22BK?.WriteAsXml(writer)
                Me.P_22BNR?.WriteAsXml(writer)
                Me.P_22BRP?.WriteAsXml(writer)
              End Sub
              Public Class CP_22BRP
                Inherits CXmlDoc.CXmlDocElementValueString
                Public Sub New(lValue As String)
                  MyBase.New("P_22BRP", lValue)
                End Sub
              End Class
              Public Class CP_22BNR
                Inherits CXmlDoc.CXmlDocElementValueString
                Public Sub New(lValue As String)
                  MyBase.New("P_22BNR", lValue)
                End Sub
              End Class
              Public Class CP_22BK
                Inherits CXmlDoc.CXmlDocElementValueString
                Public Sub New(lValue As String)
                  MyBase.New("P_22BK", lValue)
                End Sub
              End Class
              Public Class CP_22BMD
                Inherits CXmlDoc.CXmlDocElementValueString
                Public Sub New(lValue As String)
                  MyBase.New("P_22BMD", lValue)
                End Sub
              End Class
              Public Class CP_22BMK
                Inherits CXmlDoc.CXmlDocElementValueString
                Public Sub New(lValue As String)
                  MyBase.New("P_22BMK", lValue)
                End Sub
              End Class
              Public Class CP_NrWierszaNST
                Inherits CXmlDoc.CXmlDocElementValueInt
                Public Sub New(lValue As Integer)
                  MyBase.New("P_NrWierszaNST", lValue)
                End Sub
              End Class
              ''' <summary>
              ''' The write pattern is the same "yyyy-MM-dd" that CreateNowySrodekTransportu parses.
              ''' </summary>
              Public Class CP_22A
                Inherits CXmlDoc.CXmlDocElementValueDate
                Public Sub New(lValue As Date)
                  MyBase.New("P_22A", lValue, "yyyy-MM-dd")
                End Sub
              End Class
            End Class
            ''' <summary>
            ''' P_42_5 choice, on the same CWybor_1_2 base as P_23.
            ''' </summary>
            Public Class CP_42_5
              Inherits CWybor_1_2
              Public Sub New(ByVal lValue As EWybor)
                MyBase.New("P_42_5", lValue)
              End Sub
            End Class
            ''' <summary>
            ''' P_22 marker with no Create of its own, since CNoweSrodkiTransportuP_22 always builds
            ''' it from the field initialiser.
            ''' </summary>
            Public Class CP_22
              Inherits CWybor1
              Public Sub New()
                MyBase.New("P_22")
              End Sub
            End Class
          End Class
        End Class
        Partial Public MustInherit Class CZwolnienie
          Inherits CXmlDoc.CXmlDocElement
          ''' <summary>
          ''' Passes the Zwolnienie element name to the base. The class is MustInherit, so only
          ''' subclasses are created.
          ''' </summary>
          Public Sub New()
            MyBase.New("Zwolnienie")
          End Sub
        End Class
      End Class
    End Class
  End Class
End Class
End Namespace
