Option Strict On
Option Explicit On


Imports VB = Microsoft.VisualBasic
''' <summary>
''' Orders votes by DataGodzina ascending. Nothing sorts before every vote.
''' </summary>
Public Class CGlosDataGodzinaComparer
	Implements System.Collections.Generic.IComparer(Of CGlos)

    Public Function Compare(ByVal x As CGlos, ByVal y As CGlos) As Integer Implements IComparer(Of CGlos).Compare
        If x Is Nothing Then
            If y Is Nothing Then
                ' Jeżeli x jest null, a y jest null, zgłaszają, że 
                ' są równe e (return zero).
                Return 0
            Else
                ' Jeżeli x jest null, a y nie jest null, y 
                ' instancja jest większa (zwraca minus jeden).
                Return -1
            End If
        Else
            ' Jeżeli x nie jest null...
            If y Is Nothing Then
                ' ...a y jest null, instancja X jest większa. 
                ' (y is null {x jest larger}).
                Return 1
            Else
                ' ...i y nie null, porównaj dwa wartości.
                Dim retval As Integer = x.DataGodzina.CompareTo(y.DataGodzina)

                ' Votes with equal DataGodzina compare as 0, so an unstable sort such as List(Of
                ' T).Sort may leave them in any order.
                Return retval
            End If
        End If
    End Function
End Class
