' Adds to the CFa3 document two integer-valued elements whose values are enums. Each one writes
' its value as numeric text. CTak1Nie2 holds a yes/no choice coded as 1 or 2 and defaults to 2
' when no choice is given.
Imports System.Xml

Namespace Ksef.Fa3


Partial Public Class CFa3
    Inherits CXmlDoc

    Partial Public Class CWybor1
        Inherits CXmlDoc.CXmlDocElementValueInt

        Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
            ' VB converts an enum to String as its underlying number, so Tak is written as "1",
            ' not as its name.
            writer.WriteString(Value)
        End Sub

        Public Enum EWybor
            Tak = 1
        End Enum

        Public Shadows Property Value As EWybor
            Get
                Return mvarValue
            End Get
            Set(value As EWybor)
                mvarValue = value
            End Set
        End Property
    End Class

    Public Class CTak1Nie2
        Inherits CXmlDoc.CXmlDocElementValueInt


        Protected Overrides Sub WriteValueAsXml(ByVal writer As XmlWriter)
            writer.WriteString(Value)
        End Sub

        Public Enum ETakNie
            Tak = 1
            Nie = 2
        End Enum

        Public Sub New(ByVal lName As String)
            MyBase.New(lName)
            ' An element created with only a name therefore writes "2" until it is given another
            ' value.
            Value = ETakNie.Nie
        End Sub

        Public Sub New(ByVal lName As String, ByVal lTakNie As ETakNie)
            MyBase.New(lName)
            Value = lTakNie
        End Sub

        Public Shadows Property Value As ETakNie
            Get
                Return mvarValue
            End Get
            Set(value As ETakNie)
                mvarValue = value
            End Set
        End Property

    End Class

End Class

End Namespace
