Imports PvXsdTools

''' <summary>
''' Code lists read from the schemas embedded in this assembly.
''' </summary>
Public Class CResources

    ''' <summary>
    ''' The VAT rate symbols of a KSeF FA(3) invoice (simple type TStawkaPodatku of the embedded
    ''' Fa3.xsd), each with its description. Nothing when the schema cannot be read.
    ''' </summary>
    Public Shared Function Fa3_StawkiPodatku() As System.Collections.Specialized.NameValueCollection
        Dim lObjXsd As New Xml.XmlDocument
        Try
            lObjXsd.LoadXml(ObjApp.LoadResourceFile("Fa3.xsd"))
        Catch ex As Exception
            Return Nothing
        End Try
        Return New CXsdTypeViewer().GetCollXsdTypeRestrictions(lObjXsd, "xsd", "simpleType", "TStawkaPodatku")
    End Function

End Class
