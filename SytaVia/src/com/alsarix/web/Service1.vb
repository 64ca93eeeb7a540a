Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.alsarix.web
    
    ''' <summary>
    ''' Client proxy for one SOAP web service, built on SoapHttpClientProtocol. Each remote
    ''' operation is offered in three calling styles that all end up in the base class: a blocking
    ''' method that calls Invoke, a Begin/End pair over BeginInvoke and EndInvoke, and an
    ''' event-based XxxAsync method that calls InvokeAsync and reports through a matching
    ''' XxxCompleted event. The binding name and namespace in this attribute must match the service
    ''' description, or the server will not recognise the requests.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Service1Soap", [Namespace]:="http://www.alsarix.com/alsarix/Service1")>  _
    Public Class Service1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for getServerTimeAsync. It stays Nothing until the first
        ''' asynchronous call, which then fills it with a delegate to
        ''' OngetServerTimeOperationCompleted and reuses that delegate for every later call. The
        ''' other ten OperationCompleted fields below follow the same pattern, one per operation.
        ''' </summary>
        Private getServerTimeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private validateSNOperationCompleted As System.Threading.SendOrPostCallback
        
        Private sendMailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private sendSMTPMailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getSNStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private validateSNESOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ValidateActionEsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private activationExistOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Shares the lazy setup with its siblings. The ODBC and OleDB operations return nothing,
        ''' so their completion handlers report only an error, a cancel flag and the caller's state.
        ''' </summary>
        Private RunOdbcTransactionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RunOleDBTransactionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private getConfigOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor itself turned on UseDefaultCredentials for a localhost
        ''' endpoint. The Url setter reads it to decide whether it may undo that automatic choice;
        ''' any assignment through the public UseDefaultCredentials property makes it True for good.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint is assigned through the shadowed Url property, so the setter's credential
        ''' logic runs even here. The previous base URL fails the localhost test (a null URL returns
        ''' False), so the setter just stores the value.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://web.alsarix.com/alsarix/samservice.asmx"
            ' The built-in endpoint names a remote host on the default port 80, so this test is
            ' False and the Else branch runs. The True branch is reached only when the URL above
            ' is changed to a localhost address with a port of 1024 or higher.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed property, whose setter marks the flag True. The
                ' next line must therefore come after it to record that the choice was automatic,
                ' not the caller's.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' With a remote default endpoint the flag is forced True, so later Url changes
                ' never clear UseDefaultCredentials on their own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base Url so that changing the endpoint can undo default credentials that were
        ''' switched on automatically. The getter is a plain pass-through.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old base URL (read before it is replaced
                ' below) is localhost on port 1024 or higher, the caller never set credentials,
                ' and the new URL is not such a localhost address. For example, moving from
                ' localhost port 8080 to any remote host clears the flag, while moving from
                ' localhost port 8080 to localhost port 9090 keeps it.
                If ((Me.IsLocalFileSystemWebService(MyBase.Url)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so useDefaultCredentialsSetExplicitly
                    ' stays False and a later move back to localhost is still treated as
                    ' automatic.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base URL is replaced only after the old value has been checked above. A
                ' malformed new value throws from the Uri parse in IsLocalFileSystemWebService
                ' before this line runs.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hides the base property so that any caller assignment, even one that repeats the current
        ''' value, is remembered as explicit. From then on the Url setter leaves the setting alone.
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
        ''' Raised once per getServerTimeAsync call when the call finishes, fails or is cancelled.
        ''' It is raised only while at least one handler is attached. The events below work the same
        ''' way for their operations.
        ''' </summary>
        Public Event getServerTimeCompleted As getServerTimeCompletedEventHandler
        
        Public Event validateSNCompleted As validateSNCompletedEventHandler
        
        Public Event sendMailCompleted As sendMailCompletedEventHandler
        
        Public Event sendSMTPMailCompleted As sendSMTPMailCompletedEventHandler
        
        Public Event getSNStatusCompleted As getSNStatusCompletedEventHandler
        
        Public Event validateSNESCompleted As validateSNESCompletedEventHandler
        
        Public Event ValidateActionEsCompleted As ValidateActionEsCompletedEventHandler
        
        Public Event activationExistCompleted As activationExistCompletedEventHandler
        
        Public Event RunOdbcTransactionCompleted As RunOdbcTransactionCompletedEventHandler
        
        Public Event RunOleDBTransactionCompleted As RunOleDBTransactionCompletedEventHandler
        
        Public Event getConfigCompleted As getConfigCompletedEventHandler
        
        ''' <summary>
        ''' Maps the method to the SOAP operation: the first string is the SOAPAction header, and
        ''' Literal plus Wrapped means the request body is one element named after the operation,
        ''' holding the parameters as child elements in declaration order. Changing these strings or
        ''' the parameter names breaks matching on the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alsarix.com/alsarix/Service1/getServerTime", RequestNamespace:="http://www.alsarix.com/alsarix/Service1", ResponseNamespace:="http://www.alsarix.com/alsarix/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getServerTime() As String
            ' The operation takes no parameters, so a zero-length array is sent (upper bound -1).
            ' Invoke returns the deserialized return values, and index 0 holds the only one.
            ' Faults surface as exceptions from Invoke rather than as a result.
            Dim results() As Object = Me.Invoke("getServerTime", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the call without blocking. The returned IAsyncResult must later be handed to
        ''' EndgetServerTime to collect the result and to observe any fault. The callback and
        ''' asyncState are passed straight through to the base class.
        ''' </summary>
        Public Function BegingetServerTime(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getServerTime", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the call started by BegingetServerTime finishes. It rethrows any failure of
        ''' that call, then casts the single return value to String.
        ''' </summary>
        Public Function EndgetServerTime(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the user state. Such a call cannot be
        ''' singled out later through CancelAsync.
        ''' </summary>
        Public Overloads Sub getServerTimeAsync()
            Me.getServerTimeAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based form: the result arrives through getServerTimeCompleted instead of a return
        ''' value. The userState object is the key that CancelAsync uses to match this call.
        ''' </summary>
        Public Overloads Sub getServerTimeAsync(ByVal userState As Object)
            ' The delegate is created only once. Each later call passes the same instance to
            ' InvokeAsync, so repeated calls do not allocate new callbacks.
            If (Me.getServerTimeOperationCompleted Is Nothing) Then
                Me.getServerTimeOperationCompleted = AddressOf Me.OngetServerTimeOperationCompleted
            End If
            Me.InvokeAsync("getServerTime", New Object(-1) {}, Me.getServerTimeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes. The arg it receives is the base class's
        ''' InvokeCompletedEventArgs for this call.
        ''' </summary>
        Private Sub OngetServerTimeOperationCompleted(ByVal arg As Object)
            ' Reads the hidden backing field of the event, which is Nothing while no handler is
            ' attached. In that case the result is dropped without building an event-args object.
            If (Not (Me.getServerTimeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the raw Results array, the Error, the cancel flag and the caller's
                ' userState to the operation-specific event-args class. Results is passed even
                ' when Error is set, so handlers should check Error before reading the result.
                RaiseEvent getServerTimeCompleted(Me, New getServerTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The three string parameters become child elements of the wrapped request, in this order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alsarix.com/alsarix/Service1/validateSN", RequestNamespace:="http://www.alsarix.com/alsarix/Service1", ResponseNamespace:="http://www.alsarix.com/alsarix/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function validateSN(ByVal fName As String, ByVal lName As String, ByVal SNumber As String) As String
            ' Invoke serializes the array positionally against the method's parameters, so the
            ' element order here must match the signature above. A Nothing argument is still sent
            ' in its slot.
            Dim results() As Object = Me.Invoke("validateSN", New Object() {fName, lName, SNumber})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginvalidateSN(ByVal fName As String, ByVal lName As String, ByVal SNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("validateSN", New Object() {fName, lName, SNumber}, callback, asyncState)
        End Function
        
        Public Function EndvalidateSN(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub validateSNAsync(ByVal fName As String, ByVal lName As String, ByVal SNumber As String)
            Me.validateSNAsync(fName, lName, SNumber, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-delegate setup as the other Async methods, with the three arguments packed in
        ''' signature order.
        ''' </summary>
        Public Overloads Sub validateSNAsync(ByVal fName As String, ByVal lName As String, ByVal SNumber As String, ByVal userState As Object)
            If (Me.validateSNOperationCompleted Is Nothing) Then
                Me.validateSNOperationCompleted = AddressOf Me.OnvalidateSNOperationCompleted
            End If
            Me.InvokeAsync("validateSN", New Object() {fName, lName, SNumber}, Me.validateSNOperationCompleted, userState)
        End Sub
        
        Private Sub OnvalidateSNOperationCompleted(ByVal arg As Object)
            If (Not (Me.validateSNCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is handed over uncast. The String conversion is left to
                ' validateSNCompletedEventArgs.
                RaiseEvent validateSNCompleted(Me, New validateSNCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The same five string parameters are used by sendSMTPMail below, but this operation
        ''' returns a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alsarix.com/alsarix/Service1/sendMail", RequestNamespace:="http://www.alsarix.com/alsarix/Service1", ResponseNamespace:="http://www.alsarix.com/alsarix/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function sendMail(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String) As Boolean
            Dim results() As Object = Me.Invoke("sendMail", New Object() {id, sTo, sFrom, Subject, Msg})
            ' Option Strict Off allows this narrowing conversion. If the response held something
            ' other than a Boolean-convertible value, CType would throw InvalidCastException here.
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginsendMail(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("sendMail", New Object() {id, sTo, sFrom, Subject, Msg}, callback, asyncState)
        End Function
        
        Public Function EndsendMail(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the completion event reports a UserState of Nothing.
        ''' </summary>
        Public Overloads Sub sendMailAsync(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String)
            Me.sendMailAsync(id, sTo, sFrom, Subject, Msg, Nothing)
        End Sub
        
        Public Overloads Sub sendMailAsync(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String, ByVal userState As Object)
            If (Me.sendMailOperationCompleted Is Nothing) Then
                Me.sendMailOperationCompleted = AddressOf Me.OnsendMailOperationCompleted
            End If
            Me.InvokeAsync("sendMail", New Object() {id, sTo, sFrom, Subject, Msg}, Me.sendMailOperationCompleted, userState)
        End Sub
        
        Private Sub OnsendMailOperationCompleted(ByVal arg As Object)
            If (Not (Me.sendMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent sendMailCompleted(Me, New sendMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same five parameters as sendMail but is declared to return a String rather
        ''' than a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alsarix.com/alsarix/Service1/sendSMTPMail", RequestNamespace:="http://www.alsarix.com/alsarix/Service1", ResponseNamespace:="http://www.alsarix.com/alsarix/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function sendSMTPMail(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String) As String
            Dim results() As Object = Me.Invoke("sendSMTPMail", New Object() {id, sTo, sFrom, Subject, Msg})
            ' The reply is cast to String. An element that is missing or nil would reach the
            ' caller as Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Function BeginsendSMTPMail(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("sendSMTPMail", New Object() {id, sTo, sFrom, Subject, Msg}, callback, asyncState)
        End Function
        
        Public Function EndsendSMTPMail(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub sendSMTPMailAsync(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String)
            Me.sendSMTPMailAsync(id, sTo, sFrom, Subject, Msg, Nothing)
        End Sub
        
        Public Overloads Sub sendSMTPMailAsync(ByVal id As String, ByVal sTo As String, ByVal sFrom As String, ByVal Subject As String, ByVal Msg As String, ByVal userState As Object)
            If (Me.sendSMTPMailOperationCompleted Is Nothing) Then
                Me.sendSMTPMailOperationCompleted = AddressOf Me.OnsendSMTPMailOperationCompleted
            End If
            ' Each asynchronous call sends a fresh argument array, so arrays from concurrent calls
            ' are never shared.
            Me.InvokeAsync("sendSMTPMail", New Object() {id, sTo, sFrom, Subject, Msg}, Me.sendSMTPMailOperationCompleted, userState)
        End Sub
        
        Private Sub OnsendSMTPMailOperationCompleted(ByVal arg As Object)
            If (Not (Me.sendSMTPMailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent sendSMTPMailCompleted(Me, New sendSMTPMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Declared to return Object, so no cast is made and the runtime type of the value is
        ''' whatever the XML serializer produced for the response. Callers must test that type
        ''' before using it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alsarix.com/alsarix/Service1/getSNStatus", RequestNamespace:="http://www.alsarix.com/alsarix/Service1", ResponseNamespace:="http://www.alsarix.com/alsarix/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getSNStatus(ByVal id As String, ByVal wPC As String, ByVal wSN As String, ByVal wFname As String, ByVal wProd As String) As Object
            Dim results() As Object = Me.Invoke("getSNStatus", New Object() {id, wPC, wSN, wFname, wProd})
            ' Returned as is, with no conversion. The same applies to EndgetSNStatus and
            ' getConfig.
            Return results(0)
        End Function
        
        Public Function BegingetSNStatus(ByVal id As String, ByVal wPC As String, ByVal wSN As String, ByVal wFname As String, ByVal wProd As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getSNStatus", New Object() {id, wPC, wSN, wFname, wProd}, callback, asyncState)
        End Function
        
        Public Function EndgetSNStatus(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
        
        Public Overloads Sub getSNStatusAsync(ByVal id As String, ByVal wPC As String, ByVal wSN As String, ByVal wFname As String, ByVal wProd As String)
            Me.getSNStatusAsync(id, wPC, wSN, wFname, wProd, Nothing)
        End Sub
        
        Public Overloads Sub getSNStatusAsync(ByVal id As String, ByVal wPC As String, ByVal wSN As String, ByVal wFname As String, ByVal wProd As String, ByVal userState As Object)
            If (Me.getSNStatusOperationCompleted Is Nothing) Then
                Me.getSNStatusOperationCompleted = AddressOf Me.OngetSNStatusOperationCompleted
            End If
            ' Five arguments go out in signature order: id, wPC, wSN, wFname, wProd.
            Me.InvokeAsync("getSNStatus", New Object() {id, wPC, wSN, wFname, wProd}, Me.getSNStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OngetSNStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.getSNStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getSNStatusCompleted(Me, New getSNStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an Integer. The meaning of its values is decided by the server and is not
        ''' interpreted here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alsarix.com/alsarix/Service1/validateSNES", RequestNamespace:="http://www.alsarix.com/alsarix/Service1", ResponseNamespace:="http://www.alsarix.com/alsarix/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function validateSNES(ByVal id As String, ByVal sn As String, ByVal fullName As String, ByVal pubKey As String) As Integer
            Dim results() As Object = Me.Invoke("validateSNES", New Object() {id, sn, fullName, pubKey})
            ' CType converts the deserialized value to Integer. A value that cannot be converted
            ' throws InvalidCastException.
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginvalidateSNES(ByVal id As String, ByVal sn As String, ByVal fullName As String, ByVal pubKey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("validateSNES", New Object() {id, sn, fullName, pubKey}, callback, asyncState)
        End Function
        
        Public Function EndvalidateSNES(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub validateSNESAsync(ByVal id As String, ByVal sn As String, ByVal fullName As String, ByVal pubKey As String)
            Me.validateSNESAsync(id, sn, fullName, pubKey, Nothing)
        End Sub
        
        Public Overloads Sub validateSNESAsync(ByVal id As String, ByVal sn As String, ByVal fullName As String, ByVal pubKey As String, ByVal userState As Object)
            If (Me.validateSNESOperationCompleted Is Nothing) Then
                Me.validateSNESOperationCompleted = AddressOf Me.OnvalidateSNESOperationCompleted
            End If
            Me.InvokeAsync("validateSNES", New Object() {id, sn, fullName, pubKey}, Me.validateSNESOperationCompleted, userState)
        End Sub
        
        Private Sub OnvalidateSNESOperationCompleted(ByVal arg As Object)
            If (Not (Me.validateSNESCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent validateSNESCompleted(Me, New validateSNESCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the others, this operation's name starts with a capital letter. The action string
        ''' and the name passed to Invoke must keep that exact case.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alsarix.com/alsarix/Service1/ValidateActionEs", RequestNamespace:="http://www.alsarix.com/alsarix/Service1", ResponseNamespace:="http://www.alsarix.com/alsarix/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidateActionEs(ByVal id As String, ByVal pubID As String, ByVal activationID As String, ByVal SN As String) As Integer
            Dim results() As Object = Me.Invoke("ValidateActionEs", New Object() {id, pubID, activationID, SN})
            ' The parameter named SN is sent in the fourth position, after activationID.
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginValidateActionEs(ByVal id As String, ByVal pubID As String, ByVal activationID As String, ByVal SN As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ValidateActionEs", New Object() {id, pubID, activationID, SN}, callback, asyncState)
        End Function
        
        Public Function EndValidateActionEs(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub ValidateActionEsAsync(ByVal id As String, ByVal pubID As String, ByVal activationID As String, ByVal SN As String)
            Me.ValidateActionEsAsync(id, pubID, activationID, SN, Nothing)
        End Sub
        
        Public Overloads Sub ValidateActionEsAsync(ByVal id As String, ByVal pubID As String, ByVal activationID As String, ByVal SN As String, ByVal userState As Object)
            If (Me.ValidateActionEsOperationCompleted Is Nothing) Then
                Me.ValidateActionEsOperationCompleted = AddressOf Me.OnValidateActionEsOperationCompleted
            End If
            Me.InvokeAsync("ValidateActionEs", New Object() {id, pubID, activationID, SN}, Me.ValidateActionEsOperationCompleted, userState)
        End Sub
        
        Private Sub OnValidateActionEsOperationCompleted(ByVal arg As Object)
            If (Not (Me.ValidateActionEsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ValidateActionEsCompleted(Me, New ValidateActionEsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The computer parameter is sent between id and sn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alsarix.com/alsarix/Service1/activationExist", RequestNamespace:="http://www.alsarix.com/alsarix/Service1", ResponseNamespace:="http://www.alsarix.com/alsarix/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function activationExist(ByVal id As String, ByVal computer As String, ByVal sn As String) As Boolean
            Dim results() As Object = Me.Invoke("activationExist", New Object() {id, computer, sn})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginactivationExist(ByVal id As String, ByVal computer As String, ByVal sn As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("activationExist", New Object() {id, computer, sn}, callback, asyncState)
        End Function
        
        Public Function EndactivationExist(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Converts the single result to Boolean, the same way as the blocking activationExist.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub activationExistAsync(ByVal id As String, ByVal computer As String, ByVal sn As String)
            Me.activationExistAsync(id, computer, sn, Nothing)
        End Sub
        
        Public Overloads Sub activationExistAsync(ByVal id As String, ByVal computer As String, ByVal sn As String, ByVal userState As Object)
            If (Me.activationExistOperationCompleted Is Nothing) Then
                Me.activationExistOperationCompleted = AddressOf Me.OnactivationExistOperationCompleted
            End If
            Me.InvokeAsync("activationExist", New Object() {id, computer, sn}, Me.activationExistOperationCompleted, userState)
        End Sub
        
        Private Sub OnactivationExistOperationCompleted(ByVal arg As Object)
            If (Not (Me.activationExistCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent activationExistCompleted(Me, New activationExistCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A Sub with no return value. The call still blocks until the server replies, and a fault
        ''' is thrown as an exception from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alsarix.com/alsarix/Service1/RunOdbcTransaction", RequestNamespace:="http://www.alsarix.com/alsarix/Service1", ResponseNamespace:="http://www.alsarix.com/alsarix/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RunOdbcTransaction(ByVal myConnString As String, ByVal sqlStmt As String)
            ' The returned array is ignored because the operation has no results. The connection
            ' string and statement are sent as plain parameters in this order.
            Me.Invoke("RunOdbcTransaction", New Object() {myConnString, sqlStmt})
        End Sub
        
        Public Function BeginRunOdbcTransaction(ByVal myConnString As String, ByVal sqlStmt As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("RunOdbcTransaction", New Object() {myConnString, sqlStmt}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Has no result to return, but it must still be called to finish the operation and to
        ''' rethrow any failure.
        ''' </summary>
        Public Sub EndRunOdbcTransaction(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub RunOdbcTransactionAsync(ByVal myConnString As String, ByVal sqlStmt As String)
            Me.RunOdbcTransactionAsync(myConnString, sqlStmt, Nothing)
        End Sub
        
        Public Overloads Sub RunOdbcTransactionAsync(ByVal myConnString As String, ByVal sqlStmt As String, ByVal userState As Object)
            If (Me.RunOdbcTransactionOperationCompleted Is Nothing) Then
                Me.RunOdbcTransactionOperationCompleted = AddressOf Me.OnRunOdbcTransactionOperationCompleted
            End If
            Me.InvokeAsync("RunOdbcTransaction", New Object() {myConnString, sqlStmt}, Me.RunOdbcTransactionOperationCompleted, userState)
        End Sub
        
        Private Sub OnRunOdbcTransactionOperationCompleted(ByVal arg As Object)
            If (Not (Me.RunOdbcTransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No operation-specific args class exists for a void operation, so the plain
                ' AsyncCompletedEventArgs carries just Error, Cancelled and UserState.
                RaiseEvent RunOdbcTransactionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Mirrors RunOdbcTransaction: same two parameters, no return value, and a distinct SOAP
        ''' action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alsarix.com/alsarix/Service1/RunOleDBTransaction", RequestNamespace:="http://www.alsarix.com/alsarix/Service1", ResponseNamespace:="http://www.alsarix.com/alsarix/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RunOleDBTransaction(ByVal myConnString As String, ByVal sqlStmt As String)
            Me.Invoke("RunOleDBTransaction", New Object() {myConnString, sqlStmt})
        End Sub
        
        Public Function BeginRunOleDBTransaction(ByVal myConnString As String, ByVal sqlStmt As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("RunOleDBTransaction", New Object() {myConnString, sqlStmt}, callback, asyncState)
        End Function
        
        Public Sub EndRunOleDBTransaction(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        Public Overloads Sub RunOleDBTransactionAsync(ByVal myConnString As String, ByVal sqlStmt As String)
            Me.RunOleDBTransactionAsync(myConnString, sqlStmt, Nothing)
        End Sub
        
        Public Overloads Sub RunOleDBTransactionAsync(ByVal myConnString As String, ByVal sqlStmt As String, ByVal userState As Object)
            If (Me.RunOleDBTransactionOperationCompleted Is Nothing) Then
                Me.RunOleDBTransactionOperationCompleted = AddressOf Me.OnRunOleDBTransactionOperationCompleted
            End If
            Me.InvokeAsync("RunOleDBTransaction", New Object() {myConnString, sqlStmt}, Me.RunOleDBTransactionOperationCompleted, userState)
        End Sub
        
        Private Sub OnRunOleDBTransactionOperationCompleted(ByVal arg As Object)
            If (Not (Me.RunOleDBTransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with the ODBC variant, only the completion status and the caller's state
                ' reach the handler.
                RaiseEvent RunOleDBTransactionCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an untyped Object, handled the same way as getSNStatus.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alsarix.com/alsarix/Service1/getConfig", RequestNamespace:="http://www.alsarix.com/alsarix/Service1", ResponseNamespace:="http://www.alsarix.com/alsarix/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getConfig(ByVal id As String, ByVal key As String) As Object
            ' The two arguments are sent in the order id, key.
            Dim results() As Object = Me.Invoke("getConfig", New Object() {id, key})
            Return results(0)
        End Function
        
        Public Function BegingetConfig(ByVal id As String, ByVal key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getConfig", New Object() {id, key}, callback, asyncState)
        End Function
        
        Public Function EndgetConfig(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
        
        Public Overloads Sub getConfigAsync(ByVal id As String, ByVal key As String)
            Me.getConfigAsync(id, key, Nothing)
        End Sub
        
        Public Overloads Sub getConfigAsync(ByVal id As String, ByVal key As String, ByVal userState As Object)
            If (Me.getConfigOperationCompleted Is Nothing) Then
                Me.getConfigOperationCompleted = AddressOf Me.OngetConfigOperationCompleted
            End If
            Me.InvokeAsync("getConfig", New Object() {id, key}, Me.getConfigOperationCompleted, userState)
        End Sub
        
        Private Sub OngetConfigOperationCompleted(ByVal arg As Object)
            If (Not (Me.getConfigCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the raw Results array. getConfigCompletedEventArgs decides how the
                ' untyped value is exposed.
                RaiseEvent getConfigCompleted(Me, New getConfigCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base method and forwards userState to it. Only a pending XxxAsync call started
        ''' with that same userState object is affected; Begin/End calls and blocking calls are not
        ''' cancelled here.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only when the URL's host is localhost and its port is 1024 or higher. Used
        ''' by the constructor and the Url setter to decide whether UseDefaultCredentials is managed
        ''' automatically.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null URL returns False before any parsing, so the first check in the Url setter
            ' works while no URL has been set yet.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Parses the URL as an absolute Uri. A relative or malformed string throws
            ' UriFormatException, which propagates out of the Url setter and the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host or a low port falls through to False.
            Return false
        End Function
    End Class
    
End Namespace
