' Calls a remote SOAP service over HTTP through the SoapHttpClientProtocol base class, with one
' wrapper per service operation. Each blocking wrapper packs its arguments into an object array in
' parameter order and calls Invoke. It then copies elements 1 onward of the returned array back
' into its ByRef parameters and returns element 0 as the integer status. Twelve of the fifteen
' operations also have an event-based form: the Async method starts InvokeAsync with a cached
' callback, and the callback wraps the base class's completion data in a typed
' MTS_CompletedEventArgs subclass before raising the matching Completed event. Those typed
' arguments read the same results array by index, so index 0 is the status and the out-values
' follow in ByRef order. The address comes from application settings, and Url and
' UseDefaultCredentials share a flag that decides whether default credentials stay on when the
' address moves away from a local server.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Every SoapDocumentMethod below uses this same namespace for request and response, with literal,
''' wrapped parameters: each argument is written as a child element of a wrapper element named after
''' the operation. A namespace change therefore has to be made everywhere at once.
''' DebuggerStepThrough makes the debugger step over these members unless a breakpoint is placed
''' inside them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="MTS_WebServiceSoap", [Namespace]:="https://ws.arkom.co.il/")>  _
Public Class MTS_WebService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' One cached completion callback per asynchronous operation. Each starts as Nothing, is bound
    ''' on the first Async call of its operation and is then reused by every later call on this
    ''' instance, so no new delegate is made per call.
    ''' </summary>
    Private MTS_PingOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MTS_GetTransactionIDOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MTS_PutTransactionRequestOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MTS_GetTransactionResultsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MTS_PutMultiTransactionRequestOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MTS_GetMultiTransactionResultsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MTS_GetErrorDescriptionOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MTS_SendNotesOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MTS_PutTransactionAcknowledgeOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MTS_TokenHandlerOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MTS_GetTerminalDBOperationCompleted As System.Threading.SendOrPostCallback
    
    Private MTS_TerminalDB_AckOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' True once a caller has set UseDefaultCredentials through this class, or when the starting
    ''' address is not local. Nothing ever sets it back to False after construction. While it is
    ''' False, the Url setter may switch default credentials off.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    '''<remarks/>
    Public Sub New()
        MyBase.New
        ' The address is read from application settings at construction, so every new instance
        ' starts at the configured endpoint until Url is set.
        Me.Url = My.MySettings.Default.WS_Demo_ws_mts_MTS_WebService
        ' A local address here means localhost on port 1024 or above, as decided by
        ' IsLocalFileSystemWebService. Default credentials are switched on for it without being
        ' marked explicit, so a later move to a remote address through Url turns them off again.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            Me.UseDefaultCredentials = true
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' With a remote starting address the flag is set at once, so for this instance the Url
            ' setter never changes UseDefaultCredentials.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Because this property shadows rather than overrides, the credential check runs only when Url
    ''' is set through a reference typed as MTS_WebService. Setting it through a base-class
    ''' reference skips the check.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' Example: constructed on localhost port 8080 with credentials never set by the
            ' caller, then Url set to a remote host. All three tests hold, so default credentials
            ' are turned off before the new address is stored. Moving to another localhost port of
            ' 1024 or above fails the third test and leaves them on.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes the base property directly so the explicit flag stays False, unlike the
                ' UseDefaultCredentials setter of this class.
                MyBase.UseDefaultCredentials = false
            End If
            ' The old address is tested before this assignment. Storing the new value first would
            ' make the first test look at the wrong address.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Any set, even to the value already in place, marks the choice as explicit and stops the Url
    ''' setter from changing it afterwards.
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
    
    '''<remarks/>
    Public Event MTS_PingCompleted As MTS_PingCompletedEventHandler
    
    '''<remarks/>
    Public Event MTS_GetTransactionIDCompleted As MTS_GetTransactionIDCompletedEventHandler
    
    '''<remarks/>
    Public Event MTS_PutTransactionRequestCompleted As MTS_PutTransactionRequestCompletedEventHandler
    
    '''<remarks/>
    Public Event MTS_GetTransactionResultsCompleted As MTS_GetTransactionResultsCompletedEventHandler
    
    '''<remarks/>
    Public Event MTS_PutMultiTransactionRequestCompleted As MTS_PutMultiTransactionRequestCompletedEventHandler
    
    '''<remarks/>
    Public Event MTS_GetMultiTransactionResultsCompleted As MTS_GetMultiTransactionResultsCompletedEventHandler
    
    '''<remarks/>
    Public Event MTS_GetErrorDescriptionCompleted As MTS_GetErrorDescriptionCompletedEventHandler
    
    '''<remarks/>
    Public Event MTS_SendNotesCompleted As MTS_SendNotesCompletedEventHandler
    
    '''<remarks/>
    Public Event MTS_PutTransactionAcknowledgeCompleted As MTS_PutTransactionAcknowledgeCompletedEventHandler
    
    '''<remarks/>
    Public Event MTS_TokenHandlerCompleted As MTS_TokenHandlerCompletedEventHandler
    
    '''<remarks/>
    Public Event MTS_GetTerminalDBCompleted As MTS_GetTerminalDBCompletedEventHandler
    
    '''<remarks/>
    Public Event MTS_TerminalDB_AckCompleted As MTS_TerminalDB_AckCompletedEventHandler
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_Ping", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_Ping(ByVal TerminalNum As String, ByVal Password As String) As Integer
        ' Sends the terminal number and password, and the reply array carries only the integer
        ' status at index 0. A SOAP fault from the server surfaces as a SoapException thrown by
        ' Invoke, not as a status value.
        Dim results() As Object = Me.Invoke("MTS_Ping", New Object() {TerminalNum, Password})
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub MTS_PingAsync(ByVal TerminalNum As String, ByVal Password As String)
        ' Passes Nothing as userState. The completion event still fires, and its UserState is
        ' Nothing.
        Me.MTS_PingAsync(TerminalNum, Password, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub MTS_PingAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal userState As Object)
        ' Binds the callback once and keeps it in the field, so repeated pings share one delegate.
        If (Me.MTS_PingOperationCompleted Is Nothing) Then
            Me.MTS_PingOperationCompleted = AddressOf Me.OnMTS_PingOperationCompleted
        End If
        ' InvokeAsync returns at once. The callback later runs on the synchronization context that
        ' was current when this call started, such as a UI thread, so event handlers can touch
        ' that context's objects.
        Me.InvokeAsync("MTS_Ping", New Object() {TerminalNum, Password}, Me.MTS_PingOperationCompleted, userState)
    End Sub
    
    Private Sub OnMTS_PingOperationCompleted(ByVal arg As Object)
        ' Not applies to the whole Is test, so this checks the event's hidden backing field for at
        ' least one attached handler. With none attached, the finished call's results and any
        ' error are not delivered anywhere.
        If (Not (Me.MTS_PingCompletedEvent) Is Nothing) Then
            ' The base class hands the callback its completion data as a plain Object. The cast
            ' exposes Results, Error, Cancelled and UserState, and Results has the same layout as
            ' the array the blocking Invoke returns.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed arguments keep the raw array, so Result reads index 0 only when a handler
            ' asks for it. Any error is thrown at that moment, not here.
            RaiseEvent MTS_PingCompleted(Me, New MTS_PingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_GetTransactionID", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_GetTransactionID(ByVal TerminalNum As String, ByVal Password As String, ByRef TransactionID As String) As Integer
        ' Whatever TransactionID holds is sent as an input element. After the call the variable
        ' holds element 1 of the reply, so a single variable carries the value in and the server's
        ' identifier out.
        Dim results() As Object = Me.Invoke("MTS_GetTransactionID", New Object() {TerminalNum, Password, TransactionID})
        ' This assignment comes after Invoke, so if Invoke throws, TransactionID keeps the value
        ' the caller passed.
        TransactionID = CType(results(1),String)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub MTS_GetTransactionIDAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String)
        ' The asynchronous form takes TransactionID ByVal, so the identifier cannot come back
        ' through the argument. Read it from the TransactionID property of the completion
        ' arguments instead.
        Me.MTS_GetTransactionIDAsync(TerminalNum, Password, TransactionID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub MTS_GetTransactionIDAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal userState As Object)
        ' Same lazy binding as the other operations: the delegate is made on first use and kept.
        If (Me.MTS_GetTransactionIDOperationCompleted Is Nothing) Then
            Me.MTS_GetTransactionIDOperationCompleted = AddressOf Me.OnMTS_GetTransactionIDOperationCompleted
        End If
        ' The array order matches the blocking method, so the completion's Results puts the status
        ' at 0 and the identifier at 1.
        Me.InvokeAsync("MTS_GetTransactionID", New Object() {TerminalNum, Password, TransactionID}, Me.MTS_GetTransactionIDOperationCompleted, userState)
    End Sub
    
    Private Sub OnMTS_GetTransactionIDOperationCompleted(ByVal arg As Object)
        ' Skips raising when no handler is attached to MTS_GetTransactionIDCompleted.
        If (Not (Me.MTS_GetTransactionIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' MTS_GetTransactionIDCompletedEventArgs exposes element 1 as TransactionID on top of
            ' the shared Result.
            RaiseEvent MTS_GetTransactionIDCompleted(Me, New MTS_GetTransactionIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_PutTransactionRequest", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_PutTransactionRequest(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal TransCurrency As String, ByVal ISO_Currency As String, ByVal CreditType As Integer, ByVal ApprovalCode As String, ByVal FirstPayment As Double, ByVal FixedPayment As Double, ByVal NumOfFixedPayments As Integer, ByVal TransRef As String, ByVal J_Prm As Integer, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String) As Integer
        ' Invoke pairs array items with this method's parameters by position, so the array must
        ' list all 22 in declared order. TransSum, TransPoints, FirstPayment and FixedPayment
        ' travel as Double, while CreditType, NumOfFixedPayments and J_Prm travel as Integer.
        ' Every parameter is ByVal, so only the status comes back.
        Dim results() As Object = Me.Invoke("MTS_PutTransactionRequest", New Object() {TerminalNUM, Password, TransactionID, CardNum, CardExpiry, TransSum, TransPoints, Last4Digits, CVV2, ID, TransCurrency, ISO_Currency, CreditType, ApprovalCode, FirstPayment, FixedPayment, NumOfFixedPayments, TransRef, J_Prm, Z_Prm, Q_Prm, R_Prm})
        ' Only the integer status is returned. The reply array has no other elements to copy.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub MTS_PutTransactionRequestAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal TransCurrency As String, ByVal ISO_Currency As String, ByVal CreditType As Integer, ByVal ApprovalCode As String, ByVal FirstPayment As Double, ByVal FixedPayment As Double, ByVal NumOfFixedPayments As Integer, ByVal TransRef As String, ByVal J_Prm As Integer, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String)
        ' Forwards all 22 values unchanged and adds Nothing as userState.
        Me.MTS_PutTransactionRequestAsync(TerminalNUM, Password, TransactionID, CardNum, CardExpiry, TransSum, TransPoints, Last4Digits, CVV2, ID, TransCurrency, ISO_Currency, CreditType, ApprovalCode, FirstPayment, FixedPayment, NumOfFixedPayments, TransRef, J_Prm, Z_Prm, Q_Prm, R_Prm, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub MTS_PutTransactionRequestAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal TransCurrency As String, ByVal ISO_Currency As String, ByVal CreditType As Integer, ByVal ApprovalCode As String, ByVal FirstPayment As Double, ByVal FixedPayment As Double, ByVal NumOfFixedPayments As Integer, ByVal TransRef As String, ByVal J_Prm As Integer, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String, ByVal userState As Object)
        ' The callback for this operation is bound once per instance and reused.
        If (Me.MTS_PutTransactionRequestOperationCompleted Is Nothing) Then
            Me.MTS_PutTransactionRequestOperationCompleted = AddressOf Me.OnMTS_PutTransactionRequestOperationCompleted
        End If
        ' The same 22-item array as the blocking form is sent. Only the status comes back,
        ' readable as Result in the completion arguments.
        Me.InvokeAsync("MTS_PutTransactionRequest", New Object() {TerminalNUM, Password, TransactionID, CardNum, CardExpiry, TransSum, TransPoints, Last4Digits, CVV2, ID, TransCurrency, ISO_Currency, CreditType, ApprovalCode, FirstPayment, FixedPayment, NumOfFixedPayments, TransRef, J_Prm, Z_Prm, Q_Prm, R_Prm}, Me.MTS_PutTransactionRequestOperationCompleted, userState)
    End Sub
    
    Private Sub OnMTS_PutTransactionRequestOperationCompleted(ByVal arg As Object)
        ' Without an attached handler the call's outcome is not delivered anywhere.
        If (Not (Me.MTS_PutTransactionRequestCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' This operation's completion arguments add no properties beyond Result, because the
            ' reply has no out-values.
            RaiseEvent MTS_PutTransactionRequestCompleted(Me, New MTS_PutTransactionRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_GetTransactionResults", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_GetTransactionResults(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByRef Answer As String, ByRef MerchantNote As String, ByRef ClientNote As String) As Integer
        ' Answer, MerchantNote and ClientNote are sent with their current values and overwritten
        ' from the reply. The mapping is by position: element 1 to Answer, element 2 to
        ' MerchantNote, element 3 to ClientNote.
        Dim results() As Object = Me.Invoke("MTS_GetTransactionResults", New Object() {TerminalNum, Password, TransactionID, Answer, MerchantNote, ClientNote})
        ' These assignments run only after Invoke succeeds. A thrown exception leaves all three
        ' variables as the caller passed them.
        Answer = CType(results(1),String)
        MerchantNote = CType(results(2),String)
        ClientNote = CType(results(3),String)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub MTS_GetTransactionResultsAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal Answer As String, ByVal MerchantNote As String, ByVal ClientNote As String)
        ' The asynchronous forms take the three text values ByVal. Their replies are read from the
        ' Answer, MerchantNote and ClientNote properties of the completion arguments, at indices 1
        ' to 3.
        Me.MTS_GetTransactionResultsAsync(TerminalNum, Password, TransactionID, Answer, MerchantNote, ClientNote, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub MTS_GetTransactionResultsAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal Answer As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal userState As Object)
        ' Binds the completion callback on first use only.
        If (Me.MTS_GetTransactionResultsOperationCompleted Is Nothing) Then
            Me.MTS_GetTransactionResultsOperationCompleted = AddressOf Me.OnMTS_GetTransactionResultsOperationCompleted
        End If
        ' The six values are sent in the blocking method's order, so the reply indices match those
        ' used by MTS_GetTransactionResultsCompletedEventArgs.
        Me.InvokeAsync("MTS_GetTransactionResults", New Object() {TerminalNum, Password, TransactionID, Answer, MerchantNote, ClientNote}, Me.MTS_GetTransactionResultsOperationCompleted, userState)
    End Sub
    
    Private Sub OnMTS_GetTransactionResultsOperationCompleted(ByVal arg As Object)
        ' No handler attached means nothing is raised and the results are not delivered.
        If (Not (Me.MTS_GetTransactionResultsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw results. Each of the three text properties rethrows the call's error
            ' before reading its element.
            RaiseEvent MTS_GetTransactionResultsCompleted(Me, New MTS_GetTransactionResultsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_PutMultiTransactionRequest", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_PutMultiTransactionRequest(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal RequestBuffer As String) As Integer
        ' RequestBuffer is sent as one string element, and its contents are passed through without
        ' being examined here. Only the status comes back.
        Dim results() As Object = Me.Invoke("MTS_PutMultiTransactionRequest", New Object() {TerminalNUM, Password, TransactionID, RequestBuffer})
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub MTS_PutMultiTransactionRequestAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal RequestBuffer As String)
        ' Adds Nothing as userState and forwards the four values.
        Me.MTS_PutMultiTransactionRequestAsync(TerminalNUM, Password, TransactionID, RequestBuffer, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub MTS_PutMultiTransactionRequestAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal RequestBuffer As String, ByVal userState As Object)
        ' The callback field for this operation is bound once and reused.
        If (Me.MTS_PutMultiTransactionRequestOperationCompleted Is Nothing) Then
            Me.MTS_PutMultiTransactionRequestOperationCompleted = AddressOf Me.OnMTS_PutMultiTransactionRequestOperationCompleted
        End If
        ' Starts the call and returns. The status arrives later as Result on the completion
        ' arguments.
        Me.InvokeAsync("MTS_PutMultiTransactionRequest", New Object() {TerminalNUM, Password, TransactionID, RequestBuffer}, Me.MTS_PutMultiTransactionRequestOperationCompleted, userState)
    End Sub
    
    Private Sub OnMTS_PutMultiTransactionRequestOperationCompleted(ByVal arg As Object)
        ' The event is raised only when a handler is attached.
        If (Not (Me.MTS_PutMultiTransactionRequestCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent MTS_PutMultiTransactionRequestCompleted(Me, New MTS_PutMultiTransactionRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_GetMultiTransactionResults", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_GetMultiTransactionResults(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByRef Answer As String) As Integer
        ' Answer is sent with its current value and replaced by element 1 of the reply. The status
        ' is element 0.
        Dim results() As Object = Me.Invoke("MTS_GetMultiTransactionResults", New Object() {TerminalNum, Password, TransactionID, Answer})
        ' Runs only after a successful Invoke, so on an exception Answer is left unchanged.
        Answer = CType(results(1),String)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub MTS_GetMultiTransactionResultsAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal Answer As String)
        ' Answer is ByVal here. Its reply comes back as the Answer property of the completion
        ' arguments, element 1.
        Me.MTS_GetMultiTransactionResultsAsync(TerminalNum, Password, TransactionID, Answer, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub MTS_GetMultiTransactionResultsAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal Answer As String, ByVal userState As Object)
        ' Lazy, one-time binding of this operation's callback.
        If (Me.MTS_GetMultiTransactionResultsOperationCompleted Is Nothing) Then
            Me.MTS_GetMultiTransactionResultsOperationCompleted = AddressOf Me.OnMTS_GetMultiTransactionResultsOperationCompleted
        End If
        ' Same four-item array as the blocking form, so index 1 of the completion's results is the
        ' answer.
        Me.InvokeAsync("MTS_GetMultiTransactionResults", New Object() {TerminalNum, Password, TransactionID, Answer}, Me.MTS_GetMultiTransactionResultsOperationCompleted, userState)
    End Sub
    
    Private Sub OnMTS_GetMultiTransactionResultsOperationCompleted(ByVal arg As Object)
        ' Skips raising when no handler is attached to MTS_GetMultiTransactionResultsCompleted.
        If (Not (Me.MTS_GetMultiTransactionResultsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent MTS_GetMultiTransactionResultsCompleted(Me, New MTS_GetMultiTransactionResultsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_GetErrorDescription", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_GetErrorDescription(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal ErrorCode As String, ByRef ErrorDesc As String) As Integer
        ' ErrorCode goes out as input only, and ErrorDesc is both sent and overwritten from
        ' element 1. The status is element 0.
        Dim results() As Object = Me.Invoke("MTS_GetErrorDescription", New Object() {TerminalNum, Password, TransactionID, ErrorCode, ErrorDesc})
        ' The description is copied only after Invoke returns. If Invoke throws, ErrorDesc keeps
        ' the caller's value.
        ErrorDesc = CType(results(1),String)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub MTS_GetErrorDescriptionAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal ErrorCode As String, ByVal ErrorDesc As String)
        ' ErrorDesc is ByVal in the asynchronous forms. Read the description from the ErrorDesc
        ' property of the completion arguments.
        Me.MTS_GetErrorDescriptionAsync(TerminalNum, Password, TransactionID, ErrorCode, ErrorDesc, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub MTS_GetErrorDescriptionAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal ErrorCode As String, ByVal ErrorDesc As String, ByVal userState As Object)
        ' Binds the callback the first time an error description is requested asynchronously.
        If (Me.MTS_GetErrorDescriptionOperationCompleted Is Nothing) Then
            Me.MTS_GetErrorDescriptionOperationCompleted = AddressOf Me.OnMTS_GetErrorDescriptionOperationCompleted
        End If
        ' The five values are sent in blocking order, so element 1 of the completion's results is
        ' the description.
        Me.InvokeAsync("MTS_GetErrorDescription", New Object() {TerminalNum, Password, TransactionID, ErrorCode, ErrorDesc}, Me.MTS_GetErrorDescriptionOperationCompleted, userState)
    End Sub
    
    Private Sub OnMTS_GetErrorDescriptionOperationCompleted(ByVal arg As Object)
        ' Raises nothing when no handler is attached.
        If (Not (Me.MTS_GetErrorDescriptionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent MTS_GetErrorDescriptionCompleted(Me, New MTS_GetErrorDescriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_SendNotes", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_SendNotes(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal ClientEmail As String) As Integer
        ' All six values are inputs, and the reply has only the status at element 0.
        Dim results() As Object = Me.Invoke("MTS_SendNotes", New Object() {TerminalNum, Password, TransactionID, MerchantNote, ClientNote, ClientEmail})
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub MTS_SendNotesAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal ClientEmail As String)
        ' Forwards the six values with Nothing as userState.
        Me.MTS_SendNotesAsync(TerminalNum, Password, TransactionID, MerchantNote, ClientNote, ClientEmail, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub MTS_SendNotesAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal ClientEmail As String, ByVal userState As Object)
        ' One callback per instance for this operation, made on first use.
        If (Me.MTS_SendNotesOperationCompleted Is Nothing) Then
            Me.MTS_SendNotesOperationCompleted = AddressOf Me.OnMTS_SendNotesOperationCompleted
        End If
        ' The completion later reports only the status, as Result.
        Me.InvokeAsync("MTS_SendNotes", New Object() {TerminalNum, Password, TransactionID, MerchantNote, ClientNote, ClientEmail}, Me.MTS_SendNotesOperationCompleted, userState)
    End Sub
    
    Private Sub OnMTS_SendNotesOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the status and any error are not surfaced.
        If (Not (Me.MTS_SendNotesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent MTS_SendNotesCompleted(Me, New MTS_SendNotesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_PutTransactionAcknowledge", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_PutTransactionAcknowledge(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String) As Integer
        ' Sends the three identifying values and returns the status from element 0. Nothing else
        ' comes back.
        Dim results() As Object = Me.Invoke("MTS_PutTransactionAcknowledge", New Object() {TerminalNum, Password, TransactionID})
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub MTS_PutTransactionAcknowledgeAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String)
        ' Adds Nothing as userState.
        Me.MTS_PutTransactionAcknowledgeAsync(TerminalNum, Password, TransactionID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub MTS_PutTransactionAcknowledgeAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal userState As Object)
        ' Binds this operation's callback once.
        If (Me.MTS_PutTransactionAcknowledgeOperationCompleted Is Nothing) Then
            Me.MTS_PutTransactionAcknowledgeOperationCompleted = AddressOf Me.OnMTS_PutTransactionAcknowledgeOperationCompleted
        End If
        ' The status is available later as Result on the completion arguments.
        Me.InvokeAsync("MTS_PutTransactionAcknowledge", New Object() {TerminalNum, Password, TransactionID}, Me.MTS_PutTransactionAcknowledgeOperationCompleted, userState)
    End Sub
    
    Private Sub OnMTS_PutTransactionAcknowledgeOperationCompleted(ByVal arg As Object)
        ' Skips raising when no handler is attached to MTS_PutTransactionAcknowledgeCompleted.
        If (Not (Me.MTS_PutTransactionAcknowledgeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent MTS_PutTransactionAcknowledgeCompleted(Me, New MTS_PutTransactionAcknowledgeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_TokenHandler", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_TokenHandler(ByVal TerminalNum As String, ByVal Password As String, ByVal OPcode As Integer, ByRef Token As String, ByVal PAN As String, ByVal AltPan As String) As Integer
        ' OPcode is a plain Integer, so a TokenCommand value must be converted with CInt before
        ' passing it. For example, CInt(TokenCommand.GetTokenbyPAN) gives 7. Token is both sent
        ' and replaced by element 1, while PAN and AltPan are inputs only.
        Dim results() As Object = Me.Invoke("MTS_TokenHandler", New Object() {TerminalNum, Password, OPcode, Token, PAN, AltPan})
        ' Copied only after Invoke succeeds, so a thrown exception leaves Token as passed in.
        Token = CType(results(1),String)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub MTS_TokenHandlerAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal OPcode As Integer, ByVal Token As String, ByVal PAN As String, ByVal AltPan As String)
        ' Token is ByVal in the asynchronous forms. The returned token is read from the Token
        ' property of the completion arguments, element 1.
        Me.MTS_TokenHandlerAsync(TerminalNum, Password, OPcode, Token, PAN, AltPan, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub MTS_TokenHandlerAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal OPcode As Integer, ByVal Token As String, ByVal PAN As String, ByVal AltPan As String, ByVal userState As Object)
        ' Lazy one-time binding of the token callback.
        If (Me.MTS_TokenHandlerOperationCompleted Is Nothing) Then
            Me.MTS_TokenHandlerOperationCompleted = AddressOf Me.OnMTS_TokenHandlerOperationCompleted
        End If
        ' The same six-item array as the blocking form, keeping element 1 of the reply as the
        ' token.
        Me.InvokeAsync("MTS_TokenHandler", New Object() {TerminalNum, Password, OPcode, Token, PAN, AltPan}, Me.MTS_TokenHandlerOperationCompleted, userState)
    End Sub
    
    Private Sub OnMTS_TokenHandlerOperationCompleted(ByVal arg As Object)
        ' Raises nothing when no handler is attached.
        If (Not (Me.MTS_TokenHandlerCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent MTS_TokenHandlerCompleted(Me, New MTS_TokenHandlerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_GetTerminalDB", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_GetTerminalDB(ByVal TerminalNum As String, ByVal Password As String, ByRef DownloadLink As String, ByVal ZipPassword As String) As Integer
        ' DownloadLink is sent with its current value and replaced by element 1, while ZipPassword
        ' is input only. The status is element 0.
        Dim results() As Object = Me.Invoke("MTS_GetTerminalDB", New Object() {TerminalNum, Password, DownloadLink, ZipPassword})
        ' Assigned after Invoke, so on an exception DownloadLink keeps the caller's value.
        DownloadLink = CType(results(1),String)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub MTS_GetTerminalDBAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal DownloadLink As String, ByVal ZipPassword As String)
        ' DownloadLink is ByVal here. Its reply is read from the DownloadLink property of the
        ' completion arguments.
        Me.MTS_GetTerminalDBAsync(TerminalNum, Password, DownloadLink, ZipPassword, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub MTS_GetTerminalDBAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal DownloadLink As String, ByVal ZipPassword As String, ByVal userState As Object)
        ' Binds the callback on first use and keeps it.
        If (Me.MTS_GetTerminalDBOperationCompleted Is Nothing) Then
            Me.MTS_GetTerminalDBOperationCompleted = AddressOf Me.OnMTS_GetTerminalDBOperationCompleted
        End If
        ' The four values are sent in blocking order, so element 1 of the completion's results is
        ' the link.
        Me.InvokeAsync("MTS_GetTerminalDB", New Object() {TerminalNum, Password, DownloadLink, ZipPassword}, Me.MTS_GetTerminalDBOperationCompleted, userState)
    End Sub
    
    Private Sub OnMTS_GetTerminalDBOperationCompleted(ByVal arg As Object)
        ' The event is raised only when a handler is attached.
        If (Not (Me.MTS_GetTerminalDBCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent MTS_GetTerminalDBCompleted(Me, New MTS_GetTerminalDBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_TerminalDB_Ack", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_TerminalDB_Ack(ByVal TerminalNum As String, ByVal Password As String, ByVal DownloadLink As String) As Integer
        ' DownloadLink is an input here, not an output. Only the status returns.
        Dim results() As Object = Me.Invoke("MTS_TerminalDB_Ack", New Object() {TerminalNum, Password, DownloadLink})
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub MTS_TerminalDB_AckAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal DownloadLink As String)
        ' Adds Nothing as userState.
        Me.MTS_TerminalDB_AckAsync(TerminalNum, Password, DownloadLink, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub MTS_TerminalDB_AckAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal DownloadLink As String, ByVal userState As Object)
        ' One-time binding of this operation's callback.
        If (Me.MTS_TerminalDB_AckOperationCompleted Is Nothing) Then
            Me.MTS_TerminalDB_AckOperationCompleted = AddressOf Me.OnMTS_TerminalDB_AckOperationCompleted
        End If
        ' The completion reports only the status, as Result.
        Me.InvokeAsync("MTS_TerminalDB_Ack", New Object() {TerminalNum, Password, DownloadLink}, Me.MTS_TerminalDB_AckOperationCompleted, userState)
    End Sub
    
    Private Sub OnMTS_TerminalDB_AckOperationCompleted(ByVal arg As Object)
        ' Skips raising when no handler is attached to MTS_TerminalDB_AckCompleted.
        If (Not (Me.MTS_TerminalDB_AckCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent MTS_TerminalDB_AckCompleted(Me, New MTS_TerminalDB_AckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_CC_Transaction", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_CC_Transaction(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal TransCurrency As String, ByVal ISO_Currency As String, ByVal CreditType As Integer, ByVal ApprovalCode As String, ByVal FirstPayment As Double, ByVal FixedPayment As Double, ByVal NumOfFixedPayments As Integer, ByVal TransRef As String, ByVal J_Prm As Integer, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String, ByRef Answer As String, ByRef MerchantNote As String, ByRef ClientNote As String) As Integer
        ' The one-step charge: the 22 values of MTS_PutTransactionRequest go out, and the
        ' answer and both slips come back as MTS_GetTransactionResults returns them.
        Dim results() As Object = Me.Invoke("MTS_CC_Transaction", New Object() {TerminalNUM, Password, TransactionID, CardNum, CardExpiry, TransSum, TransPoints, Last4Digits, CVV2, ID, TransCurrency, ISO_Currency, CreditType, ApprovalCode, FirstPayment, FixedPayment, NumOfFixedPayments, TransRef, J_Prm, Z_Prm, Q_Prm, R_Prm, Answer, MerchantNote, ClientNote})
        ' These assignments follow Invoke, so if it throws, the three ByRef variables keep what
        ' the caller passed. This operation has no asynchronous form, so the caller's thread waits
        ' for the whole exchange.
        Answer = CType(results(1),String)
        MerchantNote = CType(results(2),String)
        ClientNote = CType(results(3),String)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_Transmit", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_Transmit(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String) As Integer
        ' Blocking only, with no Async form. The reply has just the status at element 0.
        Dim results() As Object = Me.Invoke("MTS_Transmit", New Object() {TerminalNum, Password, TransactionID})
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://ws.arkom.co.il/MTS_GetTerminalInfo", RequestNamespace:="https://ws.arkom.co.il/", ResponseNamespace:="https://ws.arkom.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function MTS_GetTerminalInfo(ByVal TerminalNum As String, ByVal Password As String, ByRef Model As String, ByRef OSver As String) As Integer
        ' Model and OSver are sent with their current values and replaced by elements 1 and 2 in
        ' that order. The status is element 0. There is no asynchronous form.
        Dim results() As Object = Me.Invoke("MTS_GetTerminalInfo", New Object() {TerminalNum, Password, Model, OSver})
        ' Copied only after a successful Invoke.
        Model = CType(results(1),String)
        OSver = CType(results(2),String)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' Passes the userState given to an Async call to the base class, which cancels the pending
        ' call started with that object. Its Completed event then reports Cancelled as True, and
        ' reading any result property throws.
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Decides whether an address counts as a local development server. The answer drives
    ''' credential handling in the constructor and the Url setter.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Nothing is treated as not local, so the constructor and setter never build a Uri from
        ' it.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' A relative or malformed address makes the Uri constructor throw UriFormatException,
        ' which surfaces from the constructor or the Url setter.
        Dim wsUri As System.Uri = New System.Uri(url)
        ' Both tests must hold. Example: localhost on port 8080 gives 8080 >= 1024 and a host
        ' match ignoring case, so the result is True. Localhost with no port uses 80 for http,
        ' which is below 1024, so the result is False. Any other host is False whatever the port.
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

