' Abstract base for a KodFormularza XML string element that carries default wersjaSchemy and
' kodSystemowy attributes.
Namespace JPK3
Public MustInherit Class CBaseKodFormularza
    Inherits torlerel.PVXML.CXmlElementString
    Public wersjaSchemy As New torlerel.JPK.CJpkElementAttrib("wersjaSchemy", "1-0")
    Public kodSystemowy As New torlerel.JPK.CJpkElementAttrib("kodSystemowy", "JPK_VAT (1)")

    ''' <summary>
    ''' The element name is always KodFormularza; callers supply only its text value and namespace.
    ''' </summary>
    Public Sub New(lStrValue As String, lStrNamespace As String)
        MyBase.New("KodFormularza", lStrValue, lStrNamespace)

    End Sub
End Class
End Namespace
