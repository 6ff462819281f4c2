''' <summary>
''' A list whose items each pair one CGlosowanie with one CGlos, set through the constructor or
''' through the public fields afterwards.
''' </summary>
Public Class CGlosyZb
  Inherits List(Of CGlosZb)

  Public Class CGlosZb
    Public Glosowanie As CGlosowanie
    Public Glos As CGlos

    Public Sub New()

    End Sub

    Public Sub New(ByVal lGlosowanie As CGlosowanie, ByVal lGlos As CGlos)
      Glosowanie = lGlosowanie
      Glos = lGlos
    End Sub
  End Class

End Class
