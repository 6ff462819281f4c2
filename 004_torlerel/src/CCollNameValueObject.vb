''' <summary>
''' Values kept under unique names in the order added: read by name (Nothing for a name not
''' there, and set by name), by position from 0, and tested with Contains.
''' </summary>
Public Class CCollNameValueObject
    Inherits System.Collections.Specialized.OrderedDictionary
End Class
