''' <summary>
''' Adds a byte-array column QrCodeWww to the base report's tbPozycjeSlownikow table and fills every
''' row with one QR image built from the license owner's INetUserLoginUrl.
''' </summary>
Public Class CReportPozycjeSlownikaELVONIXInd
  Inherits CBaseReportPozycjeSlownika

  Public Sub New(ByVal lObjSlownik As CSlownik, Optional ByVal lObjPozycjaSlownika As CPozycjaSlownika = Nothing)
    MyBase.New("PozycjeSlElvonixInd", lObjSlownik, CApp.YesNo.Yes, lObjPozycjaSlownika)
  End Sub

  Public Overrides Function GetDataSet() As System.Data.DataSet
    Dim lObjDS As System.Data.DataSet = MyBase.GetDataSet
    Try
      Dim lObjDT As System.Data.DataTable = lObjDS.Tables("tbPozycjeSlownikow")
      lObjDT.Columns.Add("QrCodeWww", System.Type.GetType("System.Byte[]"))
      Try
        Dim lStrUrl As String = ObjApp.LicenseOwner.INetUserLoginUrl
        ' The image is built once, outside the loop. If this throws, the new column stays with
        ' empty cells and the data set is still returned.
        Dim lBytes() As Byte = CApp.QrCodeBitmap(lStrUrl, 0, 3, CApp.EQrCodeErrorCorrection.L)
        For Each lObjDr As System.Data.DataRow In lObjDT.Rows
          lObjDr.Item("QrCodeWww") = lBytes
        Next
        lObjDT.AcceptChanges()
      Catch ex As Exception
      End Try
    Catch ex As Exception
    End Try
    Return lObjDS
  End Function
End Class
