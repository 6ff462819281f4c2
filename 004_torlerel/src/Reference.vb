''' <summary>
''' Delegate signatures for handlers that take a sender and an AddItemCompletedEventArgs or a
''' DelItemCompletedEventArgs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>
Public Delegate Sub AddItemCompletedEventHandler(ByVal sender As Object, ByVal e As AddItemCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>
Public Delegate Sub DelItemCompletedEventHandler(ByVal sender As Object, ByVal e As DelItemCompletedEventArgs)
