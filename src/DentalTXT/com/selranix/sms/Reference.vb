Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DentalTXT.com.selranix.sms
    
    ''' <summary>
    ''' SOAP RPC client for the SMS service. Each remote operation comes in three forms: a blocking
    ''' call, a Begin/End pair, and an event-based Async call that reports through a Completed
    ''' event. The SoapInclude attributes register Statuses and Messages so the serializer can read
    ''' the arrays of them that come back.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="valterexSoap", [Namespace]:="http://selranix.com/sms"),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Statuses)),  _
     System.Xml.Serialization.SoapIncludeAttribute(GetType(Messages))>  _
    Public Class SOAPSend
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each callback field is filled on the first Async call of its operation and reused for
        ''' later ones, so every pending call of that operation completes through the same handler.
        ''' </summary>
        Private sendMessageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getStatusMessagesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getStatusUpdatesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether the caller set UseDefaultCredentials. The Url setter switches default
        ''' credentials off only when this flag is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Sets the endpoint through the shadowed Url. That endpoint is https on default port 443,
        ''' under 1024, so it is not local and the flag becomes True; later Url changes then leave
        ''' UseDefaultCredentials alone.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "https://soap.selranix.com/server.php"
            ' A localhost address on port 1024 or higher turns on default credentials. The flag
            ' stays False so that a later move to a remote address can turn them off again.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setter always marks the value as explicitly set, even if the value is unchanged, so
        ''' a later Url change never overrides it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' The four Completed events are raised only from the Async methods, and only when at least
        ''' one handler is attached; the Begin/End and blocking forms never raise them.
        ''' </summary>
        Public Event sendMessageCompleted As sendMessageCompletedEventHandler
        
        Public Event getStatusCompleted As getStatusCompletedEventHandler
        
        Public Event getStatusMessagesCompleted As getStatusMessagesCompletedEventHandler
        
        Public Event getStatusUpdatesCompleted As getStatusUpdatesCompletedEventHandler
        
        ''' <summary>
        ''' The RPC attribute sets the SOAP action and the request and response namespaces. The
        ''' seven arguments are serialized in the order they appear in the array, so that order must
        ''' match the remote signature. Invoke blocks and returns the out values, with element 0
        ''' holding the "return" element cast to Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("/rpcrouter", RequestNamespace:="urn:SOAPSend", ResponseNamespace:="urn:SOAPSend")>  _
        Public Function sendMessage(ByVal accountID As String, ByVal username As String, ByVal password As String, ByVal toNumber As String, ByVal from As String, ByVal note As String, ByVal smsText As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Integer
            Dim results() As Object = Me.Invoke("sendMessage", New Object() {accountID, username, password, toNumber, from, note, smsText})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Starts the same call without blocking. The returned IAsyncResult must be passed to
        ''' EndsendMessage to get the result, or any error, back.
        ''' </summary>
        Public Function BeginsendMessage(ByVal accountID As String, ByVal username As String, ByVal password As String, ByVal toNumber As String, ByVal from As String, ByVal note As String, ByVal smsText As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("sendMessage", New Object() {accountID, username, password, toNumber, from, note, smsText}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndInvoke waits for the call if it is still running and returns the same results array
        ''' as Invoke, with element 0 holding the return value.
        ''' </summary>
        Public Function EndsendMessage(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. A call started this way cannot be matched to its
        ''' completion, or cancelled, through userState.
        ''' </summary>
        Public Overloads Sub sendMessageAsync(ByVal accountID As String, ByVal username As String, ByVal password As String, ByVal toNumber As String, ByVal from As String, ByVal note As String, ByVal smsText As String)
            Me.sendMessageAsync(accountID, username, password, toNumber, from, note, smsText, Nothing)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync returns at once. On completion it calls OnsendMessageOperationCompleted
        ''' through the cached delegate, and the userState value travels with that call to the event
        ''' arguments.
        ''' </summary>
        Public Overloads Sub sendMessageAsync(ByVal accountID As String, ByVal username As String, ByVal password As String, ByVal toNumber As String, ByVal from As String, ByVal note As String, ByVal smsText As String, ByVal userState As Object)
            If (Me.sendMessageOperationCompleted Is Nothing) Then
                Me.sendMessageOperationCompleted = AddressOf Me.OnsendMessageOperationCompleted
            End If
            Me.InvokeAsync("sendMessage", New Object() {accountID, username, password, toNumber, from, note, smsText}, Me.sendMessageOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' sendMessageCompletedEvent is the hidden backing field Visual Basic creates for the
        ''' event; it is Nothing when no handler is attached. The library passes arg as
        ''' InvokeCompletedEventArgs, and its results, error, cancel flag and state are copied into
        ''' the typed event arguments.
        ''' </summary>
        Private Sub OnsendMessageOperationCompleted(ByVal arg As Object)
            If (Not (Me.sendMessageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent sendMessageCompleted(Me, New sendMessageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends smsId together with the account credentials and returns the Integer found at
        ''' element 0 of the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("/rpcrouter", RequestNamespace:="urn:SOAPSend", ResponseNamespace:="urn:SOAPSend")>  _
        Public Function getStatus(ByVal accountID As String, ByVal username As String, ByVal password As String, ByVal smsId As Integer) As <System.Xml.Serialization.SoapElementAttribute("return")> Integer
            Dim results() As Object = Me.Invoke("getStatus", New Object() {accountID, username, password, smsId})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Begin/End form of getStatus; EndgetStatus must receive the IAsyncResult that this method
        ''' returned.
        ''' </summary>
        Public Function BegingetStatus(ByVal accountID As String, ByVal username As String, ByVal password As String, ByVal smsId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getStatus", New Object() {accountID, username, password, smsId}, callback, asyncState)
        End Function
        
        Public Function EndgetStatus(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub getStatusAsync(ByVal accountID As String, ByVal username As String, ByVal password As String, ByVal smsId As Integer)
            Me.getStatusAsync(accountID, username, password, smsId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy delegate setup as sendMessageAsync; the four arguments are packed in the order
        ''' of the remote signature.
        ''' </summary>
        Public Overloads Sub getStatusAsync(ByVal accountID As String, ByVal username As String, ByVal password As String, ByVal smsId As Integer, ByVal userState As Object)
            If (Me.getStatusOperationCompleted Is Nothing) Then
                Me.getStatusOperationCompleted = AddressOf Me.OngetStatusOperationCompleted
            End If
            Me.InvokeAsync("getStatus", New Object() {accountID, username, password, smsId}, Me.getStatusOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises getStatusCompleted only when a handler is attached, so an unobserved call's
        ''' result or error is dropped.
        ''' </summary>
        Private Sub OngetStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.getStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getStatusCompleted(Me, New getStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an array of Messages taken from element 0 of the response, with each element
        ''' read through the type registered by SoapInclude.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("/rpcrouter", RequestNamespace:="urn:SOAPSend", ResponseNamespace:="urn:SOAPSend")>  _
        Public Function getStatusMessages(ByVal accountID As String, ByVal username As String, ByVal password As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Messages()
            Dim results() As Object = Me.Invoke("getStatusMessages", New Object() {accountID, username, password})
            Return CType(results(0),Messages())
        End Function
        
        Public Function BegingetStatusMessages(ByVal accountID As String, ByVal username As String, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getStatusMessages", New Object() {accountID, username, password}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Casts element 0 straight to Messages(). A response of another shape makes the cast throw
        ''' InvalidCastException.
        ''' </summary>
        Public Function EndgetStatusMessages(ByVal asyncResult As System.IAsyncResult) As Messages()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Messages())
        End Function
        
        Public Overloads Sub getStatusMessagesAsync(ByVal accountID As String, ByVal username As String, ByVal password As String)
            Me.getStatusMessagesAsync(accountID, username, password, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of getStatusMessages; the result reaches handlers through
        ''' getStatusMessagesCompletedEventArgs.Result.
        ''' </summary>
        Public Overloads Sub getStatusMessagesAsync(ByVal accountID As String, ByVal username As String, ByVal password As String, ByVal userState As Object)
            If (Me.getStatusMessagesOperationCompleted Is Nothing) Then
                Me.getStatusMessagesOperationCompleted = AddressOf Me.OngetStatusMessagesOperationCompleted
            End If
            Me.InvokeAsync("getStatusMessages", New Object() {accountID, username, password}, Me.getStatusMessagesOperationCompleted, userState)
        End Sub
        
        Private Sub OngetStatusMessagesOperationCompleted(ByVal arg As Object)
            If (Not (Me.getStatusMessagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getStatusMessagesCompleted(Me, New getStatusMessagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an array of Statuses, each pairing an idx with a msg_status, read from element 0
        ''' of the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("/rpcrouter", RequestNamespace:="urn:SOAPSend", ResponseNamespace:="urn:SOAPSend")>  _
        Public Function getStatusUpdates(ByVal accountID As String, ByVal username As String, ByVal password As String) As <System.Xml.Serialization.SoapElementAttribute("return")> Statuses()
            Dim results() As Object = Me.Invoke("getStatusUpdates", New Object() {accountID, username, password})
            Return CType(results(0),Statuses())
        End Function
        
        Public Function BegingetStatusUpdates(ByVal accountID As String, ByVal username As String, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getStatusUpdates", New Object() {accountID, username, password}, callback, asyncState)
        End Function
        
        Public Function EndgetStatusUpdates(ByVal asyncResult As System.IAsyncResult) As Statuses()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Statuses())
        End Function
        
        Public Overloads Sub getStatusUpdatesAsync(ByVal accountID As String, ByVal username As String, ByVal password As String)
            Me.getStatusUpdatesAsync(accountID, username, password, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form of getStatusUpdates; it shares the lazily created delegate, like the
        ''' other Async methods.
        ''' </summary>
        Public Overloads Sub getStatusUpdatesAsync(ByVal accountID As String, ByVal username As String, ByVal password As String, ByVal userState As Object)
            If (Me.getStatusUpdatesOperationCompleted Is Nothing) Then
                Me.getStatusUpdatesOperationCompleted = AddressOf Me.OngetStatusUpdatesOperationCompleted
            End If
            Me.InvokeAsync("getStatusUpdates", New Object() {accountID, username, password}, Me.getStatusUpdatesOperationCompleted, userState)
        End Sub
        
        Private Sub OngetStatusUpdatesOperationCompleted(ByVal arg As Object)
            If (Not (Me.getStatusUpdatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getStatusUpdatesCompleted(Me, New getStatusUpdatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels a pending Async call started with this userState. Its Completed event then
        ''' reports Cancelled, and reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' SOAP-encoded data type returned by getStatusMessages; it pairs a text description with an
    ''' Integer value. The serializer fills it through the public properties, which read and write
    ''' the private fields directly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://selranix.com/sms")>  _
    Public Class Messages
        
        Private statusDescField As String
        
        Private statusValueField As Integer
        
        Public Property statusDesc() As String
            Get
                Return Me.statusDescField
            End Get
            Set
                Me.statusDescField = value
            End Set
        End Property
        
        Public Property statusValue() As Integer
            Get
                Return Me.statusValueField
            End Get
            Set
                Me.statusValueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' SOAP-encoded data type returned by getStatusUpdates; it holds two Integers, idx and
    ''' msg_status. The serializer maps each property by its name as it stands, so renaming a
    ''' property changes the element name it reads.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.17929"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.SoapTypeAttribute([Namespace]:="http://selranix.com/sms")>  _
    Public Class Statuses
        
        Private idxField As Integer
        
        Private msg_statusField As Integer
        
        Public Property idx() As Integer
            Get
                Return Me.idxField
            End Get
            Set
                Me.idxField = value
            End Set
        End Property
        
        Public Property msg_status() As Integer
            Get
                Return Me.msg_statusField
            End Get
            Set
                Me.msg_statusField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Typed arguments for sendMessageCompleted. They keep the raw results array, and Result
    ''' unpacks element 0 only after checking for errors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class sendMessageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly (the proxy's completion handler) creates it;
        ''' exception, cancelled and userState go to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' RaiseExceptionIfNecessary throws InvalidOperationException if the call was cancelled, or
        ''' a TargetInvocationException wrapping the error if it failed. Element 0 is read only
        ''' after that check.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Stores the same four values as the other event-argument classes; only the type Result
        ''' returns differs.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws on a cancelled or failed call; otherwise it returns element 0 as the Integer
        ''' status.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getStatusMessagesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Checks for errors first, then casts element 0 to Messages().
        ''' </summary>
        Public ReadOnly Property Result() As Messages()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Messages())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getStatusUpdatesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Checks for errors first, then casts element 0 to Statuses(); a failed or cancelled call
        ''' never reaches the cast.
        ''' </summary>
        Public ReadOnly Property Result() As Statuses()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Statuses())
            End Get
        End Property
    End Class
    
End Namespace
