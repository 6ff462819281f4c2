' Wraps a remote SOAP service so callers can run its operations as ordinary method calls, sending
' the lStrKod or lStrKodLO value and lStrPwd with every request. Each operation is offered three
' ways. A blocking call goes through Invoke. A Begin/End pair goes through BeginInvoke and
' EndInvoke, and each End call must receive the IAsyncResult from its own Begin call. An
' event-based *Async pair goes through InvokeAsync and a lazily cached callback field that leads
' to a private handler, which raises the matching *Completed event. All three paths share the Url
' set in the constructor, and results reach *Async callers only through subscribed events.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' WebServiceBindingAttribute names the binding that every SoapDocumentMethodAttribute below
''' belongs to. DebuggerStepThroughAttribute makes the debugger step over these members.
''' DesignerCategoryAttribute("code") makes the designer open the class as code, not as a design
''' surface.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.42"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="pvinetksiegiSoap", [Namespace]:="http://elvonix.alretra.pl/")>  _
Public Class pvinetksiegi
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Each of these eight fields holds one delegate to the private On*OperationCompleted handler
    ''' of its operation. Each stays Nothing until the first *Async call of that operation creates
    ''' it, and later calls reuse the same delegate.
    ''' </summary>
    Private UpdateDataOperationCompleted As System.Threading.SendOrPostCallback
    
    Private RunActionOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TestLOLoginOperationCompleted As System.Threading.SendOrPostCallback
    
    Private TestServiceOperationCompleted As System.Threading.SendOrPostCallback
    
    Private AddItemOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdItemOperationCompleted As System.Threading.SendOrPostCallback
    
    Private DelItemOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetItemOperationCompleted As System.Threading.SendOrPostCallback
    
    '''<remarks/>
    Public Sub New(ByVal lStrUrl As String)
        ' The base constructor sets up the protocol defaults (timeout, encoding, proxy) before the
        ' address is assigned.
        MyBase.New
        ' Every call made through this instance posts to this address. Changing Url afterwards
        ' affects only requests started after the change.
        Me.Url = lStrUrl
    End Sub
    
    '''<remarks/>
    Public Event UpdateDataCompleted As UpdateDataCompletedEventHandler
    
    '''<remarks/>
    Public Event RunActionCompleted As RunActionCompletedEventHandler
    
    '''<remarks/>
    Public Event TestLOLoginCompleted As TestLOLoginCompletedEventHandler
    
    '''<remarks/>
    Public Event TestServiceCompleted As TestServiceCompletedEventHandler
    
    '''<remarks/>
    Public Event AddItemCompleted As AddItemCompletedEventHandler
    
    '''<remarks/>
    Public Event UpdItemCompleted As UpdItemCompletedEventHandler
    
    '''<remarks/>
    Public Event DelItemCompleted As DelItemCompletedEventHandler
    
    '''<remarks/>
    Public Event GetItemCompleted As GetItemCompletedEventHandler
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alretra.pl/UpdateData", RequestNamespace:="http://alretra.pl/", ResponseNamespace:="http://alretra.pl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdateData(ByVal lStrKod As String, ByVal lStrPwd As String, ByVal lObjDataSet As System.Data.DataSet) As String
        ' Invoke finds this method by the name string, reads its SoapDocumentMethodAttribute, and
        ' writes the arguments into the wrapped request element in array order. Renaming the
        ' method without changing the string, or reordering the array, breaks the request. A SOAP
        ' fault comes back as a SoapException thrown here.
        Dim results() As Object = Me.Invoke("UpdateData", New Object() {lStrKod, lStrPwd, lObjDataSet})
        ' The wrapped response carries a single return value, so results(0) holds all of it. CType
        ' of Nothing gives Nothing rather than an error.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUpdateData(ByVal lStrKod As String, ByVal lStrPwd As String, ByVal lObjDataSet As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking. callback runs when the response arrives, and
        ' asyncState comes back as IAsyncResult.AsyncState.
        Return Me.BeginInvoke("UpdateData", New Object() {lStrKod, lStrPwd, lObjDataSet}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUpdateData(ByVal asyncResult As System.IAsyncResult) As String
        ' EndInvoke waits if the request is still running, then rethrows any transport error or
        ' SOAP fault that occurred while it ran.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub UpdateDataAsync(ByVal lStrKod As String, ByVal lStrPwd As String, ByVal lObjDataSet As System.Data.DataSet)
        ' Forwards with a Nothing userState, so the completed event reports Nothing as UserState.
        ' CancelAsync can then only target this call by passing Nothing.
        Me.UpdateDataAsync(lStrKod, lStrPwd, lObjDataSet, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdateDataAsync(ByVal lStrKod As String, ByVal lStrPwd As String, ByVal lObjDataSet As System.Data.DataSet, ByVal userState As Object)
        ' Lazy creation keeps a single delegate per operation. If two threads race here, both
        ' create equivalent delegates bound to the same handler, so the outcome does not change.
        If (Me.UpdateDataOperationCompleted Is Nothing) Then
            Me.UpdateDataOperationCompleted = AddressOf Me.OnUpdateDataOperationCompleted
        End If
        ' InvokeAsync captures the caller's synchronization context. The stored callback is
        ' therefore posted back to it, for example a UI thread, instead of running on a worker
        ' thread.
        Me.InvokeAsync("UpdateData", New Object() {lStrKod, lStrPwd, lObjDataSet}, Me.UpdateDataOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdateDataOperationCompleted(ByVal arg As Object)
        ' UpdateDataCompletedEvent is the backing delegate Visual Basic creates for the event.
        ' When nobody subscribes, the response is dropped without building event arguments.
        If (Not (Me.UpdateDataCompletedEvent) Is Nothing) Then
            ' InvokeAsync always hands this handler an InvokeCompletedEventArgs, so the cast holds
            ' for calls started by UpdateDataAsync.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are passed through rather than thrown here. The subscriber must
            ' check them before using the result.
            RaiseEvent UpdateDataCompleted(Me, New UpdateDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alretra.pl/RunAction", RequestNamespace:="http://alretra.pl/", ResponseNamespace:="http://alretra.pl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function RunAction(ByVal lStrKod As String, ByVal lStrPwd As String, ByVal lStrActionName As String, ByVal lStrActionParams As String) As String
        ' lStrActionName and lStrActionParams travel as plain string elements. This method shapes
        ' neither of them, so any encoding inside lStrActionParams is the caller's task.
        Dim results() As Object = Me.Invoke("RunAction", New Object() {lStrKod, lStrPwd, lStrActionName, lStrActionParams})
        ' The service returns one string. An empty response element yields Nothing here.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginRunAction(ByVal lStrKod As String, ByVal lStrPwd As String, ByVal lStrActionName As String, ByVal lStrActionParams As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same four arguments as RunAction, in the same order. The order must match the blocking
        ' method's parameters because both map to one operation.
        Return Me.BeginInvoke("RunAction", New Object() {lStrKod, lStrPwd, lStrActionName, lStrActionParams}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndRunAction(ByVal asyncResult As System.IAsyncResult) As String
        ' Pass only the IAsyncResult returned by BeginRunAction. A handle from another Begin
        ' method belongs to a different operation.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub RunActionAsync(ByVal lStrKod As String, ByVal lStrPwd As String, ByVal lStrActionName As String, ByVal lStrActionParams As String)
        ' No userState is given, so a RunActionCompleted subscriber cannot tell overlapping calls
        ' apart by token.
        Me.RunActionAsync(lStrKod, lStrPwd, lStrActionName, lStrActionParams, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub RunActionAsync(ByVal lStrKod As String, ByVal lStrPwd As String, ByVal lStrActionName As String, ByVal lStrActionParams As String, ByVal userState As Object)
        ' Same lazy, reusable delegate rule as the UpdateData pair, kept in its own field.
        If (Me.RunActionOperationCompleted Is Nothing) Then
            Me.RunActionOperationCompleted = AddressOf Me.OnRunActionOperationCompleted
        End If
        ' Several RunActionAsync calls can be in flight at once. Each one raises its own
        ' RunActionCompleted event when it finishes.
        Me.InvokeAsync("RunAction", New Object() {lStrKod, lStrPwd, lStrActionName, lStrActionParams}, Me.RunActionOperationCompleted, userState)
    End Sub
    
    Private Sub OnRunActionOperationCompleted(ByVal arg As Object)
        ' Skips building event arguments when RunActionCompleted has no handler.
        If (Not (Me.RunActionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' UserState carries whatever token the caller passed to RunActionAsync, so handlers
            ' can match responses to requests.
            RaiseEvent RunActionCompleted(Me, New RunActionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alretra.pl/TestLOLogin", RequestNamespace:="http://alretra.pl/", ResponseNamespace:="http://alretra.pl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TestLOLogin(ByVal lStrKod As String, ByVal lStrPwd As String) As String
        ' Sends only lStrKod and lStrPwd. The reply string is whatever the service returns for
        ' them, and this method does not interpret it.
        Dim results() As Object = Me.Invoke("TestLOLogin", New Object() {lStrKod, lStrPwd})
        ' A failed login that the service reports as a fault surfaces as a thrown exception. A
        ' failure reported as text comes back here as an ordinary string.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginTestLOLogin(ByVal lStrKod As String, ByVal lStrPwd As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of TestLOLogin, and it takes the same two strings.
        Return Me.BeginInvoke("TestLOLogin", New Object() {lStrKod, lStrPwd}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndTestLOLogin(ByVal asyncResult As System.IAsyncResult) As String
        ' Rethrows any fault raised during the asynchronous TestLOLogin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub TestLOLoginAsync(ByVal lStrKod As String, ByVal lStrPwd As String)
        ' Forwards with no userState.
        Me.TestLOLoginAsync(lStrKod, lStrPwd, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub TestLOLoginAsync(ByVal lStrKod As String, ByVal lStrPwd As String, ByVal userState As Object)
        ' Creates the TestLOLogin completion delegate once per instance.
        If (Me.TestLOLoginOperationCompleted Is Nothing) Then
            Me.TestLOLoginOperationCompleted = AddressOf Me.OnTestLOLoginOperationCompleted
        End If
        ' The completion goes through the cached delegate to OnTestLOLoginOperationCompleted.
        Me.InvokeAsync("TestLOLogin", New Object() {lStrKod, lStrPwd}, Me.TestLOLoginOperationCompleted, userState)
    End Sub
    
    Private Sub OnTestLOLoginOperationCompleted(ByVal arg As Object)
        ' No subscriber means the result is discarded.
        If (Not (Me.TestLOLoginCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the typed arguments from the raw results array, error, cancel flag and token.
            RaiseEvent TestLOLoginCompleted(Me, New TestLOLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alretra.pl/TestService", RequestNamespace:="http://alretra.pl/", ResponseNamespace:="http://alretra.pl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function TestService(ByVal lStrKod As String, ByVal lStrPwd As String) As String
        ' Takes the same arguments as TestLOLogin but targets a separate remote operation, so the
        ' two may answer differently.
        Dim results() As Object = Me.Invoke("TestService", New Object() {lStrKod, lStrPwd})
        ' Returns the single string element of the response.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginTestService(ByVal lStrKod As String, ByVal lStrPwd As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts TestService without blocking. Pair it with EndTestService.
        Return Me.BeginInvoke("TestService", New Object() {lStrKod, lStrPwd}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndTestService(ByVal asyncResult As System.IAsyncResult) As String
        ' Waits for completion if needed and returns or rethrows the outcome.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub TestServiceAsync(ByVal lStrKod As String, ByVal lStrPwd As String)
        ' Forwards with no userState.
        Me.TestServiceAsync(lStrKod, lStrPwd, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub TestServiceAsync(ByVal lStrKod As String, ByVal lStrPwd As String, ByVal userState As Object)
        ' Creates the TestService completion delegate once per instance.
        If (Me.TestServiceOperationCompleted Is Nothing) Then
            Me.TestServiceOperationCompleted = AddressOf Me.OnTestServiceOperationCompleted
        End If
        ' Completion is posted through the captured context to OnTestServiceOperationCompleted.
        Me.InvokeAsync("TestService", New Object() {lStrKod, lStrPwd}, Me.TestServiceOperationCompleted, userState)
    End Sub
    
    Private Sub OnTestServiceOperationCompleted(ByVal arg As Object)
        ' Returns quietly when TestServiceCompleted has no handler.
        If (Not (Me.TestServiceCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes results, error, cancellation and token on to subscribers unchanged.
            RaiseEvent TestServiceCompleted(Me, New TestServiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alretra.pl/AddItem", RequestNamespace:="http://alretra.pl/", ResponseNamespace:="http://alretra.pl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function AddItem(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet) As String
        ' The DataSet is written into the request through its own XML serialization, which carries
        ' its schema as well as its rows. A large DataSet therefore makes a large request.
        ' lStrItemName is sent as a plain string beside it.
        Dim results() As Object = Me.Invoke("AddItem", New Object() {lStrKodLO, lStrPwd, lStrItemName, lObjDataSet})
        ' The reply is a string. Any success code or message in it is defined by the service, not
        ' checked here.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginAddItem(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of AddItem. The DataSet is serialized when the request is sent, so it
        ' should not be changed between the call and completion.
        Return Me.BeginInvoke("AddItem", New Object() {lStrKodLO, lStrPwd, lStrItemName, lObjDataSet}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndAddItem(ByVal asyncResult As System.IAsyncResult) As String
        ' Returns the AddItem reply or rethrows its fault.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub AddItemAsync(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet)
        ' Forwards with no userState.
        Me.AddItemAsync(lStrKodLO, lStrPwd, lStrItemName, lObjDataSet, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub AddItemAsync(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet, ByVal userState As Object)
        ' Creates the AddItem completion delegate once per instance.
        If (Me.AddItemOperationCompleted Is Nothing) Then
            Me.AddItemOperationCompleted = AddressOf Me.OnAddItemOperationCompleted
        End If
        ' Same argument order as AddItem: lStrKodLO, lStrPwd, lStrItemName, then the DataSet.
        Me.InvokeAsync("AddItem", New Object() {lStrKodLO, lStrPwd, lStrItemName, lObjDataSet}, Me.AddItemOperationCompleted, userState)
    End Sub
    
    Private Sub OnAddItemOperationCompleted(ByVal arg As Object)
        ' Skips work when AddItemCompleted has no handler.
        If (Not (Me.AddItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises AddItemCompleted on the context captured by AddItemAsync.
            RaiseEvent AddItemCompleted(Me, New AddItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alretra.pl/UpdItem", RequestNamespace:="http://alretra.pl/", ResponseNamespace:="http://alretra.pl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdItem(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet) As String
        ' Shape is identical to AddItem. Only the operation name in the string and the attribute
        ' selects which remote action runs.
        Dim results() As Object = Me.Invoke("UpdItem", New Object() {lStrKodLO, lStrPwd, lStrItemName, lObjDataSet})
        ' Returns the service's string reply unchanged.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUpdItem(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of UpdItem.
        Return Me.BeginInvoke("UpdItem", New Object() {lStrKodLO, lStrPwd, lStrItemName, lObjDataSet}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUpdItem(ByVal asyncResult As System.IAsyncResult) As String
        ' Returns the UpdItem reply or rethrows its fault.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub UpdItemAsync(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet)
        ' Forwards with no userState.
        Me.UpdItemAsync(lStrKodLO, lStrPwd, lStrItemName, lObjDataSet, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub UpdItemAsync(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet, ByVal userState As Object)
        ' Creates the UpdItem completion delegate once per instance.
        If (Me.UpdItemOperationCompleted Is Nothing) Then
            Me.UpdItemOperationCompleted = AddressOf Me.OnUpdItemOperationCompleted
        End If
        ' The DataSet is sent in full, as in the blocking form.
        Me.InvokeAsync("UpdItem", New Object() {lStrKodLO, lStrPwd, lStrItemName, lObjDataSet}, Me.UpdItemOperationCompleted, userState)
    End Sub
    
    Private Sub OnUpdItemOperationCompleted(ByVal arg As Object)
        ' Skips work when UpdItemCompleted has no handler.
        If (Not (Me.UpdItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands the raw outcome to UpdItemCompleted subscribers.
            RaiseEvent UpdItemCompleted(Me, New UpdItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alretra.pl/DelItem", RequestNamespace:="http://alretra.pl/", ResponseNamespace:="http://alretra.pl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DelItem(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet) As String
        ' Sends a DataSet even for deletion. The service decides which of its contents it uses.
        Dim results() As Object = Me.Invoke("DelItem", New Object() {lStrKodLO, lStrPwd, lStrItemName, lObjDataSet})
        ' Returns the string reply for the delete.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginDelItem(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of DelItem.
        Return Me.BeginInvoke("DelItem", New Object() {lStrKodLO, lStrPwd, lStrItemName, lObjDataSet}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDelItem(ByVal asyncResult As System.IAsyncResult) As String
        ' Returns the DelItem reply or rethrows its fault.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub DelItemAsync(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet)
        ' Forwards with no userState.
        Me.DelItemAsync(lStrKodLO, lStrPwd, lStrItemName, lObjDataSet, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub DelItemAsync(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet, ByVal userState As Object)
        ' Creates the DelItem completion delegate once per instance.
        If (Me.DelItemOperationCompleted Is Nothing) Then
            Me.DelItemOperationCompleted = AddressOf Me.OnDelItemOperationCompleted
        End If
        ' Same four arguments as the blocking DelItem.
        Me.InvokeAsync("DelItem", New Object() {lStrKodLO, lStrPwd, lStrItemName, lObjDataSet}, Me.DelItemOperationCompleted, userState)
    End Sub
    
    Private Sub OnDelItemOperationCompleted(ByVal arg As Object)
        ' Skips work when DelItemCompleted has no handler.
        If (Not (Me.DelItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands the raw outcome to DelItemCompleted subscribers.
            RaiseEvent DelItemCompleted(Me, New DelItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alretra.pl/GetItem", RequestNamespace:="http://alretra.pl/", ResponseNamespace:="http://alretra.pl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetItem(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet) As System.Data.DataSet
        ' Unlike the other item calls, the reply here is a DataSet. The lObjDataSet argument is
        ' only sent and is not filled in place, so callers must use the returned value.
        Dim results() As Object = Me.Invoke("GetItem", New Object() {lStrKodLO, lStrPwd, lStrItemName, lObjDataSet})
        ' The cast gives Nothing when the response holds no DataSet.
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    '''<remarks/>
    Public Function BeginGetItem(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form of GetItem. The fetched DataSet comes only from EndGetItem.
        Return Me.BeginInvoke("GetItem", New Object() {lStrKodLO, lStrPwd, lStrItemName, lObjDataSet}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndGetItem(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
        ' Waits if needed, then reads the deserialized DataSet from the first result slot.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    '''<remarks/>
    Public Overloads Sub GetItemAsync(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet)
        ' Forwards with no userState.
        Me.GetItemAsync(lStrKodLO, lStrPwd, lStrItemName, lObjDataSet, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub GetItemAsync(ByVal lStrKodLO As String, ByVal lStrPwd As String, ByVal lStrItemName As String, ByVal lObjDataSet As System.Data.DataSet, ByVal userState As Object)
        ' Creates the GetItem completion delegate once per instance.
        If (Me.GetItemOperationCompleted Is Nothing) Then
            Me.GetItemOperationCompleted = AddressOf Me.OnGetItemOperationCompleted
        End If
        ' The fetched DataSet reaches the caller through GetItemCompleted, not through a return
        ' value.
        Me.InvokeAsync("GetItem", New Object() {lStrKodLO, lStrPwd, lStrItemName, lObjDataSet}, Me.GetItemOperationCompleted, userState)
    End Sub
    
    Private Sub OnGetItemOperationCompleted(ByVal arg As Object)
        ' Skips work when GetItemCompleted has no handler. The fetched DataSet is then lost.
        If (Not (Me.GetItemCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the response for GetItemCompleted subscribers.
            RaiseEvent GetItemCompleted(Me, New GetItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' The base CancelAsync is protected, so Shadows republishes it as public. It cancels a
        ' pending *Async call started with the same userState, and that call's completed event
        ' then reports Cancelled. It does not affect calls started through the Begin methods.
        MyBase.CancelAsync(userState)
    End Sub
End Class