'''<summary>
''' The commands that MTS_TokenHandler takes as OPcode.
'''</summary>
Public Enum TokenCommand
    ''' <summary>
    ''' The members take implicit values in declaration order, from 0 for GetToken up to 7 for
    ''' GetTokenbyPAN. Inserting or reordering members shifts every later value sent as OPcode.
    ''' </summary>
    GetToken
    DeleteToken
    ReplacePAN
    QueryTokens
    DeleteAll
    VACUUM
    DeleteTokenbyCC
    GetTokenbyPAN
End Enum

'''<summary>
''' What the completion arguments of every operation share: the results of the call, whose
''' element 0 is the operation's integer return. Reading any value raises the call's error first.
'''</summary>
Public MustInherit Class MTS_CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' The array as received from the base class, never replaced after construction. It is reached
    ''' only through Value, which checks for an error first.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend limits construction to this assembly, where the completion callbacks build these
    ''' arguments from the base class's completion data.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Error, Cancelled and UserState are held by the base class. Those three properties can be
        ' read without throwing, so a handler can test Error before touching Result.
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Result() As Integer
        Get
            ' Example: if the call failed on the network, reading Result throws a
            ' TargetInvocationException whose InnerException is that failure. If the call was
            ' cancelled, it throws InvalidOperationException. On success it is the integer at
            ' index 0.
            Return CType(Me.Value(0),Integer)
        End Get
    End Property
    
    ''' <summary>
    ''' The out-values follow from index 1, in the order of the blocking form's ByRef parameters.
    ''' </summary>
    Protected Function Value(ByVal index As Integer) As Object
        ' Throws before the array is indexed, so a failed or cancelled call never reaches the
        ' array. The array may hold no usable values in those cases.
        Me.RaiseExceptionIfNecessary
        ' An index past the end of the reply throws IndexOutOfRangeException. Each subclass reads
        ' only the indices its operation's blocking form fills.
        Return Me.results(index)
    End Function
