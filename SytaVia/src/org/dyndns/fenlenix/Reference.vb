Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace org.dyndns.fenlenix
    
    
    '''<summary>
    '''Service1
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Service1Soap", [Namespace]:="http://localost/SamWebservices/Service1")>  _
    Public Class Service1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the completion delegate handed to InvokeAsync for getServerTime calls. It stays
        ''' Nothing until the first getServerTimeAsync call creates it, and is then reused by later
        ''' calls; the six fields that follow play the same role for their own operations.
        ''' </summary>
        Private getServerTimeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private validateSNOperationCompleted As System.Threading.SendOrPostCallback
        
        Private sendMailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private sendSMTPMailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' RunOdbcTransaction and RunOleDBTransaction return no value, so their completion
        ''' delegates raise events that carry plain AsyncCompletedEventArgs rather than a typed
        ''' result class.
        ''' </summary>
        Private RunOdbcTransactionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RunOleDBTransactionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getConfigOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the constructor has turned default credentials on by itself; it becomes
        ''' True once a caller assigns UseDefaultCredentials, or when the constructor finds a
        ''' non-local endpoint. The Url setter reads it to decide whether a URL change may turn
        ''' those credentials back off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first so the protocol object exists before its Url and
            ' credential properties are assigned below.
            MyBase.New
            ' Goes through the shadowed Url setter rather than the base property, so the
            ' credential check in that setter also runs for the initial endpoint.
            Me.Url = "http://samservice.example:82/samwebservices/samservice.asmx"
            ' With the fixed endpoint assigned just above, the port is below 1024 and the host is
            ' not localhost, so this test is False and the Else branch runs. The True branch only
            ' takes effect if that endpoint is changed to a localhost URL on port 1024 or higher.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through the shadowed property also sets
                ' useDefaultCredentialsSetExplicitly to True, which is why the next line must come
                ' after this one to put the flag back to False.
                Me.UseDefaultCredentials = true
                ' Marks the credentials as chosen automatically, so a later change of Url to a
                ' non-local address is allowed to switch them off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag is set as if a caller had chosen. Nothing else
                ' in the class ever sets it back to False, so from here on the Url setter never
                ' changes UseDefaultCredentials by itself.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the endpoint can undo default credentials the
        ''' constructor turned on by itself. Code holding a reference typed as the base class calls
        ''' the base property directly and skips this check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three parts must hold: the current URL is localhost on port 1024 or higher,
                ' no caller has set UseDefaultCredentials, and the new URL is not such a localhost
                ' URL. For example, moving from localhost port 8080 to a remote host on port 80
                ' turns default credentials off, while moving from localhost 8080 to localhost
                ' 9090 leaves them on. Because AndAlso short-circuits, the new value is only
                ' parsed when the first two parts hold.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, not the shadowed one, so
                    ' useDefaultCredentialsSetExplicitly stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The value is stored only after the check, because the check needs the previous
                ' URL from MyBase.Url. If the check threw while parsing the new value, nothing is
                ' stored.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that any assignment by a caller is recorded; after that,
        ''' the Url setter leaves the credential choice alone.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Set even when the value equals the current one, because what counts is that a
                ' caller made the choice, not which value it chose.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event getServerTimeCompleted As getServerTimeCompletedEventHandler
        
        '''<remarks/>
        Public Event validateSNCompleted As validateSNCompletedEventHandler
        
        '''<remarks/>
        Public Event sendMailCompleted As sendMailCompletedEventHandler
        
        '''<remarks/>
        Public Event sendSMTPMailCompleted As sendSMTPMailCompletedEventHandler
        
        '''<remarks/>
        Public Event RunOdbcTransactionCompleted As RunOdbcTransactionCompletedEventHandler
        
        '''<remarks/>
        Public Event RunOleDBTransactionCompleted As RunOleDBTransactionCompletedEventHandler
        
        '''<remarks/>
        Public Event getConfigCompleted As getConfigCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://localost/SamWebservices/Service1/getServerTime", RequestNamespace:="http://localost/SamWebservices/Service1", ResponseNamespace:="http://localost/SamWebservices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getServerTime() As String
            ' New Object(-1) {} is an array of length zero, since -1 is its upper bound, so the
            ' request carries no parameters. Invoke returns the deserialized response values, and
            ' element 0 holds the operation's return value, cast here to String.
            Dim results() As Object = Me.Invoke("getServerTime", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BegingetServerTime(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same request without waiting. The callback and asyncState are passed
            ' through unchanged, and the result must be collected with EndgetServerTime, using the
            ' IAsyncResult returned here.
            Return Me.BeginInvoke("getServerTime", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetServerTime(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke waits for the call started by BegingetServerTime if it is still running
            ' and rethrows any failure from it, so an error surfaces here rather than in the Begin
            ' method.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getServerTimeAsync()
            ' Passes Nothing as userState, so handlers of getServerTimeCompleted see Nothing in
            ' UserState for calls made through this overload.
            Me.getServerTimeAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getServerTimeAsync(ByVal userState As Object)
            ' The delegate is created on first use and then kept in the field, so repeated async
            ' calls reuse one delegate instead of allocating a new one each time.
            If (Me.getServerTimeOperationCompleted Is Nothing) Then
                Me.getServerTimeOperationCompleted = AddressOf Me.OngetServerTimeOperationCompleted
            End If
            ' InvokeAsync returns at once. When the response arrives, the stored delegate runs
            ' OngetServerTimeOperationCompleted with an InvokeCompletedEventArgs, posted to the
            ' synchronization context that was current when this call was made.
            Me.InvokeAsync("getServerTime", New Object(-1) {}, Me.getServerTimeOperationCompleted, userState)
        End Sub
        
        Private Sub OngetServerTimeOperationCompleted(ByVal arg As Object)
            ' getServerTimeCompletedEvent is the hidden field Visual Basic creates for the
            ' getServerTimeCompleted event. It is Nothing while no handler is attached, and in
            ' that case the outcome is dropped without building event arguments.
            If (Not (Me.getServerTimeCompletedEvent) Is Nothing) Then
                ' The cast holds because InvokeAsync hands an InvokeCompletedEventArgs to its
                ' completion delegate.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the typed event
                ' arguments. When Error is set or the call was cancelled, reading Result from them
                ' throws instead of returning a value.
                RaiseEvent getServerTimeCompleted(Me, New getServerTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://localost/SamWebservices/Service1/validateSN", RequestNamespace:="http://localost/SamWebservices/Service1", ResponseNamespace:="http://localost/SamWebservices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function validateSN(ByVal fName As String, ByVal lName As String, ByVal SNumber As String) As String
            ' The array order fName, lName, SNumber must match this method's parameter order,
            ' because Invoke pairs the values with the method's parameters by position when it
            ' builds the request.
            Dim results() As Object = Me.Invoke("validateSN", New Object() {fName, lName, SNumber})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginvalidateSN(ByVal fName As String, ByVal lName As String, ByVal SNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("validateSN", New Object() {fName, lName, SNumber}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndvalidateSN(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As with EndgetServerTime, a failure of the remote call is rethrown by EndInvoke
            ' before element 0 is cast to String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub validateSNAsync(ByVal fName As String, ByVal lName As String, ByVal SNumber As String)
            Me.validateSNAsync(fName, lName, SNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub validateSNAsync(ByVal fName As String, ByVal lName As String, ByVal SNumber As String, ByVal userState As Object)
            If (Me.validateSNOperationCompleted Is Nothing) Then
                Me.validateSNOperationCompleted = AddressOf Me.OnvalidateSNOperationCompleted
            End If
            Me.InvokeAsync("validateSN", New Object() {fName, lName, SNumber}, Me.validateSNOperationCompleted, userState)
        End Sub
        
        Private Sub OnvalidateSNOperationCompleted(ByVal arg As Object)
            If (Not (Me.validateSNCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent validateSNCompleted(Me, New validateSNCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://localost/SamWebservices/Service1/sendMail", RequestNamespace:="http://localost/SamWebservices/Service1", ResponseNamespace:="http://localost/SamWebservices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function sendMail(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String) As Boolean
            ' Unlike sendSMTPMail, which returns a String, this operation's first result is
            ' converted to Boolean. Under Visual Basic conversion rules, a Nothing in element 0
            ' becomes False.
            Dim results() As Object = Me.Invoke("sendMail", New Object() {id, sTo, sFrom, Subject, Msg})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginsendMail(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("sendMail", New Object() {id, sTo, sFrom, Subject, Msg}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndsendMail(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The same conversion applies here, so a False from EndsendMail does not by itself
            ' show whether the response carried a value.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub sendMailAsync(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String)
            Me.sendMailAsync(id, sTo, sFrom, Subject, Msg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub sendMailAsync(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String, ByVal userState As Object)
            If (Me.sendMailOperationCompleted Is Nothing) Then
                Me.sendMailOperationCompleted = AddressOf Me.OnsendMailOperationCompleted
            End If
            ' The five values go out in the order id, sTo, sFrom, Subject, Msg. Because all five
            ' are Strings, swapping two of them in a caller compiles without complaint and only
            ' changes what the server receives.
            Me.InvokeAsync("sendMail", New Object() {id, sTo, sFrom, Subject, Msg}, Me.sendMailOperationCompleted, userState)
        End Sub
        
        Private Sub OnsendMailOperationCompleted(ByVal arg As Object)
            If (Not (Me.sendMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent sendMailCompleted(Me, New sendMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://localost/SamWebservices/Service1/sendSMTPMail", RequestNamespace:="http://localost/SamWebservices/Service1", ResponseNamespace:="http://localost/SamWebservices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function sendSMTPMail(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String) As String
            ' Takes the same argument list as sendMail but yields a String. Here a Nothing in
            ' element 0 stays Nothing instead of becoming False.
            Dim results() As Object = Me.Invoke("sendSMTPMail", New Object() {id, sTo, sFrom, Subject, Msg})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginsendSMTPMail(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("sendSMTPMail", New Object() {id, sTo, sFrom, Subject, Msg}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndsendSMTPMail(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub sendSMTPMailAsync(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String)
            Me.sendSMTPMailAsync(id, sTo, sFrom, Subject, Msg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub sendSMTPMailAsync(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String, ByVal userState As Object)
            If (Me.sendSMTPMailOperationCompleted Is Nothing) Then
                Me.sendSMTPMailOperationCompleted = AddressOf Me.OnsendSMTPMailOperationCompleted
            End If
            Me.InvokeAsync("sendSMTPMail", New Object() {id, sTo, sFrom, Subject, Msg}, Me.sendSMTPMailOperationCompleted, userState)
        End Sub
        
        Private Sub OnsendSMTPMailOperationCompleted(ByVal arg As Object)
            If (Not (Me.sendSMTPMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent sendSMTPMailCompleted(Me, New sendSMTPMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://localost/SamWebservices/Service1/RunOdbcTransaction", RequestNamespace:="http://localost/SamWebservices/Service1", ResponseNamespace:="http://localost/SamWebservices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RunOdbcTransaction(ByVal myConnString As String, ByVal sqlStmt As String)
            ' The operation has no return value, so the array returned by Invoke is ignored; a
            ' failure of the remote call still throws from here.
            Me.Invoke("RunOdbcTransaction", New Object() {myConnString, sqlStmt})
        End Sub
        
        '''<remarks/>
        Public Function BeginRunOdbcTransaction(ByVal myConnString As String, ByVal sqlStmt As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("RunOdbcTransaction", New Object() {myConnString, sqlStmt}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndRunOdbcTransaction(ByVal asyncResult As System.IAsyncResult)
            ' There is nothing to return, but this call is still needed: it is where completion is
            ' awaited and any failure from the BeginRunOdbcTransaction call is rethrown.
            Me.EndInvoke(asyncResult)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RunOdbcTransactionAsync(ByVal myConnString As String, ByVal sqlStmt As String)
            Me.RunOdbcTransactionAsync(myConnString, sqlStmt, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RunOdbcTransactionAsync(ByVal myConnString As String, ByVal sqlStmt As String, ByVal userState As Object)
            If (Me.RunOdbcTransactionOperationCompleted Is Nothing) Then
                Me.RunOdbcTransactionOperationCompleted = AddressOf Me.OnRunOdbcTransactionOperationCompleted
            End If
            Me.InvokeAsync("RunOdbcTransaction", New Object() {myConnString, sqlStmt}, Me.RunOdbcTransactionOperationCompleted, userState)
        End Sub
        
        Private Sub OnRunOdbcTransactionOperationCompleted(ByVal arg As Object)
            If (Not (Me.RunOdbcTransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Uses the plain AsyncCompletedEventArgs because there is no result to carry, so
                ' only Error, Cancelled and UserState reach the handler.
                RaiseEvent RunOdbcTransactionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://localost/SamWebservices/Service1/RunOleDBTransaction", RequestNamespace:="http://localost/SamWebservices/Service1", ResponseNamespace:="http://localost/SamWebservices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RunOleDBTransaction(ByVal myConnString As String, ByVal sqlStmt As String)
            ' Has the same shape and parameters as RunOdbcTransaction, but the request is sent as
            ' the RunOleDBTransaction operation.
            Me.Invoke("RunOleDBTransaction", New Object() {myConnString, sqlStmt})
        End Sub
        
        '''<remarks/>
        Public Function BeginRunOleDBTransaction(ByVal myConnString As String, ByVal sqlStmt As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("RunOleDBTransaction", New Object() {myConnString, sqlStmt}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Sub EndRunOleDBTransaction(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RunOleDBTransactionAsync(ByVal myConnString As String, ByVal sqlStmt As String)
            Me.RunOleDBTransactionAsync(myConnString, sqlStmt, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RunOleDBTransactionAsync(ByVal myConnString As String, ByVal sqlStmt As String, ByVal userState As Object)
            If (Me.RunOleDBTransactionOperationCompleted Is Nothing) Then
                Me.RunOleDBTransactionOperationCompleted = AddressOf Me.OnRunOleDBTransactionOperationCompleted
            End If
            Me.InvokeAsync("RunOleDBTransaction", New Object() {myConnString, sqlStmt}, Me.RunOleDBTransactionOperationCompleted, userState)
        End Sub
        
        Private Sub OnRunOleDBTransactionOperationCompleted(ByVal arg As Object)
            If (Not (Me.RunOleDBTransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RunOleDBTransactionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://localost/SamWebservices/Service1/getConfig", RequestNamespace:="http://localost/SamWebservices/Service1", ResponseNamespace:="http://localost/SamWebservices/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getConfig(ByVal id As String, ByVal key As String) As Object
            ' Element 0 is returned as Object without a cast, so its runtime type is whatever
            ' deserialization of the response produced, and callers must test or convert it
            ' themselves.
            Dim results() As Object = Me.Invoke("getConfig", New Object() {id, key})
            Return results(0)
        End Function
        
        '''<remarks/>
        Public Function BegingetConfig(ByVal id As String, ByVal key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getConfig", New Object() {id, key}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndgetConfig(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Like getConfig, this returns element 0 uncast. A failed call throws from EndInvoke
            ' before this line is reached.
            Return results(0)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getConfigAsync(ByVal id As String, ByVal key As String)
            Me.getConfigAsync(id, key, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getConfigAsync(ByVal id As String, ByVal key As String, ByVal userState As Object)
            If (Me.getConfigOperationCompleted Is Nothing) Then
                Me.getConfigOperationCompleted = AddressOf Me.OngetConfigOperationCompleted
            End If
            Me.InvokeAsync("getConfig", New Object() {id, key}, Me.getConfigOperationCompleted, userState)
        End Sub
        
        Private Sub OngetConfigOperationCompleted(ByVal arg As Object)
            If (Not (Me.getConfigCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' getConfigCompletedEventArgs also exposes Result as Object, so handlers receive
                ' the same uncast value as the synchronous call returns.
                RaiseEvent getConfigCompleted(Me, New getConfigCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which looks up a pending operation by the userState
            ' object that was passed to one of the ...Async overloads.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing yields False before the Uri constructor is reached.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes this constructor throw
            ' UriFormatException. The exception propagates to the Service1 constructor or the Url
            ' setter that called this method.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' For a URL without an explicit port, Uri.Port reports the scheme's default, such as
            ' 80 for http or 443 for https, so such URLs fail the 1024 test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace

Namespace com.alsarix.web
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getServerTimeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values deserialized from the response; element 0 is the getServerTime return
        ''' value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly creates these arguments; Service1 builds
        ''' them in OngetServerTimeOperationCompleted from the InvokeCompletedEventArgs it receives.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws before any result is read: a TargetInvocationException wrapping Error if
                ' the call failed, or an InvalidOperationException if it was cancelled.
                Me.RaiseExceptionIfNecessary
                ' This line is reached only for a call that neither failed nor was cancelled, so
                ' results holds the response, and element 0 is cast to String.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class validateSNCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the validateSN reply as a String; as in getServerTimeCompletedEventArgs,
                ' reading it after a failed or cancelled call throws instead.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class sendMailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Converts element 0 to Boolean, so a Nothing there reads as False, just as in the
                ' synchronous sendMail.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class sendSMTPMailCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the sendSMTPMail reply as a String; a Nothing in element 0 is returned
                ' as Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getSNStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 is returned as Object without any cast, so the handler must work out
                ' its runtime type.
                Return Me.results(0)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class validateSNESCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Converts element 0 to Integer; under Visual Basic rules a Nothing there becomes
                ' 0, so a 0 may also stand for an empty response.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ValidateActionEsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' As in validateSNESCompletedEventArgs, element 0 is converted to Integer, and a
                ' Nothing there reads as 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class activationExistCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Converts element 0 to Boolean, so a Nothing there reads as False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class getConfigCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Object
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns element 0 uncast, matching the Object that getConfig and EndgetConfig
                ' return for the same operation.
                Return Me.results(0)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    Public Delegate Sub getServerTimeCompletedEventHandler(ByVal sender As Object, ByVal e As getServerTimeCompletedEventArgs)
    
    '''<remarks/>
    Public Delegate Sub validateSNCompletedEventHandler(ByVal sender As Object, ByVal e As validateSNCompletedEventArgs)
    
    '''<remarks/>
    Public Delegate Sub sendMailCompletedEventHandler(ByVal sender As Object, ByVal e As sendMailCompletedEventArgs)
    
    '''<remarks/>
    Public Delegate Sub sendSMTPMailCompletedEventHandler(ByVal sender As Object, ByVal e As sendSMTPMailCompletedEventArgs)
    
    '''<remarks/>
    Public Delegate Sub getSNStatusCompletedEventHandler(ByVal sender As Object, ByVal e As getSNStatusCompletedEventArgs)
    
    '''<remarks/>
    Public Delegate Sub validateSNESCompletedEventHandler(ByVal sender As Object, ByVal e As validateSNESCompletedEventArgs)
    
    '''<remarks/>
    Public Delegate Sub ValidateActionEsCompletedEventHandler(ByVal sender As Object, ByVal e As ValidateActionEsCompletedEventArgs)
    
    '''<remarks/>
    Public Delegate Sub activationExistCompletedEventHandler(ByVal sender As Object, ByVal e As activationExistCompletedEventArgs)
    
    '''<remarks/>
    Public Delegate Sub getConfigCompletedEventHandler(ByVal sender As Object, ByVal e As getConfigCompletedEventArgs)
    
    '''<remarks/>
    Public Delegate Sub RunOdbcTransactionCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    '''<remarks/>
    Public Delegate Sub RunOleDBTransactionCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
End Namespace
