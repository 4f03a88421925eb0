' Declares the SOAP service contract that a WCF client proxy uses to call a receipt service,
' offering every operation both as a blocking call and as a Begin/End asynchronous pair. Each
' synchronous operation sends its string and integer arguments in RPC style and returns the
' service's status text. The httpStatusCode value comes back through a ByRef out parameter, and so
' does a deposit amount for Lock and the Redeem operations. A Begin call takes only the inputs
' plus a callback and state object. The matching End call, given that IAsyncResult, yields the
' same outputs the synchronous form would.
Option Strict Off
Option Explicit On


Namespace EVRADOR
    
    ''' <summary>
    ''' ConfigurationName must match the contract named by the client endpoint in configuration, so
    ''' changing it breaks endpoint lookup. The Namespace sets the XML namespace of the message
    ''' elements and must match what the service expects.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel","4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://www.envipco.com/POSReceiptService.wsdl", ConfigurationName:="EVRADOR.POSReceiptPort")>  _
    Public Interface POSReceiptPort
        
        ''' <summary>
        ''' Action is empty and ReplyAction is "*", so WCF sends no specific SOAP action and accepts
        ''' a reply with any action. With RPC style each parameter travels as an element named after
        ''' the parameter, so renaming barcode, store, rvm or deposit changes the wire format. The
        ''' Out httpStatusCode appears only in the reply, next to the return part named statusText.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.DataContractFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc)>  _
        Function AddReceipt(<System.Runtime.InteropServices.Out()> ByRef httpStatusCode As Integer, ByVal barcode As String, ByVal store As String, ByVal rvm As String, ByVal deposit As Integer) As <System.ServiceModel.MessageParameterAttribute(Name:="statusText")> String
        
        ''' <summary>
        ''' AsyncPattern marks this as the asynchronous form. WCF drops the Begin prefix and pairs
        ''' it with EndAddReceipt, so it maps to the same AddReceipt operation as the synchronous
        ''' method. The IAsyncResult it returns must be passed to EndAddReceipt to obtain the
        ''' results.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="", ReplyAction:="*")>  _
        Function BeginAddReceipt(ByVal barcode As String, ByVal store As String, ByVal rvm As String, ByVal deposit As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' End methods carry no attribute of their own. Their out parameters come before the
        ''' IAsyncResult, in the same order as in the synchronous signature.
        ''' </summary>
        Function EndAddReceipt(<System.Runtime.InteropServices.Out()> ByRef httpStatusCode As Integer, ByVal result As System.IAsyncResult) As <System.ServiceModel.MessageParameterAttribute(Name:="statusText")> String
        
        ''' <summary>
        ''' Same shape as AddReceipt, with an extra chain argument placed between store and rvm, so
        ''' positional callers must keep that order.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.DataContractFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc)>  _
        Function AddReceipt2(<System.Runtime.InteropServices.Out()> ByRef httpStatusCode As Integer, ByVal barcode As String, ByVal store As String, ByVal chain As String, ByVal rvm As String, ByVal deposit As Integer) As <System.ServiceModel.MessageParameterAttribute(Name:="statusText")> String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="", ReplyAction:="*")>  _
        Function BeginAddReceipt2(ByVal barcode As String, ByVal store As String, ByVal chain As String, ByVal rvm As String, ByVal deposit As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndAddReceipt2(<System.Runtime.InteropServices.Out()> ByRef httpStatusCode As Integer, ByVal result As System.IAsyncResult) As <System.ServiceModel.MessageParameterAttribute(Name:="statusText")> String
        
        ''' <summary>
        ''' RemoveBC sends an integer id along with the barcode. It returns only the status text and
        ''' code.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.DataContractFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc)>  _
        Function RemoveBC(<System.Runtime.InteropServices.Out()> ByRef httpStatusCode As Integer, ByVal barcode As String, ByVal id As Integer) As <System.ServiceModel.MessageParameterAttribute(Name:="statusText")> String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="", ReplyAction:="*")>  _
        Function BeginRemoveBC(ByVal barcode As String, ByVal id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndRemoveBC(<System.Runtime.InteropServices.Out()> ByRef httpStatusCode As Integer, ByVal result As System.IAsyncResult) As <System.ServiceModel.MessageParameterAttribute(Name:="statusText")> String
        
        ''' <summary>
        ''' Lock and Redeem have identical signatures: two out values, httpStatusCode then deposit,
        ''' followed by the inputs barcode, POS and store. Here deposit is filled from the reply
        ''' rather than sent.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.DataContractFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc)>  _
        Function Lock(<System.Runtime.InteropServices.Out()> ByRef httpStatusCode As Integer, <System.Runtime.InteropServices.Out()> ByRef deposit As Integer, ByVal barcode As String, ByVal POS As String, ByVal store As String) As <System.ServiceModel.MessageParameterAttribute(Name:="statusText")> String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="", ReplyAction:="*")>  _
        Function BeginLock(ByVal barcode As String, ByVal POS As String, ByVal store As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndLock(<System.Runtime.InteropServices.Out()> ByRef httpStatusCode As Integer, <System.Runtime.InteropServices.Out()> ByRef deposit As Integer, ByVal result As System.IAsyncResult) As <System.ServiceModel.MessageParameterAttribute(Name:="statusText")> String
        
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.DataContractFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc)>  _
        Function Redeem(<System.Runtime.InteropServices.Out()> ByRef httpStatusCode As Integer, <System.Runtime.InteropServices.Out()> ByRef deposit As Integer, ByVal barcode As String, ByVal POS As String, ByVal store As String) As <System.ServiceModel.MessageParameterAttribute(Name:="statusText")> String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="", ReplyAction:="*")>  _
        Function BeginRedeem(ByVal barcode As String, ByVal POS As String, ByVal store As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndRedeem(<System.Runtime.InteropServices.Out()> ByRef httpStatusCode As Integer, <System.Runtime.InteropServices.Out()> ByRef deposit As Integer, ByVal result As System.IAsyncResult) As <System.ServiceModel.MessageParameterAttribute(Name:="statusText")> String
        
        ''' <summary>
        ''' Redeem2 appends chain after store, unlike AddReceipt2, where chain comes before rvm.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.DataContractFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc)>  _
        Function Redeem2(<System.Runtime.InteropServices.Out()> ByRef httpStatusCode As Integer, <System.Runtime.InteropServices.Out()> ByRef deposit As Integer, ByVal barcode As String, ByVal POS As String, ByVal store As String, ByVal chain As String) As <System.ServiceModel.MessageParameterAttribute(Name:="statusText")> String
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="", ReplyAction:="*")>  _
        Function BeginRedeem2(ByVal barcode As String, ByVal POS As String, ByVal store As String, ByVal chain As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndRedeem2(<System.Runtime.InteropServices.Out()> ByRef httpStatusCode As Integer, <System.Runtime.InteropServices.Out()> ByRef deposit As Integer, ByVal result As System.IAsyncResult) As <System.ServiceModel.MessageParameterAttribute(Name:="statusText")> String
        
        ''' <summary>
        ''' Ping takes no arguments and returns an Integer reply part named response rather than
        ''' statusText, with no out status code.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.DataContractFormatAttribute(Style:=System.ServiceModel.OperationFormatStyle.Rpc)>  _
        Function Ping() As <System.ServiceModel.MessageParameterAttribute(Name:="response")> Integer
        
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="", ReplyAction:="*")>  _
        Function BeginPing(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' EndPing needs only the IAsyncResult from BeginPing, because Ping has no out parameters.
        ''' </summary>
        Function EndPing(ByVal result As System.IAsyncResult) As <System.ServiceModel.MessageParameterAttribute(Name:="response")> Integer
    End Interface

End Namespace