End Class

'''<remarks/>
Public Delegate Sub MTS_PingCompletedEventHandler(ByVal sender As Object, ByVal e As MTS_PingCompletedEventArgs)

'''<remarks/>
Public Class MTS_PingCompletedEventArgs
    Inherits MTS_CompletedEventArgs
    
    ''' <summary>
    ''' The ping reply has no out-values, so this class adds nothing beyond the shared Result.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

'''<remarks/>
Public Delegate Sub MTS_GetTransactionIDCompletedEventHandler(ByVal sender As Object, ByVal e As MTS_GetTransactionIDCompletedEventArgs)

'''<remarks/>
Public Class MTS_GetTransactionIDCompletedEventArgs
    Inherits MTS_CompletedEventArgs
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property TransactionID() As String
        Get
            ' Index 1 holds the identifier, matching the order in which the blocking
            ' MTS_GetTransactionID copies it back.
            Return CType(Me.Value(1),String)
        End Get
    End Property
End Class

'''<remarks/>
Public Delegate Sub MTS_PutTransactionRequestCompletedEventHandler(ByVal sender As Object, ByVal e As MTS_PutTransactionRequestCompletedEventArgs)

'''<remarks/>
Public Class MTS_PutTransactionRequestCompletedEventArgs
    Inherits MTS_CompletedEventArgs
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' No extra properties, because the reply carries only the status.
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

