''' <summary>
''' Loads test invoice data and a stylesheet from application resources. It passes both, together
''' with a resolver pre-filled with three named resource texts, to TransformFa3 and returns that
''' call's string result.
''' </summary>
Public Class CTestTransform

    Shared Function Transform() As String
        Dim lXslt As New PvXsdTools.CXsltTransformer
        Dim lResolver As New PvXsdTools.CXmlUrlResolver
        ' Each key matches the name used by the resource it maps to, so the resolver can supply
        ' that content under this name.
        lResolver.UriSources.Add("WspolneSzablonyWizualizacji_v12-0E.xsl", CApp.GetResourceFileAsString("WspolneSzablonyWizualizacji_v12-0E.xsl"))
        lResolver.UriSources.Add("KodyWalut_v1-0E.xsd", CApp.GetResourceFileAsString("KodyWalut_v1-0E.xsd"))
        lResolver.UriSources.Add("KodyKrajow_v10-0E.xsd", CApp.GetResourceFileAsString("KodyKrajow_v10-0E.xsd"))
        Dim lFa3DataAsXmlString = CApp.GetResourceFileAsString("Fa3Test.xml")
        Dim lFa3XslAsXmlString = CApp.GetResourceFileAsString("Fa3.xsl")
        Dim lHtml = lXslt.TransformFa3(lFa3DataAsXmlString, lFa3XslAsXmlString, lResolver)
        Return lHtml
    End Function
End Class
