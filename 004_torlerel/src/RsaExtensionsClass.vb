''' <summary>
''' Declares an empty public class that has no members or behavior yet.
''' </summary>
Public Class RsaExtensionsClass
End Class