'''<remarks/>
Public Delegate Sub MTS_GetTransactionResultsCompletedEventHandler(ByVal sender As Object, ByVal e As MTS_GetTransactionResultsCompletedEventArgs)

'''<remarks/>
Public Class MTS_GetTransactionResultsCompletedEventArgs
    Inherits MTS_CompletedEventArgs
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Answer() As String
        Get
            ' Element 1, the first ByRef value of MTS_GetTransactionResults.
            Return CType(Me.Value(1),String)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property MerchantNote() As String
        Get
            ' Element 2, in the same position the blocking form copies into MerchantNote.
            Return CType(Me.Value(2),String)
        End Get
    End Property
    
    '''<remarks/>
    Public ReadOnly Property ClientNote() As String
        Get
            ' Element 3, the last of the three out-values.
            Return CType(Me.Value(3),String)
        End Get
    End Property
End Class

'''<remarks/>
Public Delegate Sub MTS_PutMultiTransactionRequestCompletedEventHandler(ByVal sender As Object, ByVal e As MTS_PutMultiTransactionRequestCompletedEventArgs)

'''<remarks/>
Public Class MTS_PutMultiTransactionRequestCompletedEventArgs
    Inherits MTS_CompletedEventArgs
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' Only the status is available, through Result.
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

'''<remarks/>
Public Delegate Sub MTS_GetMultiTransactionResultsCompletedEventHandler(ByVal sender As Object, ByVal e As MTS_GetMultiTransactionResultsCompletedEventArgs)

