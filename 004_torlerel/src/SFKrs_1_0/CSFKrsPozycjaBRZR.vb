' Models report positions for four statement kinds, tagged through mvarTyp as RP, RZiS, IDPD and
' Bilans, plus collections that load RZiS and IDPD positions by database id or from XML. Each
' position writes itself with XmlAppendElement. It creates an element in the given document, adds
' its amounts and then recurses through Pozycje, so child positions nest under it. Element
' prefixes and namespace URIs come from Parent, which each XmlAppendElement casts to
' CSFKrsSprawozdanie, directly or through XmlNamespaceURI. Parent must therefore be a report
' object before any XML is written. Symbols starting with PozycjaUszczegolawiajaca (and, for RZiS,
' Podpozycja) get a separate layout with NazwaPozycji and KwotyPozycji. IDPD positions always use
' the dtsf prefix and choose their layout from Symbol and from each child's TypIDPD.
Option Strict On

Imports ksiegacore.ksiegacore
Imports pcksiegacore.ksiegacore
Imports torlerel.SF


Namespace SFKrs_1_0

    ''' <summary>
    ''' Collection of RZiS positions that belong under one parent position; the two GetDbObjectItem
    ''' overrides decide how an item is built when it is loaded by id or read from XML.
    ''' </summary>
    Public Class CSFKrsPozycjeRZiS
        Inherits CSFKrsBasePozycjeBRZR

        ''' <summary>
        ''' Takes the report and the position the items belong under; mvarTyp is set only after
        ''' MyBase.New returns, marking the collection as RZiS.
        ''' </summary>
        Friend Sub New(lObjParent As CSFKrsSprawozdanie, ByVal lObjPozycjaNad As CSFKrsBasePozycjaBRZR)
            MyBase.New(lObjParent, lObjPozycjaNad)
            mvarTyp = CSFKrsBasePozycjaBRZR.eTyp.RZiS
        End Sub

        Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As ksiegacore.CBaseDbObject) As ksiegacore.CBaseDbObject
            Dim lObjItem As CBaseDbObject

            ' The item is created with its parent first and only then filled, so Parent is already
            ' in place while Fill loads record lIntId; PozycjaNad is copied from the collection
            ' afterwards, so each item loaded by id points at the collection's parent position.
            lObjItem = New CSFKrsPozycjaRZiS(lObjParent)
            lObjItem.Fill(lIntId)
            ' DirectCast is needed because lObjItem is declared as the base type; it cannot fail
            ' here since the object was just created as CSFKrsPozycjaRZiS.
            DirectCast(lObjItem, CSFKrsPozycjaRZiS).PozycjaNad = mvarPozycjaNad
            Return lObjItem
        End Function

        ''' <summary>
        ''' Builds one item from an XML element; this overload applies only FillObjectFromXml and
        ''' assigns no PozycjaNad.
        ''' </summary>
        Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
            Dim lObjItem As CSFKrsPozycjaRZiS
            lObjItem = New CSFKrsPozycjaRZiS(lObjParent)
            lObjItem.FillObjectFromXml(lObjXmlElement)
            Return lObjItem
        End Function

    End Class
    ''' <summary>
    ''' Same pattern for IDPD positions, except that here both overloads copy mvarPozycjaNad into
    ''' the new item.
    ''' </summary>
    Public Class CSFKrsPozycjeIDPD
        Inherits CSFKrsBasePozycjeBRZR

        Friend Sub New(lObjParent As CSFKrsSprawozdanie, ByVal lObjPozycjaNad As CSFKrsBasePozycjaBRZR)
            MyBase.New(lObjParent, lObjPozycjaNad)
            mvarTyp = CSFKrsBasePozycjaBRZR.eTyp.IDPD
        End Sub

        ''' <summary>
        ''' Parent is passed to the constructor before Fill, and PozycjaNad is attached after
        ''' loading, as in the RZiS collection.
        ''' </summary>
        Protected Overrides Function GetDbObjectItem(ByVal lIntId As Integer, ByVal lObjParent As ksiegacore.CBaseDbObject) As ksiegacore.CBaseDbObject
            Dim lObjItem As CBaseDbObject

            lObjItem = New CSFKrsPozycjaIDPD(lObjParent)
            lObjItem.Fill(lIntId)
            DirectCast(lObjItem, CSFKrsPozycjaIDPD).PozycjaNad = mvarPozycjaNad
            Return lObjItem
        End Function

        Protected Overrides Function GetDbObjectItem(ByVal lObjXmlElement As System.Xml.XmlElement, ByVal lObjParent As CBaseDbObject) As CBaseDbObject
            Dim lObjItem As CSFKrsPozycjaIDPD
            lObjItem = New CSFKrsPozycjaIDPD(lObjParent)
            lObjItem.FillObjectFromXml(lObjXmlElement)
            ' Attaching PozycjaNad after FillObjectFromXml places items read from XML under the
            ' same parent position as items loaded from the database.
            lObjItem.PozycjaNad = mvarPozycjaNad
            Return lObjItem
        End Function

    End Class

    ''' <summary>
    ''' Position of the RP statement; its element name and namespace come from the report's RP
    ''' namespace, and it can leave out amounts when TypKwoty is BrakKwoty.
    ''' </summary>
    Public Class CSFKrsPozycjaRP
        Inherits CSFKrsBasePozycjaBRZR

        ''' <summary>
        ''' Every other constructor chains here first, so mvarTyp is already RP before Db, Parent,
        ''' Symbol or data from Fill are set.
        ''' </summary>
        Friend Sub New()
            mvarTyp = CSFKrsBasePozycjaBRZR.eTyp.RP
        End Sub

        ''' <summary>
        ''' Public way to get a position bound to a database connection with no parent; the XML
        ''' methods cast Parent, so this instance cannot be written to XML until Parent is assigned.
        ''' </summary>
        Public Sub New(lObjDb As CDb)
            Me.New()
            Db = lObjDb
        End Sub

        Friend Sub New(ByVal lInt32Id As Int32)
            Me.New()
            ' An id of zero or less skips the database read and leaves an empty position; for
            ' example, New CSFKrsPozycjaRP(0) only sets the type.
            If lInt32Id > 0 Then
                Fill(lInt32Id)
            End If
        End Sub

        Friend Sub New(ByVal lObjParent As CBaseDbObject)
            Me.New()
            Parent = lObjParent
        End Sub

        Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
            Me.New()
            ' Parent is assigned before Fill, so the position already knows its report while it is
            ' being loaded.
            Parent = lObjParent
            If lInt32Id > 0 Then
                Fill(lInt32Id)
            End If
        End Sub

        ''' <summary>
        ''' Creates an unsaved position from a symbol and a display name; the symbol later decides
        ''' which XML layout XmlAppendElement uses.
        ''' </summary>
        Friend Sub New(ByVal lSymbol As String, ByVal lNazwa As String)
            Me.New()
            Symbol = lSymbol
            Nazwa = lNazwa
        End Sub

        ''' <summary>
        ''' Returns the XML prefix the report assigns to RP elements; DirectCast throws if Parent is
        ''' not a CSFKrsSprawozdanie.
        ''' </summary>
        Protected Overrides Function XmlElementNamespace() As String
            XmlElementNamespace = DirectCast(Me.Parent, CSFKrsSprawozdanie).XMLGetNamespaceRP()
        End Function

        ''' <summary>
        ''' Resolves the namespace URI for that prefix through the same report, so the URI matches
        ''' the prefix used in the element name.
        ''' </summary>
        Public Overrides Function XmlNamespaceURI() As String
            XmlNamespaceURI = DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI(XmlElementNamespace())
        End Function

        ''' <summary>
        ''' Appends this position, and in the regular case its whole subtree, under
        ''' lObjXmlParentElement and returns the new element; the document is used only to create
        ''' elements and is never reassigned despite ByRef.
        ''' </summary>
        Public Overrides Function XmlAppendElement(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement) As System.Xml.XmlElement

            Dim lObjXmlElement As Xml.XmlElement
            Dim lObjXmlElementItem As Xml.XmlElement
            Dim lObjXmlElementKwotyPozycji As Xml.XmlElement
            Dim lObjPozycja As CSFKrsPozycjaRP = Nothing


            ' Left takes the first 24 characters, so both "PozycjaUszczegolawiajaca_7" and
            ' "PozycjaUszczegolawiajacaX" enter here. A shorter symbol such as "Pozycja" cannot
            ' match and goes to the regular branch.
            If Left(Symbol, Len("PozycjaUszczegolawiajaca")) = "PozycjaUszczegolawiajaca" Then
                'tu jest szczególny przypadek kiedy symbol pozycji ma postać "PozycjaUszczegolawiajaca_{PozSlowaKluczowe_1_0.CSFKrsPozycjaRZiS.mIntId.ToString()}"
                'Należy do symbolu dodać prefix realizacji XML
                'Ten przypadek odnosi sie do pozycji uszczegóławiającej dowolnej 
                If Left(Symbol, Len("PozycjaUszczegolawiajaca_")) = "PozycjaUszczegolawiajaca_" Then
                    'a tu jest dla elementu Pozycja Uszczegóławiająca powstała na wszelki wypadek 
                    lObjXmlElement = lObjXmlDocument.CreateElement(Me.XmlElementNamespace() & ":" & Symbol, DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI(XmlElementNamespace()))
                Else
                    'W tym przypadku nie nalezy do symbolu dodawać prefix'a jest w Schemacie XML dla pozycji dowolnej
                    lObjXmlElement = lObjXmlDocument.CreateElement("dtsf:" & Symbol, DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                End If
                ' In this branch NazwaPozycji is written even when Nazwa is empty, and the text is
                ' assigned as is, without CXmlTools.ToXmlString.
                lObjXmlElementItem = lObjXmlDocument.CreateElement("dtsf:NazwaPozycji", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                lObjXmlElementItem.InnerText = Nazwa
                lObjXmlElement.AppendChild(lObjXmlElementItem)

                ' Amounts go into a KwotyPozycji wrapper here, not directly onto the element as in
                ' the regular branch.
                lObjXmlElementKwotyPozycji = lObjXmlDocument.CreateElement("dtsf:KwotyPozycji", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                XmlAppendKwoty(lObjXmlDocument, lObjXmlElementKwotyPozycji)
                lObjXmlElement.AppendChild(lObjXmlElementKwotyPozycji)

                ' Child positions in Pozycje are not written in this branch, so a detailing RP
                ' position is always emitted as a leaf.
                lObjXmlParentElement.AppendChild(lObjXmlElement)
            Else


                ' Regular positions take their qualified name and URI from the report's RP
                ' namespace.
                lObjXmlElement = lObjXmlDocument.CreateElement(XmlElementQualifiedName(), XmlNamespaceURI())
                ' With TypKwoty set to BrakKwoty the element gets no amounts and serves only as a
                ' container for its children.
                If TypKwoty <> CSFKrsBasePozycjaBRZR.eTypKwoty.BrakKwoty Then
                    XmlAppendKwoty(lObjXmlDocument, lObjXmlElement)
                End If
                ' Each child appends its own element under this one, in the order of Pozycje, so
                ' the XML nesting mirrors the position tree.
                For Each lObjPozycja In Pozycje
                    lObjPozycja.XmlAppendElement(lObjXmlDocument, lObjXmlElement)
                Next lObjPozycja
                lObjXmlParentElement.AppendChild(lObjXmlElement)
            End If
            ' The returned element is the same one that was just attached to the parent.
            XmlAppendElement = lObjXmlElement

        End Function

    End Class

    ''' <summary>
    ''' RZiS position. Unlike RP, it also treats Podpozycja symbols as detailing, drops them when
    ''' the name is empty and always writes amounts for regular positions.
    ''' </summary>
    Public Class CSFKrsPozycjaRZiS
        Inherits CSFKrsBasePozycjaBRZR

        ''' <summary>
        ''' All other constructors chain here, so mvarTyp is set to RZiS first.
        ''' </summary>
        Friend Sub New()
            mvarTyp = CSFKrsBasePozycjaBRZR.eTyp.RZiS
        End Sub

        Public Sub New(lObjDb As CDb)
            Me.New()
            Db = lObjDb
        End Sub

        Friend Sub New(ByVal lInt32Id As Int32)
            Me.New()
            If lInt32Id > 0 Then
                Fill(lInt32Id)
            End If
        End Sub

        Friend Sub New(ByVal lObjParent As CBaseDbObject)
            Me.New()
            Parent = lObjParent
        End Sub

        ''' <summary>
        ''' Parent is set before Fill, the same order as in the RP position.
        ''' </summary>
        Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
            Me.New()
            Parent = lObjParent
            If lInt32Id > 0 Then
                Fill(lInt32Id)
            End If
        End Sub

        Friend Sub New(ByVal lSymbol As String, ByVal lNazwa As String)
            Me.New()
            Symbol = lSymbol
            Nazwa = lNazwa
        End Sub

        ''' <summary>
        ''' Prefix taken from the report's RZiS namespace; Parent must be a CSFKrsSprawozdanie.
        ''' </summary>
        Protected Overrides Function XmlElementNamespace() As String
            XmlElementNamespace = DirectCast(Me.Parent, CSFKrsSprawozdanie).XMLGetNamespaceRZiS()
        End Function

        Public Overrides Function XmlNamespaceURI() As String
            XmlNamespaceURI = DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI(XmlElementNamespace())
        End Function

        ''' <summary>
        ''' Appends this position and its subtree under the parent element and returns the element
        ''' it created.
        ''' </summary>
        Public Overrides Function XmlAppendElement(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement) As System.Xml.XmlElement

            Dim lObjXmlElement As Xml.XmlElement
            Dim lObjXmlElementItem As Xml.XmlElement
            Dim lObjXmlElementKwotyPozycji As Xml.XmlElement
            Dim lObjPozycja As CSFKrsPozycjaRZiS = Nothing

            ' Or evaluates both tests, so a symbol such as "Podpozycja3" enters here too. It lacks
            ' the "PozycjaUszczegolawiajaca_" prefix, so it is written with the dtsf prefix rather
            ' than the RZiS one.
            If Left(Symbol, Len("PozycjaUszczegolawiajaca")) = "PozycjaUszczegolawiajaca" Or Left(Symbol, Len("Podpozycja")) = "Podpozycja" Then
                'tu jest szczególny przypadek kiedy symbol pozycji ma postać "PozycjaUszczegolawiajaca_{PozSlowaKluczowe_1_0.CSFKrsPozycjaRZiS.mIntId.ToString()}"
                'Należy do symbolu dodać prefix realizacji XML
                'Ten przypadek odnosi sie do pozycji uszczegóławiającej dowolnej 
                If Left(Symbol, Len("PozycjaUszczegolawiajaca_")) = "PozycjaUszczegolawiajaca_" Then
                    'a tu jest dla elementu Pozycja Uszczegóławiająca powstała na wszelki wypadek 
                    lObjXmlElement = lObjXmlDocument.CreateElement(Me.XmlElementNamespace() & ":" & Symbol, DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI(XmlElementNamespace()))
                Else
                    'W tym przypadku nie nalezy do symbolu dodawać prefix'a jest w Schemacie XML dla pozycji dowolnej
                    lObjXmlElement = lObjXmlDocument.CreateElement("dtsf:" & Symbol, DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                End If
                ' A detailing position with an empty Nazwa produces nothing in the output: the
                ' element is created but never attached, although it is still returned to the
                ' caller.
                If Nazwa <> "" Then
                    lObjXmlElementItem = lObjXmlDocument.CreateElement("dtsf:NazwaPozycji", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                    ' The name passes through CXmlTools.ToXmlString before it becomes element
                    ' text, unlike the RP and Bilans detailing branches.
                    lObjXmlElementItem.InnerText = CXmlTools.ToXmlString(Nazwa)
                    lObjXmlElement.AppendChild(lObjXmlElementItem)

                    lObjXmlElementKwotyPozycji = lObjXmlDocument.CreateElement("dtsf:KwotyPozycji", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                    XmlAppendKwoty(lObjXmlDocument, lObjXmlElementKwotyPozycji)
                    lObjXmlElement.AppendChild(lObjXmlElementKwotyPozycji)

                    ' Unlike RP and Bilans, detailing RZiS positions keep their children, which
                    ' nest after NazwaPozycji and KwotyPozycji.
                    For Each lObjPozycja In Pozycje
                        lObjPozycja.XmlAppendElement(lObjXmlDocument, lObjXmlElement)
                    Next lObjPozycja

                    lObjXmlParentElement.AppendChild(lObjXmlElement)
                End If
            Else


                ' Regular positions always get their amounts, with no BrakKwoty check as there is
                ' in RP.
                lObjXmlElement = lObjXmlDocument.CreateElement(XmlElementQualifiedName(), XmlNamespaceURI())
                XmlAppendKwoty(lObjXmlDocument, lObjXmlElement)
                For Each lObjPozycja In Pozycje
                    lObjPozycja.XmlAppendElement(lObjXmlDocument, lObjXmlElement)
                Next lObjPozycja
                lObjXmlParentElement.AppendChild(lObjXmlElement)
            End If
            ' Returned even when the detailing branch left the element detached.
            XmlAppendElement = lObjXmlElement

        End Function

    End Class


    ''' <summary>
    ''' IDPD position. It always writes under the dtsf prefix and builds its amount elements by hand
    ''' from KwotaRB and KwotaRP instead of calling XmlAppendKwoty, choosing the layout by Symbol
    ''' and by each child's TypIDPD.
    ''' </summary>
    Public Class CSFKrsPozycjaIDPD
        Inherits CSFKrsBasePozycjaBRZR

        Friend Sub New()
            mvarTyp = CSFKrsBasePozycjaBRZR.eTyp.IDPD
            ' New positions default to Stala; the child loop in XmlAppendElement writes only user
            ' positions and Pozostale positions, so a child left at Stala is never written by its
            ' parent.
            TypIDPD = eTypIDPD.Stala
        End Sub

        Public Sub New(lObjDb As CDb)
            Me.New()
            Db = lObjDb
        End Sub

        Friend Sub New(ByVal lInt32Id As Int32)
            Me.New()
            If lInt32Id > 0 Then
                Fill(lInt32Id)
            End If
        End Sub

        Friend Sub New(ByVal lObjParent As CBaseDbObject)
            Me.New()
            Parent = lObjParent
        End Sub

        Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject)
            Me.New()
            Parent = lObjParent
            If lInt32Id > 0 Then
                Fill(lInt32Id)
            End If
        End Sub

        Friend Sub New(ByVal lSymbol As String, ByVal lNazwa As String)
            Me.New()
            Symbol = lSymbol
            Nazwa = lNazwa
        End Sub

        ''' <summary>
        ''' This class keeps the inherited XmlElementNamespace, and the element name is built as
        ''' "dtsf:" plus Symbol with the dtsf URI, whatever the report's other namespaces are.
        ''' </summary>
        Public Overrides Function XmlAppendElement(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement) As System.Xml.XmlElement

            Dim lObjXmlElement As Xml.XmlElement
            Dim lObjXmlElementRB As Xml.XmlElement
            Dim lObjXmlElementRP As Xml.XmlElement
            Dim lObjXmlElementKwota As Xml.XmlElement
            Dim lObjXmlElementKwotaA As Xml.XmlElement
            Dim lObjPozycja As CSFKrsPozycjaIDPD = Nothing

            lObjXmlElement = lObjXmlDocument.CreateElement("dtsf:" & Symbol, DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))

            ' Select Case compares whole strings, so "P_ID_1" matches only itself and "P_ID_12"
            ' falls to Case Else.
            Select Case Symbol
                ' These three symbols get RB and RP holding the amount text directly, with no
                ' Kwota or KwotaA wrappers and no child positions.
                Case "P_ID_1", "P_ID_10", "P_ID_11"
                    lObjXmlElementRB = lObjXmlDocument.CreateElement("dtsf:RB", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                    lObjXmlElementRB.InnerText = KwotaAsXmlValue("KwotaRB")
                    lObjXmlElement.AppendChild(lObjXmlElementRB)

                    lObjXmlElementRP = lObjXmlDocument.CreateElement("dtsf:RP", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                    lObjXmlElementRP.InnerText = KwotaAsXmlValue("KwotaRP")
                    lObjXmlElement.AppendChild(lObjXmlElementRP)

                ' Every other symbol nests its amounts as Kwota, then RB and RP each holding a
                ' KwotaA, and may then list its child positions.
                Case Else
                    lObjXmlElementKwota = lObjXmlDocument.CreateElement("dtsf:Kwota", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))

                    lObjXmlElementRB = lObjXmlDocument.CreateElement("dtsf:RB", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))

                    lObjXmlElementKwotaA = lObjXmlDocument.CreateElement("dtsf:KwotaA", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                    lObjXmlElementKwotaA.InnerText = KwotaAsXmlValue("KwotaRB")
                    lObjXmlElementRB.AppendChild(lObjXmlElementKwotaA)
                    lObjXmlElementKwota.AppendChild(lObjXmlElementRB)

                    lObjXmlElementRP = lObjXmlDocument.CreateElement("dtsf:RP", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                    lObjXmlElementKwotaA = lObjXmlDocument.CreateElement("dtsf:KwotaA", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                    lObjXmlElementKwotaA.InnerText = KwotaAsXmlValue("KwotaRP")
                    lObjXmlElementRP.AppendChild(lObjXmlElementKwotaA)
                    lObjXmlElementKwota.AppendChild(lObjXmlElementRP)

                    lObjXmlElement.AppendChild(lObjXmlElementKwota)

                    For Each lObjPozycja In Pozycje
                        ' A user position also needs a non-empty Nazwa; for example, a
                        ' PozUzPodstPr child with Nazwa "" is skipped even if it has amounts.
                        If (lObjPozycja.TypIDPD = eTypIDPD.PozUzPodstPr Or lObjPozycja.TypIDPD = eTypIDPD.PozUzBezPodstPr) And lObjPozycja.Nazwa <> "" Then
                            lObjPozycja.XmlAppendElementPozycjaUzytkownika(lObjXmlDocument, lObjXmlElement)
                        ElseIf lObjPozycja.TypIDPD = CSFKrsBasePozycjaBRZR.eTypIDPD.Pozostale And (lObjPozycja.KwotaRB <> 0 Or lObjPozycja.KwotaRP <> 0) Then
                            lObjPozycja.XmlAppendElementPozostale(lObjXmlDocument, lObjXmlElement)
                        End If
                    Next lObjPozycja
            End Select
            ' The element is attached only after all its content is built, in both Select
            ' branches.
            lObjXmlParentElement.AppendChild(lObjXmlElement)
            XmlAppendElement = lObjXmlElement
        End Function

        ''' <summary>
        ''' Writes a user position as NazwaPozycji followed by Kwoty. In Kwoty, RB wraps its amount
        ''' in Kwota and KwotaA and may carry a PodstawaPrawna, while RP holds KwotaA directly.
        ''' </summary>
        Public Sub XmlAppendElementPozycjaUzytkownika(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
            Dim lObjXmlElement As Xml.XmlElement
            Dim lObjXmlElementItem As Xml.XmlElement
            Dim lObjXmlElementKwoty As Xml.XmlElement
            Dim lObjXmlElementKwota As Xml.XmlElement
            Dim lObjXmlElementKwotaA As Xml.XmlElement

            lObjXmlElement = lObjXmlDocument.CreateElement("dtsf:" & Symbol, DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))

            lObjXmlElementItem = lObjXmlDocument.CreateElement("dtsf:NazwaPozycji", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            lObjXmlElementItem.InnerText = CXmlTools.ToXmlString(Nazwa)
            lObjXmlElement.AppendChild(lObjXmlElementItem)

            ' lObjXmlElementKwota first holds the RB element and is reused for RP below;
            ' lObjXmlElementItem is reused for the inner Kwota element.
            lObjXmlElementKwoty = lObjXmlDocument.CreateElement("dtsf:Kwoty", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            lObjXmlElementKwota = lObjXmlDocument.CreateElement("dtsf:RB", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            lObjXmlElementItem = lObjXmlDocument.CreateElement("dtsf:Kwota", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            lObjXmlElementKwotaA = lObjXmlDocument.CreateElement("dtsf:KwotaA", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            lObjXmlElementKwotaA.InnerText = KwotaAsXmlValue("KwotaRB")
            lObjXmlElementItem.AppendChild(lObjXmlElementKwotaA)
            lObjXmlElementKwota.AppendChild(lObjXmlElementItem)
            ' The legal basis is written only for PozUzPodstPr, inside RB after its Kwota;
            ' PozUzBezPodstPr positions get amounts only.
            If TypIDPD = CSFKrsBasePozycjaBRZR.eTypIDPD.PozUzPodstPr Then
                Dim lObjPodstawaPrawna As Xml.XmlElement
                Dim lObjPodstawaPrawnaItem As Xml.XmlElement
                lObjPodstawaPrawna = lObjXmlDocument.CreateElement("dtsf:PodstawaPrawna", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                lObjPodstawaPrawnaItem = lObjXmlDocument.CreateElement("dtsf:Art", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                ' Art is always written, even when empty, while Ust, Pkt and Lit are optional.
                lObjPodstawaPrawnaItem.InnerText = Art
                lObjPodstawaPrawna.AppendChild(lObjPodstawaPrawnaItem)

                ' Trim only decides whether the element is written; the untrimmed value becomes
                ' the text, so a value of " 2" keeps its leading space.
                If Trim(Ust) <> "" Then
                    lObjPodstawaPrawnaItem = lObjXmlDocument.CreateElement("dtsf:Ust", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                    lObjPodstawaPrawnaItem.InnerText = Ust
                    lObjPodstawaPrawna.AppendChild(lObjPodstawaPrawnaItem)
                End If
                If Trim(Pkt) <> "" Then
                    lObjPodstawaPrawnaItem = lObjXmlDocument.CreateElement("dtsf:Pkt", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                    lObjPodstawaPrawnaItem.InnerText = Pkt
                    lObjPodstawaPrawna.AppendChild(lObjPodstawaPrawnaItem)
                End If
                If Trim(Lit) <> "" Then
                    lObjPodstawaPrawnaItem = lObjXmlDocument.CreateElement("dtsf:Lit", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                    lObjPodstawaPrawnaItem.InnerText = Lit
                    lObjPodstawaPrawna.AppendChild(lObjPodstawaPrawnaItem)
                End If

                lObjXmlElementKwota.AppendChild(lObjPodstawaPrawna)
            End If
            lObjXmlElementKwoty.AppendChild(lObjXmlElementKwota)

            ' RP, unlike RB, has no Kwota wrapper and no legal basis.
            lObjXmlElementKwota = lObjXmlDocument.CreateElement("dtsf:RP", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            lObjXmlElementKwotaA = lObjXmlDocument.CreateElement("dtsf:KwotaA", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            lObjXmlElementKwotaA.InnerText = KwotaAsXmlValue("KwotaRP")
            lObjXmlElementKwota.AppendChild(lObjXmlElementKwotaA)
            lObjXmlElementKwoty.AppendChild(lObjXmlElementKwota)

            ' Kwoty is attached only after both RB and RP are complete, and then the whole element
            ' goes under the parent.
            lObjXmlElement.AppendChild(lObjXmlElementKwoty)
            lObjXmlParentElement.AppendChild(lObjXmlElement)
        End Sub

        ''' <summary>
        ''' Writes a Pozostale position as RB and RP, each holding one KwotaA, with no name and no
        ''' Kwota wrapper; the caller decides whether it is written at all.
        ''' </summary>
        Public Sub XmlAppendElementPozostale(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
            Dim lObjXmlElement As Xml.XmlElement
            Dim lObjXmlElementRP As Xml.XmlElement
            Dim lObjXmlElementRB As Xml.XmlElement
            Dim lObjXmlElementKwotaA As Xml.XmlElement

            ' Uses the same dtsf naming as the other IDPD layouts.
            lObjXmlElement = lObjXmlDocument.CreateElement("dtsf:" & Symbol, DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))

            lObjXmlElementRB = lObjXmlDocument.CreateElement("dtsf:RB", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            lObjXmlElementKwotaA = lObjXmlDocument.CreateElement("dtsf:KwotaA", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            lObjXmlElementKwotaA.InnerText = KwotaAsXmlValue("KwotaRB")
            lObjXmlElementRB.AppendChild(lObjXmlElementKwotaA)
            lObjXmlElement.AppendChild(lObjXmlElementRB)

            lObjXmlElementRP = lObjXmlDocument.CreateElement("dtsf:RP", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            lObjXmlElementKwotaA = lObjXmlDocument.CreateElement("dtsf:KwotaA", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
            lObjXmlElementKwotaA.InnerText = KwotaAsXmlValue("KwotaRP")
            lObjXmlElementRP.AppendChild(lObjXmlElementKwotaA)
            lObjXmlElement.AppendChild(lObjXmlElementRP)


            lObjXmlParentElement.AppendChild(lObjXmlElement)

        End Sub


    End Class

    ''' <summary>
    ''' Balance-sheet position. Its detailing branch requires a name and leaves out children, and
    ''' regular positions write their amounts before their children.
    ''' </summary>
    Public Class CSFKrsPozycjaBilansu
        Inherits CSFKrsBasePozycjaBRZR

        Friend Sub New()
            mvarTyp = CSFKrsBasePozycjaBRZR.eTyp.Bilans
        End Sub

        Public Sub New(lObjDb As CDb)
            Me.New()
            Db = lObjDb
        End Sub

        Friend Sub New(ByVal lInt32Id As Int32)
            Me.New()
            If lInt32Id > 0 Then
                Fill(lInt32Id)
            End If
        End Sub

        Friend Sub New(ByVal lObjParent As CBaseDbObject)
            Me.New()
            Parent = lObjParent
        End Sub

        ''' <summary>
        ''' Unlike the other position classes, this id constructor also takes PozycjaNad and sets
        ''' it, together with Parent, before Fill runs.
        ''' </summary>
        Friend Sub New(ByVal lInt32Id As Int32, ByVal lObjParent As CBaseDbObject, ByVal lObjPozycjaNad As CSFKrsBasePozycjaBRZR)
            Me.New()
            Parent = lObjParent
            PozycjaNad = lObjPozycjaNad
            If lInt32Id > 0 Then
                Fill(lInt32Id)
            End If
        End Sub

        ''' <summary>
        ''' Assigns PozycjaNad and then loads the position by id, the same order as the
        ''' three-argument constructor, and returns the CRet produced by Fill; the CRet created at
        ''' declaration is replaced.
        ''' </summary>
        Public Function FillIdPozycjaNad(ByVal lInt32Id As Int32, ByVal lObjPozycjaNad As CSFKrsBasePozycjaBRZR) As CRet
            Dim lRet As New CRet
            PozycjaNad = lObjPozycjaNad
            lRet = Fill(lInt32Id)
            Return lRet
        End Function

        ''' <summary>
        ''' Prefix taken from the report's Bilans namespace; Parent must be a CSFKrsSprawozdanie.
        ''' </summary>
        Protected Overrides Function XmlElementNamespace() As String
            XmlElementNamespace = DirectCast(Parent, CSFKrsSprawozdanie).XMLGetNamespaceBilans()
        End Function

        Public Overrides Function XmlNamespaceURI() As String
            XmlNamespaceURI = DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI(XmlElementNamespace())
        End Function

        Public Overrides Function XmlAppendElement(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement) As System.Xml.XmlElement

            Dim lObjXmlElement As Xml.XmlElement
            Dim lObjXmlElementItem As Xml.XmlElement
            Dim lObjXmlElementKwotyPozycji As Xml.XmlElement
            Dim lObjPozycja As CSFKrsPozycjaBilansu = Nothing

            ' Only the PozycjaUszczegolawiajaca prefix is checked here, so Podpozycja symbols go
            ' to the regular branch.
            If Left(Symbol, Len("PozycjaUszczegolawiajaca")) = "PozycjaUszczegolawiajaca" Then
                'tu jest szczególny przypadek kiedy symbol pozycji ma postać "PozycjaUszczegolawiajaca_{PozSlowaKluczowe_1_0.CSFKrsPozycjaBilansu.mIntId.ToString()}"
                'Należy do symbolu dodać prefix realizacji XML
                'Ten przypadek odnosi sie do pozycji uszczegóławiającej dowolnej 
                If Left(Symbol, Len("PozycjaUszczegolawiajaca_")) = "PozycjaUszczegolawiajaca_" Then
                    'a tu jest dla elementu Pozycja Uszczegóławiająca powstała na wszelki wypadek 
                    lObjXmlElement = lObjXmlDocument.CreateElement(Me.XmlElementNamespace() & ":" & Symbol, DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI(XmlElementNamespace()))
                Else
                    'W tym przypadku nie nalezy do symbolu dodawać prefix'a jest w Schemacie XML dla pozycji dowolnej
                    lObjXmlElement = lObjXmlDocument.CreateElement("dtsf:" & Symbol, DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                End If
                ' An empty Nazwa leaves the element detached, although it is still returned.
                If Nazwa <> "" Then
                    lObjXmlElementItem = lObjXmlDocument.CreateElement("dtsf:NazwaPozycji", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                    ' The name is set as plain text, without CXmlTools.ToXmlString.
                    lObjXmlElementItem.InnerText = Nazwa
                    lObjXmlElement.AppendChild(lObjXmlElementItem)

                    lObjXmlElementKwotyPozycji = lObjXmlDocument.CreateElement("dtsf:KwotyPozycji", DirectCast(Parent, CSFKrsSprawozdanie).XmlGetNameSpaceURI("dtsf"))
                    XmlAppendKwoty(lObjXmlDocument, lObjXmlElementKwotyPozycji)
                    lObjXmlElement.AppendChild(lObjXmlElementKwotyPozycji)

                    lObjXmlParentElement.AppendChild(lObjXmlElement)
                End If
            Else


                ' Regular branch: amounts first, then each child in the order of Pozycje, nested
                ' under this element.
                lObjXmlElement = lObjXmlDocument.CreateElement(XmlElementQualifiedName(), XmlNamespaceURI())
                XmlAppendKwoty(lObjXmlDocument, lObjXmlElement)
                For Each lObjPozycja In Pozycje
                    lObjPozycja.XmlAppendElement(lObjXmlDocument, lObjXmlElement)
                Next lObjPozycja
                lObjXmlParentElement.AppendChild(lObjXmlElement)
            End If
            XmlAppendElement = lObjXmlElement

        End Function

    End Class


End Namespace
