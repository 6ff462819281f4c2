
''' <summary>
''' Declares the completion callbacks for asynchronous service operations. The caller supplies a
''' method matching one of these signatures, and that method runs when the operation finishes. It
''' receives the sender and an arguments object whose type is named after the same operation.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
Public Delegate Sub GetItemCompletedEventHandler(ByVal sender As Object, ByVal e As GetItemCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
Public Delegate Sub RunActionCompletedEventHandler(ByVal sender As Object, ByVal e As RunActionCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
Public Delegate Sub TestLOLoginCompletedEventHandler(ByVal sender As Object, ByVal e As TestLOLoginCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
Public Delegate Sub TestServiceCompletedEventHandler(ByVal sender As Object, ByVal e As TestServiceCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
Public Delegate Sub UpdateDataCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateDataCompletedEventArgs)

''' <summary>
''' These delegates differ only in their second parameter. A handler written for one operation's
''' arguments type cannot be attached to another operation's event.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42")>  _
Public Delegate Sub UpdItemCompletedEventHandler(ByVal sender As Object, ByVal e As UpdItemCompletedEventArgs)