'''<remarks/>
Public Class MTS_GetMultiTransactionResultsCompletedEventArgs
    Inherits MTS_CompletedEventArgs
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Answer() As String
        Get
            ' Element 1, as copied back into Answer by the blocking
            ' MTS_GetMultiTransactionResults.
            Return CType(Me.Value(1),String)
        End Get
    End Property
End Class

'''<remarks/>
Public Delegate Sub MTS_GetErrorDescriptionCompletedEventHandler(ByVal sender As Object, ByVal e As MTS_GetErrorDescriptionCompletedEventArgs)

'''<remarks/>
Public Class MTS_GetErrorDescriptionCompletedEventArgs
    Inherits MTS_CompletedEventArgs
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property ErrorDesc() As String
        Get
            ' Element 1, the single out-value of MTS_GetErrorDescription.
            Return CType(Me.Value(1),String)
        End Get
    End Property
End Class

'''<remarks/>
Public Delegate Sub MTS_SendNotesCompletedEventHandler(ByVal sender As Object, ByVal e As MTS_SendNotesCompletedEventArgs)

'''<remarks/>
Public Class MTS_SendNotesCompletedEventArgs
    Inherits MTS_CompletedEventArgs
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The reply carries only the status.
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

'''<remarks/>
Public Delegate Sub MTS_PutTransactionAcknowledgeCompletedEventHandler(ByVal sender As Object, ByVal e As MTS_PutTransactionAcknowledgeCompletedEventArgs)

