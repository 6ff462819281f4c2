''' <summary>
''' Account settlements report RozrKonta, built entirely by the shared base class.
''' </summary>
Public Class CReportRozrachunkiKonta
  Inherits CBaseReportRozrachunkiKontaKs

  Public Sub New(ByVal lObjItem As CKonto)
    MyBase.New("RozrKonta", lObjItem)
  End Sub
End Class
