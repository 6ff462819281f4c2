''' <summary>
''' Carries the inputs for one import run: the source ewidencja, its period and the import type.
''' Ewidencja and OkresEwidencji start as new objects, so they are Nothing only if a caller sets
''' them so. The type is fixed when the object is constructed.
''' </summary>
Public Class CEwImportParams
    '
    Private mvarEwidencja As New CEwidencja
    Private mvarOkresEwidencji As New COkresEwidencji
    Private mvarTyp As CBaseEwImport.eTyp = CBaseEwImport.eTyp.Base
    '
    Public Sub New(ByVal lTyp As CBaseEwImport.eTyp)
        mvarTyp = lTyp
    End Sub
    Friend Property Ewidencja() As CEwidencja
        Set(ByVal Value As CEwidencja)
            mvarEwidencja = Value
        End Set
        Get
            Ewidencja = mvarEwidencja
        End Get
    End Property
    Friend Property OkresEwidencji() As COkresEwidencji
        Set(ByVal Value As COkresEwidencji)
            mvarOkresEwidencji = Value
        End Set
        Get
            OkresEwidencji = mvarOkresEwidencji
        End Get
    End Property
    Friend ReadOnly Property Typ() As CBaseEwImport.eTyp
        Get
            Return mvarTyp
        End Get
    End Property
    '
End Class