'''<remarks/>
Public Class MTS_PutTransactionAcknowledgeCompletedEventArgs
    Inherits MTS_CompletedEventArgs
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' The reply carries only the status.
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

'''<remarks/>
Public Delegate Sub MTS_TokenHandlerCompletedEventHandler(ByVal sender As Object, ByVal e As MTS_TokenHandlerCompletedEventArgs)

'''<remarks/>
Public Class MTS_TokenHandlerCompletedEventArgs
    Inherits MTS_CompletedEventArgs
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property Token() As String
        Get
            ' Element 1, the value the blocking MTS_TokenHandler writes back into its ByRef Token.
            Return CType(Me.Value(1),String)
        End Get
    End Property
End Class

'''<remarks/>
Public Delegate Sub MTS_GetTerminalDBCompletedEventHandler(ByVal sender As Object, ByVal e As MTS_GetTerminalDBCompletedEventArgs)

'''<remarks/>
Public Class MTS_GetTerminalDBCompletedEventArgs
    Inherits MTS_CompletedEventArgs
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
    
    '''<remarks/>
    Public ReadOnly Property DownloadLink() As String
        Get
            ' Element 1, as copied into DownloadLink by the blocking MTS_GetTerminalDB.
            Return CType(Me.Value(1),String)
        End Get
    End Property
End Class

'''<remarks/>
Public Delegate Sub MTS_TerminalDB_AckCompletedEventHandler(ByVal sender As Object, ByVal e As MTS_TerminalDB_AckCompletedEventArgs)

'''<remarks/>
Public Class MTS_TerminalDB_AckCompletedEventArgs
    Inherits MTS_CompletedEventArgs
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        ' No extra properties, because the acknowledgement reply has only the status.
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class
