' Abstract base for an XML element tree that becomes one output file: a subclass builds its
' content in Fill and supplies the name prefix through SymbolJpk. The constructor stores the
' database handle and parameters shared with subclasses. FileName and the numeric helpers read
' those parameters and the child elements after Fill. Subclasses accumulate info items and
' warnings in collections that are exposed read-only by reference.
Imports torlerel.PVXML

Namespace JPK_Schema_1
Public MustInherit Class CBaseJpkFile_Schema_1
    Inherits CBaseXmlElement

    Public Event InfoEvent(ByVal lStrMessage As String)

    Protected CollInfoItems As New Collection
    Protected CollWarningMessages As New Collection
    Protected Params As CJpkParams_1_0 = Nothing
    Protected mvarDb As CDb

    Public Sub New(ByVal lObjDb As CDb, _
                   ByVal lStrName As String, _
                   ByVal lStrNameSpace As String, _
                   ByVal lObjParams As CJpkParams_1_0)
        MyBase.New(lStrName, lStrNameSpace)
        mvarDb = lObjDb
        Params = lObjParams
    End Sub

    Public MustOverride Function Fill() As CRet

    Public MustOverride Function SymbolJpk() As String

    Protected Sub OnInfoEvent(ByVal lStrMessage As String)
        RaiseEvent InfoEvent(lStrMessage)
        ' Lets the window process pending messages so that handlers' progress text appears during
        ' long-running work.
        Application.DoEvents()
    End Sub

    Protected Sub AddInfo(ByVal lStrTekst As String, Optional ByVal lTyp As CInfoListItem.eInfoType = CInfoListItem.eInfoType.Info)
        CollInfoItems.Add(New CInfoListItem(lTyp, lStrTekst))
    End Sub

    Public ReadOnly Property InfoListItems() As Collection
        Get
            Return CollInfoItems
        End Get
    End Property

    Public ReadOnly Property WarningMessages() As Collection
        Get
            Return CollWarningMessages
        End Get
    End Property

    Friend Function GetDecFieldValue(ByVal lStrFieldName As String) As Decimal
        Return CDec(Me.Item(lStrFieldName).Value)
    End Function

    Friend Function SumField(ByVal lStrElementName As String, _
                             ByVal lStrFieldName As String) As Decimal
        Dim lCurDec As Decimal = 0
        Dim lEle As CBaseXmlElement = Nothing
        For Each lEle In Elements
            If lEle.Name = lStrElementName Then
                ' Matches children by exact Name. With no matching child the sum stays 0, and a
                ' non-numeric value makes CDec throw.
                lCurDec += CDec(lEle.Item(lStrFieldName).Value)
            End If
        Next
        Return lCurDec
    End Function

    Public ReadOnly Property FileName() As String
        Get
            Dim ret As String = ""
            ' Requires Params to be set. Both dates are formatted yyyy-MM-dd, so symbol SYM gives
            ' SYM_yyyy-MM-dd_yyyy-MM-dd.xml.
            ret = SymbolJpk() & "_" & _
                  Format(Params.DataOd, "yyyy-MM-dd") & "_" & _
                  Format(Params.DataDo, "yyyy-MM-dd") & ".xml"
            Return ret
        End Get
    End Property

End Class
End Namespace
