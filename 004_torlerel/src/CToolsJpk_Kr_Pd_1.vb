' Loads two lookup tables from application resource strings on first use, caches them in fields
' and answers name lookups against them. Each resource string is split into CRLF lines, and each
' line is split on semicolons. The first part of a line becomes the name and the second becomes
' the value. Any parts after the second are dropped.
Imports System.Collections.Specialized

Public Class CToolsJpk_Kr_Pd_1

    Private mvarTMapKontaPOZ As NameValueCollection

    Public Function TMapKontaPOZ() As NameValueCollection
        Dim sT As String
        Dim sTs() As String
        Dim sTstr() As String
        ' The collection is built only on the first call. Later calls return the same cached
        ' instance without reading the resource again.
        If IsNothing(mvarTMapKontaPOZ) Then
            mvarTMapKontaPOZ = New Specialized.NameValueCollection()
            sT = MdlMain.ObjApp.GetResourceString("JPK_KR_PD_1", "TMapKontaPOZ")
            sTs = Split(sT, vbCrLf)
            For Each s As String In sTs
                ' A line without ";", such as a trailing empty line after a final CRLF, is skipped.
                sTstr = s.Split(";")
                ' NameValueCollection.Add with a name that is already present appends the value.
                ' For example, lines "A;1" and "A;2" make Get("A") return "1,2".
                If UBound(sTstr) > 0 Then mvarTMapKontaPOZ.Add(sTstr(0), sTstr(1))
            Next
        End If
        Return mvarTMapKontaPOZ
    End Function

    Public Function TMapKontaPOZValue(ByVal lName As String) As String
        Try
            ' Get returns Nothing for an unknown name. The Catch covers exceptions raised while
            ' the table is loaded.
            Return TMapKontaPOZ.Get(lName)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private mvarTMapKontaPD As NameValueCollection

    Public Function TMapKontaPD() As NameValueCollection
        Dim sT As String
        Dim sTs() As String
        Dim sTstr() As String
        If IsNothing(mvarTMapKontaPD) Then
            mvarTMapKontaPD = New Specialized.NameValueCollection()
            sT = MdlMain.ObjApp.GetResourceString("JPK_KR_PD_1", "TMapKontaPD")
            sTs = Split(sT, vbCrLf)
            For Each s As String In sTs
                sTstr = s.Split(";")
                ' The parsing here is the same as for the POZ table, but it reads the
                ' "TMapKontaPD" resource entry.
                If UBound(sTstr) > 0 Then mvarTMapKontaPD.Add(sTstr(0), sTstr(1))
            Next
        End If
        Return mvarTMapKontaPD
    End Function

    Public Function TMapKontaPDValue(ByVal lName As String) As String
        Try
            Return TMapKontaPD.Get(lName)
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
