' Public CApp fields created together with the instance; INetPwd starts as an empty string.
Partial Public Class CApp
    Public JpkKrPdTools As New CToolsJpk_Kr_Pd_1
    Public JpkCrdTypyDanych As New CJpkCrdTypyDanych
    Public CollCrpReports As New CCollNameValueObject
    Public INetPwd As String = ""

End Class
