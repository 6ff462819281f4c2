' Builds the XML form of a financial statement and saves it to a file. SaveAsXmlFile runs
' ValidateSFKrs first and stops if the result reports failure; otherwise it writes an XML
' declaration and calls XmlAppendElement. XmlAppendElement creates the root element, declares
' namespace prefixes according to TypSprawozdania, and appends the sections in a fixed order:
' header, introduction, then the optional Bilans, RZiS, ZZW, RP and additional-information
' sections. Most section writers choose an element name from TypSprawozdania together with the
' section's own type field, then hand the child items to a collection's XmlAppendElements. The
' nested P-classes write parts of the introduction, partly from MdlMain.ObjApp.Config, and the
' enums supply the type codes, where Brak = 0 marks a section as absent.
Imports torlerel.SFKrsBase.CLib

Namespace SFKrs_1_0
Partial Public Class CSFKrsSprawozdanie
    Inherits torlerel.SFKrsBase.CSFKrsBaseObject


#Region "Wypełnianie plików xml"
    ''' <summary>
    ''' Namespace declarations build up with the statement type: jin is declared for Inna, jin and
    ''' jma for Mala, and jin, jma and jmi for Mikro. For example, TypSprawozdania =
    ''' SprFinJednostkaMala (2) declares jin and jma but not jmi, and Brak declares none of the
    ''' three. The root is attached to the document only after all children are built. XmlDocument
    ''' allows a single document element, so the document passed in must not already have one, or
    ''' the final AppendChild throws.
    ''' </summary>
    Public Overrides Function XmlAppendElement(ByRef lObjXmlDocument As System.Xml.XmlDocument) As System.Xml.XmlElement
        Dim lObjXmlParentElement As System.Xml.XmlElement
        lObjXmlParentElement = lObjXmlDocument.CreateElement(XmlElementQualifiedName, XmlNamespaceURI)
        lObjXmlParentElement.SetAttribute("xmlns:xsi", XmlGetNameSpaceURI("xsi"))
        ' The three-argument overload puts schemaLocation in the XML Schema instance namespace
        ' instead of creating a plain attribute.
        lObjXmlParentElement.SetAttribute("schemaLocation", "http://www.w3.org/2001/XMLSchema-instance", XmlGetNameSpacexsiSchemaLocation)
        lObjXmlParentElement.SetAttribute("xmlns:etd", XmlGetNameSpaceURI("etd"))
        lObjXmlParentElement.SetAttribute("xmlns:dtsf", XmlGetNameSpaceURI("dtsf"))
        lObjXmlParentElement.SetAttribute("xmlns:kpkd", XmlGetNameSpaceURI("kpkd"))
        Select Case Me.TypSprawozdania
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                lObjXmlParentElement.SetAttribute("xmlns:jin", XmlGetNameSpaceURI("jin"))
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
                lObjXmlParentElement.SetAttribute("xmlns:jin", XmlGetNameSpaceURI("jin"))
                lObjXmlParentElement.SetAttribute("xmlns:jma", XmlGetNameSpaceURI("jma"))
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                lObjXmlParentElement.SetAttribute("xmlns:jin", XmlGetNameSpaceURI("jin"))
                lObjXmlParentElement.SetAttribute("xmlns:jma", XmlGetNameSpaceURI("jma"))
                lObjXmlParentElement.SetAttribute("xmlns:jmi", XmlGetNameSpaceURI("jmi"))
        End Select
        lObjXmlParentElement.SetAttribute("xmlns:tns", XmlGetNameSpaceURITns)
        ' The header and introduction are written unconditionally. The remaining sections depend
        ' on their type fields.
        Me.AppendNaglowekAsXml(lObjXmlDocument, lObjXmlParentElement)
        Me.AppendWprowadzenieAsXml(lObjXmlDocument, lObjXmlParentElement)
        ' A section whose type field is Brak (0) is skipped entirely. TypRP uses
        ' eMetodaRachunkuPrzeplywow, while the other section types use eTypSprawozdania.
        If Not (Me.TypBilansu = CSFKrsSprawozdanie.eTypSprawozdania.Brak) Then Me.AppendBilansAsXml(lObjXmlDocument, lObjXmlParentElement)
        If Not (Me.TypRZiS = CSFKrsSprawozdanie.eTypSprawozdania.Brak) Then Me.AppendRZiSAsXml(lObjXmlDocument, lObjXmlParentElement)
        If Not (Me.TypZZW = CSFKrsSprawozdanie.eTypSprawozdania.Brak) Then Me.AppendZZWAsXml(lObjXmlDocument, lObjXmlParentElement)
        If Not (Me.TypRP = CSFKrsSprawozdanie.eMetodaRachunkuPrzeplywow.Brak) Then Me.AppendRPAsXml(lObjXmlDocument, lObjXmlParentElement)
        ' Additional information is written only when at least one item exists. ValidateSFKrs
        ' reports an empty collection as an error.
        If Me.DodatkoweInformacje.Count > 0 Then Me.AppendDodatkoweInformacjeAsXml(lObjXmlDocument, lObjXmlParentElement)
        ' Appending the finished root last means the whole subtree goes into the document in one
        ' step.
        lObjXmlDocument.AppendChild(lObjXmlParentElement)
        Return lObjXmlParentElement
    End Function

    ''' <summary>
    ''' The wrapper name comes from TypInfoDod, and Mikro gets a differently named element.
    ''' ValidateSFKrs rejects TypInfoDod = Brak before SaveAsXmlFile reaches this method, so on that
    ''' path one of the three cases always creates the wrapper.
    ''' </summary>
    Private Sub AppendDodatkoweInformacjeAsXml(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
        Dim lObjXmlElement As System.Xml.XmlElement = Nothing
        Dim lObjXmlElement_Child As System.Xml.XmlElement = Nothing
        Select Case Me.TypInfoDod
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                lObjXmlElement = lObjXmlDocument.CreateElement("tns:DodatkoweInformacjeIObjasnieniaJednostkaInna", XmlGetNameSpaceURITns)
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
                lObjXmlElement = lObjXmlDocument.CreateElement("tns:DodatkoweInformacjeIObjasnieniaJednostkaMala", XmlGetNameSpaceURITns)
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                lObjXmlElement = lObjXmlDocument.CreateElement("tns:InformacjeUzupelniajaceDoBilansuJednostkaMikro", XmlGetNameSpaceURITns)
        End Select
        Me.DodatkoweInformacje.XmlAppendElements(lObjXmlDocument, lObjXmlElement)

        'informacja dodatkowa dotyczaca podatku dochodowego
        If Me.TypIDPD = CSFKrsSprawozdanie.eTypIDPD.JednostkaInna Then
            lObjXmlElement_Child = lObjXmlDocument.CreateElement("tns:InformacjaDodatkowaDotyczacaPodatkuDochodowego", XmlGetNameSpaceURITns)
            Me.PozycjeIDPD.XmlAppendElements(lObjXmlDocument, lObjXmlElement_Child)
            lObjXmlElement.AppendChild(lObjXmlElement_Child)
        End If

        lObjXmlParentElement.AppendChild(lObjXmlElement)
    End Sub

    ''' <summary>
    ''' A full-size (Inna) statement always uses the plain introduction element name, whatever
    ''' WprTypWprowadzenia holds. For smaller statements the name follows WprTypWprowadzenia: for
    ''' example, TypSprawozdania Mala with WprTypWprowadzenia Mikro gives
    ''' InformacjeOgolneJednostkaMikro.
    ''' </summary>
    Private Sub AppendWprowadzenieAsXml(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
        Dim lObjXmlElement As System.Xml.XmlElement = Nothing
        Select Case Me.TypSprawozdania
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                lObjXmlElement = lObjXmlDocument.CreateElement("tns:WprowadzenieDoSprawozdaniaFinansowego", XmlGetNameSpaceURITns)
            Case Else
                Select Case Me.WprTypWprowadzenia
                    Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                        lObjXmlElement = lObjXmlDocument.CreateElement("tns:WprowadzenieDoSprawozdaniaFinansowegoJednostkaInna", XmlGetNameSpaceURITns)
                    Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
                        lObjXmlElement = lObjXmlDocument.CreateElement("tns:WprowadzenieDoSprawozdaniaFinansowegoJednostkaMala", XmlGetNameSpaceURITns)
                    Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                        lObjXmlElement = lObjXmlDocument.CreateElement("tns:InformacjeOgolneJednostkaMikro", XmlGetNameSpaceURITns)
                End Select
        End Select
        ' The content writer receives the new wrapper as its parent, so P_1 to P_9 end up inside
        ' it.
        Me.AppendWprowadzenieXXAsXml(lObjXmlDocument, lObjXmlElement)
        lObjXmlParentElement.AppendChild(lObjXmlElement)
    End Sub
    ''' <summary>
    ''' Children are written in a fixed order: P_1, P_3, P_4, P_5, P_6, then P_7 with the user
    ''' positions, then P_9. WprTypWprowadzenia decides which variant of P_4, P_6 and P_7 is used.
    ''' </summary>
    Private Sub AppendWprowadzenieXXAsXml(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
        Dim lObjElement As System.Xml.XmlElement = Nothing
        Dim lObjElement1 As System.Xml.XmlElement = Nothing
        Me.WprP1.XmlAppendElement(lObjXmlDocument, lObjXmlParentElement)

        'P_3
        lObjElement = lObjXmlDocument.CreateElement("tns:P_3", XmlGetNameSpaceURITns)
        '3A
        lObjElement1 = lObjXmlDocument.CreateElement("dtsf:DataOd", XmlGetNameSpaceURI("dtsf"))
        ' The format string gives a four-digit year, two-digit month and two-digit day joined by
        ' hyphens. Uppercase MM means months; lowercase mm would mean minutes.
        lObjElement1.InnerText = Format(Me.WprP3_DataOd, "yyyy-MM-dd")
        lObjElement.AppendChild(lObjElement1)
        '3B
        lObjElement1 = lObjXmlDocument.CreateElement("dtsf:DataDo", XmlGetNameSpaceURI("dtsf"))
        lObjElement1.InnerText = Format(Me.WprP3_DataDo, "yyyy-MM-dd")
        lObjElement.AppendChild(lObjElement1)
        lObjXmlParentElement.AppendChild(lObjElement)


        ' With the Inna introduction, P_4 is a boolean: only CApp.YesNo.Yes gives "true", and any
        ' other value gives "false". Other introductions convert WprP4_MaMi through
        ' CXmlTools.ToXmlString.
        Select Case Me.WprTypWprowadzenia
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                lObjElement = lObjXmlDocument.CreateElement("tns:P_4", XmlGetNameSpaceURITns)
                lObjElement.InnerText = IIf(Me.WprP4_In = CApp.YesNo.Yes, "true", "false")
                lObjXmlParentElement.AppendChild(lObjElement)
            Case Else
                lObjElement = lObjXmlDocument.CreateElement("tns:P_4", XmlGetNameSpaceURITns)
                lObjElement.InnerText = CXmlTools.ToXmlString(Me.WprP4_MaMi)
                lObjXmlParentElement.AppendChild(lObjElement)
        End Select

        Me.WprP5.XmlAppendElement(lObjXmlDocument, lObjXmlParentElement)

        ' Each introduction form has its own P_6 object. CSFKrsP6_In writes nothing unless its A
        ' flag is Yes.
        Select Case Me.WprTypWprowadzenia
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                Me.WprP6_In.XmlAppendElement(lObjXmlDocument, lObjXmlParentElement)
            Case Else
                Me.WprP6_MaMi.XmlAppendElement(lObjXmlDocument, lObjXmlParentElement)
        End Select

        ' The Inna introduction adds P_7 and the user positions. P_9 is added only when the
        ' statement itself is Mala or Mikro, that is, a smaller unit that chose the full
        ' introduction. Other introductions get only the user positions, with no P_7 or P_9.
        Select Case Me.WprTypWprowadzenia
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                WprP7_In.XmlAppendElement(lObjXmlDocument, lObjXmlParentElement)
                Me.WprPozycjeUzytkownika.XmlAppendElements(lObjXmlDocument, lObjXmlParentElement)
                ' Or does not short-circuit, so both comparisons are always evaluated. Both are
                ' plain enum checks without side effects.
                If Me.TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala Or Me.TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro Then
                    lObjElement = lObjXmlDocument.CreateElement("tns:P_9", XmlGetNameSpaceURITns)
                    lObjElement.InnerText = CXmlTools.ToXmlString(Me.WprP9)
                    lObjXmlParentElement.AppendChild(lObjElement)
                End If
            Case Else
                Me.WprPozycjeUzytkownika.XmlAppendElements(lObjXmlDocument, lObjXmlParentElement)
        End Select
    End Sub

    ''' <summary>
    ''' The header holds the period start and end dates and the preparation date in the dtsf
    ''' namespace. It then adds the statement code and variant under the prefix returned by
    ''' XMLGetNamespaceTypSpr.
    ''' </summary>
    Private Sub AppendNaglowekAsXml(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
        Dim lObjElement As System.Xml.XmlElement = Nothing
        Dim lObjElement1 As System.Xml.XmlElement = Nothing
        lObjElement = lObjXmlDocument.CreateElement("tns:Naglowek", XmlGetNameSpaceURITns)

        lObjElement1 = lObjXmlDocument.CreateElement("dtsf:OkresOd", XmlGetNameSpaceURI("dtsf"))
        lObjElement1.InnerText = Format(Me.DataOd, "yyyy-MM-dd")
        lObjElement.AppendChild(lObjElement1)
        lObjElement1 = lObjXmlDocument.CreateElement("dtsf:OkresDo", XmlGetNameSpaceURI("dtsf"))
        lObjElement1.InnerText = Format(Me.DataDo, "yyyy-MM-dd")
        lObjElement.AppendChild(lObjElement1)
        lObjElement1 = lObjXmlDocument.CreateElement("dtsf:DataSporzadzenia", XmlGetNameSpaceURI("dtsf"))
        lObjElement1.InnerText = Format(Me.DataSporzadzenia, "yyyy-MM-dd")
        lObjElement.AppendChild(lObjElement1)

        ' The same prefix string is used for the qualified name and for the namespace lookup,
        ' which keeps the element's prefix and namespace URI consistent.
        lObjElement1 = lObjXmlDocument.CreateElement(Me.XMLGetNamespaceTypSpr & ":KodSprawozdania", XmlGetNameSpaceURI(Me.XMLGetNamespaceTypSpr))
        lObjElement1.InnerText = Me.KodSprawozdaniaValue
        ' kodSystemowy and wersjaSchemy are written as unqualified attributes on the code element,
        ' alongside its text value.
        lObjElement1.SetAttribute("kodSystemowy", Me.KodSprKodSystemowy)
        lObjElement1.SetAttribute("wersjaSchemy", Me.KodSprWersjaSchemy)
        lObjElement.AppendChild(lObjElement1)

        lObjElement1 = lObjXmlDocument.CreateElement(Me.XMLGetNamespaceTypSpr & ":WariantSprawozdania", XmlGetNameSpaceURI(Me.XMLGetNamespaceTypSpr))
        lObjElement1.InnerText = Me.WariantSprawozdania
        lObjElement.AppendChild(lObjElement1)

        lObjXmlParentElement.AppendChild(lObjElement)
    End Sub

    ''' <summary>
    ''' The outer name is RachPrzeplywow only for Inna statements; every other TypSprawozdania value
    ''' gets RachPrzeplywowJednostkaInna. Inside it, an inner element named after the method holds
    ''' the items.
    ''' </summary>
    Private Sub AppendRPAsXml(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
        Dim lObjElement As System.Xml.XmlElement
        Dim lObjElement1 As System.Xml.XmlElement = Nothing
        Dim lStrName As String = ""

        Select Case Me.TypSprawozdania
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                lStrName = "RachPrzeplywow"
            Case Else
                lStrName = "RachPrzeplywowJednostkaInna"
        End Select

        lObjElement = lObjXmlDocument.CreateElement("tns:" & lStrName, XmlGetNameSpaceURITns)

        ' XmlAppendElement calls this method only when TypRP is not Brak, so on that path one of
        ' the two cases always creates the inner element.
        Select Case Me.TypRP
            Case CSFKrsSprawozdanie.eMetodaRachunkuPrzeplywow.Bezposrednia
                lObjElement1 = lObjXmlDocument.CreateElement(Me.XMLGetNamespaceRP & ":PrzeplywyBezp", XmlGetNameSpaceURI(Me.XMLGetNamespaceRP))
            Case CSFKrsSprawozdanie.eMetodaRachunkuPrzeplywow.Posrednia
                lObjElement1 = lObjXmlDocument.CreateElement(Me.XMLGetNamespaceRP & ":PrzeplywyPosr", XmlGetNameSpaceURI(Me.XMLGetNamespaceRP))
        End Select
        ' Items go into the method-specific inner element, not directly into the outer element.
        Me.PozycjeRP.XmlAppendElements(lObjXmlDocument, lObjElement1)
        lObjElement.AppendChild(lObjElement1)

        lObjXmlParentElement.AppendChild(lObjElement)
    End Sub

    ''' <summary>
    ''' The name depends only on TypSprawozdania: ZestZmianWKapitale for Inna, and
    ''' ZestZmianWKapitaleJednostkaInna otherwise. TypZZW only decides whether this method is
    ''' called.
    ''' </summary>
    Private Sub AppendZZWAsXml(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
        Dim lStrName As String = ""
        Select Case Me.TypSprawozdania
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                lStrName = "ZestZmianWKapitale"
            Case Else
                lStrName = "ZestZmianWKapitaleJednostkaInna"
        End Select
        Dim lObjElement As System.Xml.XmlElement = lObjXmlDocument.CreateElement("tns:" & lStrName, XmlGetNameSpaceURITns)
        Me.PozycjeZZW.XmlAppendElements(lObjXmlDocument, lObjElement)
        lObjXmlParentElement.AppendChild(lObjElement)
    End Sub

    ''' <summary>
    ''' TypSprawozdania sets which RZiS forms are allowed. Inna always gets "RZiS", Mala picks
    ''' between the Inna and Mala forms by TypRZiS, and Mikro can use any of the three. For example,
    ''' Mikro with TypRZiS Mala gives RZiSJednostkaMala.
    ''' </summary>
    Private Sub AppendRZiSAsXml(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
        Dim lObjElement As System.Xml.XmlElement = Nothing
        Dim lObjElement1 As System.Xml.XmlElement = Nothing
        Dim lStrName As String = ""

        Select Case Me.TypSprawozdania
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                lStrName = "RZiS"
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
                Select Case Me.TypRZiS
                    Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                        lStrName = "RZiSJednostkaInna"
                    Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
                        lStrName = "RZiSJednostkaMala"
                End Select
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                Select Case Me.TypRZiS
                    Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                        lStrName = "RZiSJednostkaInna"
                    Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
                        lStrName = "RZiSJednostkaMala"
                    Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                        lStrName = "RZiSJednostkaMikro"
                End Select
        End Select
        lObjElement = lObjXmlDocument.CreateElement("tns:" & lStrName, XmlGetNameSpaceURITns)

        ' Only Kalkulacyjny and Porownawczy create a wrapper element. Uniwersalny and Brak leave
        ' lObjElement1 as Nothing.
        Select Case Me.WariantRZiS
            Case CSFKrsSprawozdanie.eWariantRZiS.Kalkulacyjny
                lObjElement1 = lObjXmlDocument.CreateElement(Me.XMLGetNamespaceRZiS & ":RZiSKalk", XmlGetNameSpaceURI(Me.XMLGetNamespaceRZiS))
            Case CSFKrsSprawozdanie.eWariantRZiS.Porownawczy
                lObjElement1 = lObjXmlDocument.CreateElement(Me.XMLGetNamespaceRZiS & ":RZiSPor", XmlGetNameSpaceURI(Me.XMLGetNamespaceRZiS))
        End Select

        ' Without a wrapper, the items go straight into the RZiS element. For example, WariantRZiS
        ' = Uniwersalny (1) places them directly under the element named in lStrName.
        If Not IsNothing(lObjElement1) Then
            Me.PozycjeRZiS.XmlAppendElements(lObjXmlDocument, lObjElement1)
            lObjElement.AppendChild(lObjElement1)
        Else
            Me.PozycjeRZiS.XmlAppendElements(lObjXmlDocument, lObjElement)
        End If

        lObjXmlParentElement.AppendChild(lObjElement)
    End Sub

    ''' <summary>
    ''' The naming follows the same rules as RZiS. Inna always gets "Bilans", Mala picks between the
    ''' Inna and Mala forms, and Mikro picks any of the three according to TypBilansu.
    ''' </summary>
    Private Sub AppendBilansAsXml(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
        Dim lStrName As String = ""
        Select Case Me.TypSprawozdania
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                lStrName = "Bilans"
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
                Select Case Me.TypBilansu
                    Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                        lStrName = "BilansJednostkaInna"
                    Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
                        lStrName = "BilansJednostkaMala"
                End Select
            Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                Select Case Me.TypBilansu
                    Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                        lStrName = "BilansJednostkaInna"
                    Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMala
                        lStrName = "BilansJednostkaMala"
                    Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaMikro
                        lStrName = "BilansJednostkaMikro"
                End Select
        End Select
        Dim lObjElement As System.Xml.XmlElement = lObjXmlDocument.CreateElement("tns:" & lStrName, XmlGetNameSpaceURITns)
        ' All balance positions are appended directly under the chosen element, with no variant
        ' wrapper.
        Me.PozycjeBilansu.XmlAppendElements(lObjXmlDocument, lObjElement)
        lObjXmlParentElement.AppendChild(lObjElement)
    End Sub

    ''' <summary>
    ''' The base checks run first, then every check here runs independently. The result therefore
    ''' collects all missing parts instead of stopping at the first one. The RP and ZZW types are
    ''' not checked, because XmlAppendElement simply skips those sections when they are Brak.
    ''' </summary>
    Public Overrides Sub ValidateSFKrs(ByRef lObjRet As CRet)
        Call MyBase.ValidateSFKrs(lObjRet)
        If Me.WprTypWprowadzenia = CSFKrsSprawozdanie.eTypSprawozdania.Brak Then lObjRet.AddInfoItemBlad("Brak wprowadzenia do sprawozdania!")
        If Me.TypBilansu = CSFKrsSprawozdanie.eTypSprawozdania.Brak Then lObjRet.AddInfoItemBlad("Brak bilansu!")
        If Me.TypRZiS = CSFKrsSprawozdanie.eTypSprawozdania.Brak Then lObjRet.AddInfoItemBlad("Brak rachunku zysków i strat!")
        If Me.TypInfoDod = CSFKrsSprawozdanie.eTypSprawozdania.Brak Then lObjRet.AddInfoItemBlad("Brak informacji dodatkowych!")

        ' Company data from the shared configuration is validated into the same result object, so
        ' its errors also block saving.
        MdlMain.ObjApp.Config.ValidateFirma(lObjRet)

        If Me.DodatkoweInformacje.Count = 0 Then
            lObjRet.AddInfoItemBlad("Informacje dodatkowe są obowiązkowe!")
        End If

        ' The income-tax block is required only for Inna statements. For Mala and Mikro, TypIDPD =
        ' Brak passes.
        If Me.TypIDPD = CSFKrsSprawozdanie.eTypIDPD.Brak And Me.TypSprawozdania = CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna Then
            lObjRet.AddInfoItemBlad("Brak informacji dodatkowej dotyczącej podatku dochodowego!")
        End If

    End Sub

    ''' <summary>
    ''' If the validation result reports failure, that result is returned and no file is written. If
    ''' saving throws, the exception message becomes a new failed result, which replaces the items
    ''' collected during validation. Otherwise the validation result is returned.
    ''' </summary>
    Public Function SaveAsXmlFile(ByVal lStrFileNameAndPath As String) As CRet
        Dim lObjRet As New CRet
        Dim lObjXmlDoc As New System.Xml.XmlDocument
        Dim lObjXmlElement As System.Xml.XmlElement

        Call Me.ValidateSFKrs(lObjRet)
        If lObjRet.BResult = False Then Return lObjRet

        Dim lStr_CodeEncoding As String = "utf-8"
        ' The declaration is appended before the root, so it comes first in the saved file. It
        ' declares version 1.0, utf-8 encoding and standalone "no".
        Call lObjXmlDoc.AppendChild(lObjXmlDoc.CreateXmlDeclaration("1.0", lStr_CodeEncoding, "no"))

        ' XmlAppendElement attaches the root to the document itself, so the document is complete
        ' before Save.
        lObjXmlElement = Me.XmlAppendElement(lObjXmlDoc)
        Try
            ' Only the save step is inside Try. Errors raised while building the tree above are
            ' not turned into a CRet.
            lObjXmlDoc.Save(lStrFileNameAndPath)
        Catch ex As System.Exception
            lObjRet = New CRet(False, ex.Message)
        End Try
        Return lObjRet
    End Function

#End Region

    ''' <summary>
    ''' Writes P_1 (entity identity). P_1A holds the name and seat and P_1B the address. For the
    ''' Inna introduction, P_1C lists PKD codes, P_1D holds the NIP and P_1E the KRS number. Other
    ''' introductions use P_1C for the NIP and P_1D for the KRS number, with no PKD list.
    ''' </summary>
    Public Class CSFKrsP1
        Inherits CSFKrsSimpleXmlElement

        Public NazwaSiedziba As TNazwaSiedziba
        Public Adres As TAdresZOpcZagranicznym
        Public Pkd As String
        Public IdentyfikatorPodmiotu As String

        Public Sub New(ByVal lObjSprawozdanie As CSFKrsSprawozdanie)
            MyBase.New(lObjSprawozdanie)
            NazwaSiedziba = New TNazwaSiedziba(Sprawozdanie)
            Adres = New TAdresZOpcZagranicznym(Sprawozdanie)
            ' Pkd and IdentyfikatorPodmiotu are copied from the configuration when the object is
            ' created, so later configuration changes do not reach them. NIP and KRS in
            ' XmlAppendElement are read from the configuration at write time instead.
            Pkd = MdlMain.ObjApp.Config.FirmaPkd
            IdentyfikatorPodmiotu = MdlMain.ObjApp.Config.FirmaKrs
        End Sub

        Public Overrides Sub XmlAppendElement(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
            Dim lObjElement As System.Xml.XmlElement = lObjXmlDocument.CreateElement("tns:P_1", Sprawozdanie.XmlGetNameSpaceURITns)
            Dim lObjElement1 As System.Xml.XmlElement = lObjXmlDocument.CreateElement("tns:P_1A", Sprawozdanie.XmlGetNameSpaceURITns)
            NazwaSiedziba.XmlAppendElement(lObjXmlDocument, lObjElement1)
            lObjElement.AppendChild(lObjElement1)
            lObjElement1 = lObjXmlDocument.CreateElement("tns:P_1B", Sprawozdanie.XmlGetNameSpaceURITns)
            Adres.XmlAppendElement(lObjXmlDocument, lObjElement1)
            lObjElement.AppendChild(lObjElement1)
            Dim lObjElement2 As System.Xml.XmlElement
            Select Case Sprawozdanie.WprTypWprowadzenia
                Case CSFKrsSprawozdanie.eTypSprawozdania.SprFinJednostkaInna
                    lObjElement1 = lObjXmlDocument.CreateElement("tns:P_1C", Sprawozdanie.XmlGetNameSpaceURITns)
                    ' Pkd is a semicolon-separated list. For example, "a; ;b" splits into three
                    ' parts, and the blank middle part is skipped. Non-blank parts are written
                    ' untrimmed, so " b" keeps its leading space. An empty Pkd gives one empty
                    ' part, which produces a P_1C with no KodPKD children.
                    Dim lTbPkd() As String = Split(Pkd, ";")
                    Dim i As Integer
                    For i = lTbPkd.GetLowerBound(0) To lTbPkd.GetUpperBound(0)
                        If Trim(lTbPkd(i)) <> "" Then
                            lObjElement2 = lObjXmlDocument.CreateElement("dtsf:KodPKD", Sprawozdanie.XmlGetNameSpaceURI("dtsf"))
                            lObjElement2.InnerText = lTbPkd(i)
                            lObjElement1.AppendChild(lObjElement2)
                        End If
                    Next
                    lObjElement.AppendChild(lObjElement1)
                    lObjElement2 = lObjXmlDocument.CreateElement("tns:P_1D", Sprawozdanie.XmlGetNameSpaceURITns)
                    lObjElement2.InnerText = MdlMain.ObjApp.Config.FirmaNip
                    lObjElement.AppendChild(lObjElement2)
                    lObjElement2 = lObjXmlDocument.CreateElement("tns:P_1E", Sprawozdanie.XmlGetNameSpaceURITns)
                    lObjElement2.InnerText = MdlMain.ObjApp.Config.FirmaKrs
                    lObjElement.AppendChild(lObjElement2)
                Case Else
                    lObjElement2 = lObjXmlDocument.CreateElement("tns:P_1C", Sprawozdanie.XmlGetNameSpaceURITns)
                    lObjElement2.InnerText = MdlMain.ObjApp.Config.FirmaNip
                    lObjElement.AppendChild(lObjElement2)
                    lObjElement2 = lObjXmlDocument.CreateElement("tns:P_1D", Sprawozdanie.XmlGetNameSpaceURITns)
                    lObjElement2.InnerText = MdlMain.ObjApp.Config.FirmaKrs
                    lObjElement.AppendChild(lObjElement2)
            End Select
            lObjXmlParentElement.AppendChild(lObjElement)
        End Sub
    End Class

    ''' <summary>
    ''' Writes P_5 from two Yes/No flags and a text field. P_5C is written only when B is No. With
    ''' the constructor defaults, the output is P_5A false, P_5B false and an empty P_5C.
    ''' </summary>
    Public Class CSFKrsP5
        Inherits CSFKrsSimpleXmlElement

        Public A As CApp.YesNo
        Public B As CApp.YesNo
        Public C As String

        Public Sub New(ByVal lObjSprawozdanie As CSFKrsSprawozdanie)
            MyBase.New(lObjSprawozdanie)
            A = CApp.YesNo.No
            B = CApp.YesNo.No
            C = ""
        End Sub

        Public Overrides Sub XmlAppendElement(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
            Dim lObjElement1 As System.Xml.XmlElement
            Dim lObjElement As System.Xml.XmlElement = lObjXmlDocument.CreateElement("tns:P_5", Sprawozdanie.XmlGetNameSpaceURITns)
            lObjElement1 = lObjXmlDocument.CreateElement("tns:P_5A", Sprawozdanie.XmlGetNameSpaceURITns)
            ' Only CApp.YesNo.Yes maps to "true". Any other value maps to "false".
            lObjElement1.InnerText = IIf(A = CApp.YesNo.Yes, "true", "false")
            lObjElement.AppendChild(lObjElement1)
            lObjElement1 = lObjXmlDocument.CreateElement("tns:P_5B", Sprawozdanie.XmlGetNameSpaceURITns)
            lObjElement1.InnerText = IIf(B = CApp.YesNo.Yes, "true", "false")
            lObjElement.AppendChild(lObjElement1)
            If B = CApp.YesNo.No Then
                lObjElement1 = lObjXmlDocument.CreateElement("tns:P_5C", Sprawozdanie.XmlGetNameSpaceURITns)
                lObjElement1.InnerText = C
                lObjElement.AppendChild(lObjElement1)
            End If
            lObjXmlParentElement.AppendChild(lObjElement)
        End Sub
    End Class

    ''' <summary>
    ''' The whole P_6 element is omitted unless A is Yes. When it is written, P_6A is therefore
    ''' always "true" and P_6B carries the text in B.
    ''' </summary>
    Public Class CSFKrsP6_In
        Inherits CSFKrsSimpleXmlElement

        Public A As CApp.YesNo
        Public B As String

        Public Sub New(ByVal lObjSprawozdanie As CSFKrsSprawozdanie)
            MyBase.New(lObjSprawozdanie)
            A = CApp.YesNo.No
            B = ""
        End Sub

        Public Overrides Sub XmlAppendElement(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
            If A = CApp.YesNo.Yes Then
                Dim lObjElement1 As System.Xml.XmlElement
                Dim lObjElement As System.Xml.XmlElement = lObjXmlDocument.CreateElement("tns:P_6", Sprawozdanie.XmlGetNameSpaceURITns)
                lObjElement1 = lObjXmlDocument.CreateElement("tns:P_6A", Sprawozdanie.XmlGetNameSpaceURITns)
                lObjElement1.InnerText = IIf(A = CApp.YesNo.Yes, "true", "false")
                lObjElement.AppendChild(lObjElement1)
                If A = CApp.YesNo.Yes Then
                    lObjElement1 = lObjXmlDocument.CreateElement("tns:P_6B", Sprawozdanie.XmlGetNameSpaceURITns)
                    lObjElement1.InnerText = B
                    lObjElement.AppendChild(lObjElement1)
                End If
                lObjXmlParentElement.AppendChild(lObjElement)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Always writes P_6 with three text children, P_6A to P_6C. Empty strings, the constructor
    ''' defaults, give empty elements rather than missing ones.
    ''' </summary>
    Public Class CSFKrsP6_MaMi
        Inherits CSFKrsSimpleXmlElement

        Public A As String
        Public B As String
        Public C As String

        Public Sub New(ByVal lObjSprawozdanie As CSFKrsSprawozdanie)
            MyBase.New(lObjSprawozdanie)
            A = ""
            B = ""
            C = ""
        End Sub

        Public Overrides Sub XmlAppendElement(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
            Dim lObjElement1 As System.Xml.XmlElement
            Dim lObjElement As System.Xml.XmlElement = lObjXmlDocument.CreateElement("tns:P_6", Sprawozdanie.XmlGetNameSpaceURITns)
            lObjElement1 = lObjXmlDocument.CreateElement("tns:P_6A", Sprawozdanie.XmlGetNameSpaceURITns)
            lObjElement1.InnerText = A
            lObjElement.AppendChild(lObjElement1)
            lObjElement1 = lObjXmlDocument.CreateElement("tns:P_6B", Sprawozdanie.XmlGetNameSpaceURITns)
            lObjElement1.InnerText = B
            lObjElement.AppendChild(lObjElement1)
            lObjElement1 = lObjXmlDocument.CreateElement("tns:P_6C", Sprawozdanie.XmlGetNameSpaceURITns)
            lObjElement1.InnerText = C
            lObjElement.AppendChild(lObjElement1)
            lObjXmlParentElement.AppendChild(lObjElement)
        End Sub
    End Class

    ''' <summary>
    ''' Always writes P_7 with four text children, P_7A to P_7D. Empty strings give empty elements.
    ''' </summary>
    Public Class CSFKrsP7_In
        Inherits CSFKrsSimpleXmlElement

        Public A As String
        Public B As String
        Public C As String
        Public D As String

        Public Sub New(ByVal lObjSprawozdanie As CSFKrsSprawozdanie)
            MyBase.New(lObjSprawozdanie)
            A = ""
            B = ""
            C = ""
            D = ""
        End Sub

        Public Overrides Sub XmlAppendElement(ByRef lObjXmlDocument As System.Xml.XmlDocument, ByRef lObjXmlParentElement As System.Xml.XmlElement)
            Dim lObjElement1 As System.Xml.XmlElement
            Dim lObjElement As System.Xml.XmlElement = lObjXmlDocument.CreateElement("tns:P_7", Sprawozdanie.XmlGetNameSpaceURITns)
            lObjElement1 = lObjXmlDocument.CreateElement("tns:P_7A", Sprawozdanie.XmlGetNameSpaceURITns)
            lObjElement1.InnerText = A
            lObjElement.AppendChild(lObjElement1)
            lObjElement1 = lObjXmlDocument.CreateElement("tns:P_7B", Sprawozdanie.XmlGetNameSpaceURITns)
            lObjElement1.InnerText = B
            lObjElement.AppendChild(lObjElement1)
            lObjElement1 = lObjXmlDocument.CreateElement("tns:P_7C", Sprawozdanie.XmlGetNameSpaceURITns)
            lObjElement1.InnerText = C
            lObjElement.AppendChild(lObjElement1)
            lObjElement1 = lObjXmlDocument.CreateElement("tns:P_7D", Sprawozdanie.XmlGetNameSpaceURITns)
            lObjElement1.InnerText = D
            lObjElement.AppendChild(lObjElement1)
            lObjXmlParentElement.AppendChild(lObjElement)
        End Sub
    End Class

    Public Enum EWersjaSchemy As Integer
        Schema_1_2 = 2
        Schema_1_3 = 3
    End Enum

    Public Enum eAktywaPasywa As Integer
        A = 0
        P = 1
    End Enum

    ''' <summary>
    ''' Brak (0) makes XmlAppendElement skip the RP section. The other two values select the
    ''' PrzeplywyBezp or PrzeplywyPosr inner element.
    ''' </summary>
    Public Enum eMetodaRachunkuPrzeplywow As Integer
        Brak = 0
        Bezposrednia = 1
        Posrednia = 2
    End Enum

    ''' <summary>
    ''' Lists the five prefixes that every root element declares. The unit-specific prefixes jin,
    ''' jma and jmi are not listed here.
    ''' </summary>
    Public Enum eNamespace As Integer
        xsi = 0
        tns = 1
        etd = 2
        dtsf = 3
        kpkd = 4
    End Enum

    ''' <summary>
    ''' Only JednostkaInna causes the income-tax block to be written. Brak is accepted by validation
    ''' except for Inna statements.
    ''' </summary>
    Public Enum eTypIDPD As Integer
        Brak = 0
        JednostkaInna = 1
    End Enum

    ''' <summary>
    ''' Brak (0) marks a section as absent wherever this enum types a section field. The values rise
    ''' from Inna to Mikro, matching the cumulative namespace declarations on the root.
    ''' </summary>
    Public Enum eTypSprawozdania As Integer
        Brak = 0
        SprFinJednostkaInna = 1
        SprFinJednostkaMala = 2
        SprFinJednostkaMikro = 3
    End Enum

    Public Enum eTypZZW As Integer
        Brak = 0
        JednostkaInna = 1
    End Enum

    Public Enum eWaluta As Integer
        Zlote = 1
        Tysiace = 2
    End Enum

    Public Enum eWariantIDPD As Integer
        Prosty = 1
        Rozszerzony = 2
    End Enum

    ''' <summary>
    ''' Only Kalkulacyjny and Porownawczy produce an RZiS wrapper element. Brak and Uniwersalny put
    ''' the items directly under the RZiS element.
    ''' </summary>
    Public Enum eWariantRZiS As Integer
        Brak = 0
        Uniwersalny = 1
        Kalkulacyjny = 2
        Porownawczy = 3
    End Enum

    Public Enum eWersjaRZiS As Integer
        Ustawa = 1
        WersjaGo = 2
        WersjaSp = 3
    End Enum
End Class



End Namespace
