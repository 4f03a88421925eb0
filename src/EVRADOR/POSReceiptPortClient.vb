' Wraps a WCF channel for the POSReceiptPort contract so callers can call seven remote operations
' (AddReceipt, AddReceipt2, RemoveBC, Lock, Redeem, Redeem2 and Ping) in three styles. Synchronous
' methods and Begin/End pairs forward straight to the channel that ClientBase creates. Each
' XxxAsync method instead hands ClientBase.InvokeAsync a begin delegate, a packed argument array,
' an end delegate and a completion callback. The private OnBeginXxx unpacks that array by position
' and calls BeginXxx, OnEndXxx calls EndXxx and packs the ByRef outputs and then the return value
' into an object array, and OnXxxCompleted turns the completion into a typed XxxCompleted event.
' The three delegates for each operation are cached in fields on first use, so the packing order
' in XxxAsync must match the unpacking order in OnBeginXxx.
Option Strict On
Option Explicit On

Imports System
Imports System.CodeDom.Compiler
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Description

Namespace EVRADOR
	
	''' <summary>
	''' DebuggerStepThrough makes the debugger step over these forwarding members. Inheriting
	''' ClientBase(Of POSReceiptPort) supplies the Channel, the endpoint handling and InvokeAsync,
	''' and implementing POSReceiptPort lets this client be passed wherever the contract interface
	''' is expected.
	''' </summary>
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
	Public Class POSReceiptPortClient
		Inherits System.ServiceModel.ClientBase(Of POSReceiptPort)
		Implements POSReceiptPort
		
		''' <summary>
		''' Each operation owns three cached delegates (begin, end, completed). They stay Nothing
		''' until the first XxxAsync call for that operation, which creates them and reuses them on
		''' every later call.
		''' </summary>
		Private onBeginAddReceiptDelegate As BeginOperationDelegate
		
		Private onEndAddReceiptDelegate As EndOperationDelegate
		
		''' <summary>
		''' The completed callbacks are SendOrPostCallback because InvokeAsync posts them with the
		''' completion args as their state object instead of calling them directly.
		''' </summary>
		Private onAddReceiptCompletedDelegate As System.Threading.SendOrPostCallback
		
		Private onBeginAddReceipt2Delegate As BeginOperationDelegate
		
		Private onEndAddReceipt2Delegate As EndOperationDelegate
		
		Private onAddReceipt2CompletedDelegate As System.Threading.SendOrPostCallback
		
		Private onBeginRemoveBCDelegate As BeginOperationDelegate
		
		Private onEndRemoveBCDelegate As EndOperationDelegate
		
		Private onRemoveBCCompletedDelegate As System.Threading.SendOrPostCallback
		
		Private onBeginLockDelegate As BeginOperationDelegate
		
		Private onEndLockDelegate As EndOperationDelegate
		
		Private onLockCompletedDelegate As System.Threading.SendOrPostCallback
		
		Private onBeginRedeemDelegate As BeginOperationDelegate
		
		Private onEndRedeemDelegate As EndOperationDelegate
		
		Private onRedeemCompletedDelegate As System.Threading.SendOrPostCallback
		
		Private onBeginRedeem2Delegate As BeginOperationDelegate
		
		Private onEndRedeem2Delegate As EndOperationDelegate
		
		Private onRedeem2CompletedDelegate As System.Threading.SendOrPostCallback
		
		Private onBeginPingDelegate As BeginOperationDelegate
		
		Private onEndPingDelegate As EndOperationDelegate
		
		Private onPingCompletedDelegate As System.Threading.SendOrPostCallback
		
		''' <summary>
		''' With no arguments, ClientBase reads the default endpoint for this contract from the
		''' application configuration.
		''' </summary>
		Public Sub New()
			MyBase.New
		End Sub
		
		''' <summary>
		''' Picks a named endpoint from configuration, so the name must match an endpoint entry for
		''' this contract.
		''' </summary>
		Public Sub New(ByVal endpointConfigurationName As String)
			MyBase.New(endpointConfigurationName)
		End Sub
		
		''' <summary>
		''' Uses the named configuration for binding and behaviour but sends to the given address
		''' string instead of the configured one.
		''' </summary>
		Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
			MyBase.New(endpointConfigurationName, remoteAddress)
		End Sub
		
		''' <summary>
		''' Same as the string overload, with the address already built as an EndpointAddress.
		''' </summary>
		Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
			MyBase.New(endpointConfigurationName, remoteAddress)
		End Sub
		
		''' <summary>
		''' Needs no configuration file at all: binding and address come entirely from the caller.
		''' </summary>
		Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
			MyBase.New(binding, remoteAddress)
		End Sub
		
		''' <summary>
		''' Each Completed event is raised only through the matching OnXxxCompleted callback, which
		''' means only after an XxxAsync call; direct Begin/End use never raises it.
		''' </summary>
		Public Event AddReceiptCompleted As EventHandler(Of AddReceiptCompletedEventArgs)
		
		Public Event AddReceipt2Completed As EventHandler(Of AddReceipt2CompletedEventArgs)
		
		Public Event RemoveBCCompleted As EventHandler(Of RemoveBCCompletedEventArgs)
		
		Public Event LockCompleted As EventHandler(Of LockCompletedEventArgs)
		
		Public Event RedeemCompleted As EventHandler(Of RedeemCompletedEventArgs)
		
		Public Event Redeem2Completed As EventHandler(Of Redeem2CompletedEventArgs)
		
		Public Event PingCompleted As EventHandler(Of PingCompletedEventArgs)
		
		''' <summary>
		''' Blocks until the service replies. httpStatusCode is filled by the channel as an extra
		''' output beside the returned string.
		''' </summary>
		Public Function AddReceipt(ByRef httpStatusCode As Integer, ByVal barcode As String, ByVal store As String, ByVal rvm As String, ByVal deposit As Integer) As String Implements POSReceiptPort.AddReceipt
			Return MyBase.Channel.AddReceipt(httpStatusCode, barcode, store, rvm, deposit)
		End Function
		
		''' <summary>
		''' EditorBrowsable Advanced hides the Begin/End pair from default IntelliSense, steering
		''' callers toward the Async/Completed style. The callback and asyncState pass through
		''' untouched to the channel.
		''' </summary>
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function BeginAddReceipt(ByVal barcode As String, ByVal store As String, ByVal rvm As String, ByVal deposit As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements POSReceiptPort.BeginAddReceipt
			Return MyBase.Channel.BeginAddReceipt(barcode, store, rvm, deposit, callback, asyncState)
		End Function
		
		''' <summary>
		''' Must receive the IAsyncResult returned by BeginAddReceipt. It finishes the call and
		''' writes the status code into the ByRef argument.
		''' </summary>
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function EndAddReceipt(ByRef httpStatusCode As Integer, ByVal result As System.IAsyncResult) As String Implements POSReceiptPort.EndAddReceipt
			Return MyBase.Channel.EndAddReceipt(httpStatusCode, result)
		End Function
		
		''' <summary>
		''' Receives the array built in AddReceiptAsync, so index 0 is barcode, 1 store, 2 rvm and 3
		''' deposit. Reordering either side without the other breaks the call.
		''' </summary>
		Private Function OnBeginAddReceipt(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Dim barcode As String = CType(inValues(0),String)
			Dim store As String = CType(inValues(1),String)
			Dim rvm As String = CType(inValues(2),String)
			' Under Option Strict, CType unboxes the boxed Integer. A value of another type at
			' this index throws InvalidCastException instead of converting silently.
			Dim deposit As Integer = CType(inValues(3),Integer)
			Return Me.BeginAddReceipt(barcode, store, rvm, deposit, callback, asyncState)
		End Function
		
		''' <summary>
		''' Runs when the channel signals completion. Its result array becomes the Results of the
		''' completion args.
		''' </summary>
		Private Function OnEndAddReceipt(ByVal result As System.IAsyncResult) As Object()
			' Starts at the default Integer, 0, and is overwritten by EndAddReceipt through ByRef.
			Dim httpStatusCode As Integer = Me.GetDefaultValueForInitialization(Of Integer)
			Dim retVal As String = Me.EndAddReceipt(httpStatusCode, result)
			' Outputs come first and the return value last, so the typed args see Results(0) as
			' the status code and Results(1) as the returned string; for example a reply of status
			' 200 with text "ok" yields {200, "ok"}.
			Return New Object() {httpStatusCode, retVal}
		End Function
		
		''' <summary>
		''' state is the InvokeAsyncCompletedEventArgs that ClientBase produced. It carries the
		''' result array, any exception, the cancelled flag and the caller's userState.
		''' </summary>
		Private Sub OnAddReceiptCompleted(ByVal state As Object)
			' AddReceiptCompletedEvent is the hidden backing field VB creates for the event. When
			' no handler is attached, the args are not built and the outcome, including any error,
			' is dropped here.
			If (Not (Me.AddReceiptCompletedEvent) Is Nothing) Then
				Dim e As System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs)
				' Copies the four parts into the typed args so handlers get the results, Error,
				' Cancelled and UserState of this particular call.
				RaiseEvent AddReceiptCompleted(Me, New AddReceiptCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
			End If
		End Sub
		
		''' <summary>
		''' Passes Nothing as userState, so handlers cannot tell overlapping calls of this overload
		''' apart by UserState.
		''' </summary>
		Public Sub AddReceiptAsync(ByVal barcode As String, ByVal store As String, ByVal rvm As String, ByVal deposit As Integer)
			Me.AddReceiptAsync(barcode, store, rvm, deposit, Nothing)
		End Sub
		
		''' <summary>
		''' Returns at once. The reply arrives later through AddReceiptCompleted, and userState
		''' comes back unchanged in the event args to match it to this call.
		''' </summary>
		Public Sub AddReceiptAsync(ByVal barcode As String, ByVal store As String, ByVal rvm As String, ByVal deposit As Integer, ByVal userState As Object)
			If (Me.onBeginAddReceiptDelegate Is Nothing) Then
				Me.onBeginAddReceiptDelegate = AddressOf Me.OnBeginAddReceipt
			End If
			If (Me.onEndAddReceiptDelegate Is Nothing) Then
				Me.onEndAddReceiptDelegate = AddressOf Me.OnEndAddReceipt
			End If
			If (Me.onAddReceiptCompletedDelegate Is Nothing) Then
				Me.onAddReceiptCompletedDelegate = AddressOf Me.OnAddReceiptCompleted
			End If
			' Boxes the four arguments in the order that OnBeginAddReceipt reads them back.
			' InvokeAsync then drives begin, end and completion through the three cached
			' delegates.
			MyBase.InvokeAsync(Me.onBeginAddReceiptDelegate, New Object() {barcode, store, rvm, deposit}, Me.onEndAddReceiptDelegate, Me.onAddReceiptCompletedDelegate, userState)
		End Sub
		
		''' <summary>
		''' Like AddReceipt with an extra chain argument placed between store and rvm. That argument
		''' order differs from the Redeem2 signature, so callers must keep it.
		''' </summary>
		Public Function AddReceipt2(ByRef httpStatusCode As Integer, ByVal barcode As String, ByVal store As String, ByVal chain As String, ByVal rvm As String, ByVal deposit As Integer) As String Implements POSReceiptPort.AddReceipt2
			Return MyBase.Channel.AddReceipt2(httpStatusCode, barcode, store, chain, rvm, deposit)
		End Function
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function BeginAddReceipt2(ByVal barcode As String, ByVal store As String, ByVal chain As String, ByVal rvm As String, ByVal deposit As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements POSReceiptPort.BeginAddReceipt2
			Return MyBase.Channel.BeginAddReceipt2(barcode, store, chain, rvm, deposit, callback, asyncState)
		End Function
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function EndAddReceipt2(ByRef httpStatusCode As Integer, ByVal result As System.IAsyncResult) As String Implements POSReceiptPort.EndAddReceipt2
			Return MyBase.Channel.EndAddReceipt2(httpStatusCode, result)
		End Function
		
		''' <summary>
		''' Indexes 0 to 4 are barcode, store, chain, rvm and deposit, as packed in
		''' AddReceipt2Async. Only deposit is unboxed to Integer.
		''' </summary>
		Private Function OnBeginAddReceipt2(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Dim barcode As String = CType(inValues(0),String)
			Dim store As String = CType(inValues(1),String)
			Dim chain As String = CType(inValues(2),String)
			Dim rvm As String = CType(inValues(3),String)
			Dim deposit As Integer = CType(inValues(4),Integer)
			Return Me.BeginAddReceipt2(barcode, store, chain, rvm, deposit, callback, asyncState)
		End Function
		
		''' <summary>
		''' Gives the same two-element layout as OnEndAddReceipt, {status code, returned string}.
		''' </summary>
		Private Function OnEndAddReceipt2(ByVal result As System.IAsyncResult) As Object()
			Dim httpStatusCode As Integer = Me.GetDefaultValueForInitialization(Of Integer)
			Dim retVal As String = Me.EndAddReceipt2(httpStatusCode, result)
			Return New Object() {httpStatusCode, retVal}
		End Function
		
		''' <summary>
		''' Raises nothing when AddReceipt2Completed has no subscribers.
		''' </summary>
		Private Sub OnAddReceipt2Completed(ByVal state As Object)
			If (Not (Me.AddReceipt2CompletedEvent) Is Nothing) Then
				Dim e As System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs)
				RaiseEvent AddReceipt2Completed(Me, New AddReceipt2CompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
			End If
		End Sub
		
		''' <summary>
		''' Forwards with a Nothing userState.
		''' </summary>
		Public Sub AddReceipt2Async(ByVal barcode As String, ByVal store As String, ByVal chain As String, ByVal rvm As String, ByVal deposit As Integer)
			Me.AddReceipt2Async(barcode, store, chain, rvm, deposit, Nothing)
		End Sub
		
		''' <summary>
		''' The lazy delegate setup and the InvokeAsync call follow the same steps as
		''' AddReceiptAsync, only with five packed arguments.
		''' </summary>
		Public Sub AddReceipt2Async(ByVal barcode As String, ByVal store As String, ByVal chain As String, ByVal rvm As String, ByVal deposit As Integer, ByVal userState As Object)
			If (Me.onBeginAddReceipt2Delegate Is Nothing) Then
				Me.onBeginAddReceipt2Delegate = AddressOf Me.OnBeginAddReceipt2
			End If
			If (Me.onEndAddReceipt2Delegate Is Nothing) Then
				Me.onEndAddReceipt2Delegate = AddressOf Me.OnEndAddReceipt2
			End If
			If (Me.onAddReceipt2CompletedDelegate Is Nothing) Then
				Me.onAddReceipt2CompletedDelegate = AddressOf Me.OnAddReceipt2Completed
			End If
			' The five-element array order must match the indexes used in OnBeginAddReceipt2.
			MyBase.InvokeAsync(Me.onBeginAddReceipt2Delegate, New Object() {barcode, store, chain, rvm, deposit}, Me.onEndAddReceipt2Delegate, Me.onAddReceipt2CompletedDelegate, userState)
		End Sub
		
		''' <summary>
		''' Sends barcode and id; the status code comes back through ByRef and the service's text as
		''' the return value.
		''' </summary>
		Public Function RemoveBC(ByRef httpStatusCode As Integer, ByVal barcode As String, ByVal id As Integer) As String Implements POSReceiptPort.RemoveBC
			Return MyBase.Channel.RemoveBC(httpStatusCode, barcode, id)
		End Function
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function BeginRemoveBC(ByVal barcode As String, ByVal id As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements POSReceiptPort.BeginRemoveBC
			Return MyBase.Channel.BeginRemoveBC(barcode, id, callback, asyncState)
		End Function
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function EndRemoveBC(ByRef httpStatusCode As Integer, ByVal result As System.IAsyncResult) As String Implements POSReceiptPort.EndRemoveBC
			Return MyBase.Channel.EndRemoveBC(httpStatusCode, result)
		End Function
		
		''' <summary>
		''' Index 0 is the barcode string and index 1 the boxed Integer id.
		''' </summary>
		Private Function OnBeginRemoveBC(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Dim barcode As String = CType(inValues(0),String)
			Dim id As Integer = CType(inValues(1),Integer)
			Return Me.BeginRemoveBC(barcode, id, callback, asyncState)
		End Function
		
		''' <summary>
		''' Results(0) is the status code and Results(1) the returned string.
		''' </summary>
		Private Function OnEndRemoveBC(ByVal result As System.IAsyncResult) As Object()
			Dim httpStatusCode As Integer = Me.GetDefaultValueForInitialization(Of Integer)
			Dim retVal As String = Me.EndRemoveBC(httpStatusCode, result)
			Return New Object() {httpStatusCode, retVal}
		End Function
		
		''' <summary>
		''' The typed RemoveBCCompletedEventArgs is built only when a handler is attached.
		''' </summary>
		Private Sub OnRemoveBCCompleted(ByVal state As Object)
			If (Not (Me.RemoveBCCompletedEvent) Is Nothing) Then
				Dim e As System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs)
				RaiseEvent RemoveBCCompleted(Me, New RemoveBCCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
			End If
		End Sub
		
		''' <summary>
		''' Convenience overload with no userState.
		''' </summary>
		Public Sub RemoveBCAsync(ByVal barcode As String, ByVal id As Integer)
			Me.RemoveBCAsync(barcode, id, Nothing)
		End Sub
		
		''' <summary>
		''' Creates the three RemoveBC delegates on first use and starts the call with a two-element
		''' argument array.
		''' </summary>
		Public Sub RemoveBCAsync(ByVal barcode As String, ByVal id As Integer, ByVal userState As Object)
			If (Me.onBeginRemoveBCDelegate Is Nothing) Then
				Me.onBeginRemoveBCDelegate = AddressOf Me.OnBeginRemoveBC
			End If
			If (Me.onEndRemoveBCDelegate Is Nothing) Then
				Me.onEndRemoveBCDelegate = AddressOf Me.OnEndRemoveBC
			End If
			If (Me.onRemoveBCCompletedDelegate Is Nothing) Then
				Me.onRemoveBCCompletedDelegate = AddressOf Me.OnRemoveBCCompleted
			End If
			MyBase.InvokeAsync(Me.onBeginRemoveBCDelegate, New Object() {barcode, id}, Me.onEndRemoveBCDelegate, Me.onRemoveBCCompletedDelegate, userState)
		End Sub
		
		''' <summary>
		''' Lock is bracketed because it is also a VB keyword. Besides the status code, deposit is a
		''' second ByRef output filled by the service, and it carries nothing in.
		''' </summary>
		Public Function [Lock](ByRef httpStatusCode As Integer, ByRef deposit As Integer, ByVal barcode As String, ByVal POS As String, ByVal store As String) As String Implements POSReceiptPort.Lock
			Return MyBase.Channel.Lock(httpStatusCode, deposit, barcode, POS, store)
		End Function
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function BeginLock(ByVal barcode As String, ByVal POS As String, ByVal store As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements POSReceiptPort.BeginLock
			Return MyBase.Channel.BeginLock(barcode, POS, store, callback, asyncState)
		End Function
		
		''' <summary>
		''' Takes both outputs in the same order as Lock: httpStatusCode first, then deposit.
		''' </summary>
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function EndLock(ByRef httpStatusCode As Integer, ByRef deposit As Integer, ByVal result As System.IAsyncResult) As String Implements POSReceiptPort.EndLock
			Return MyBase.Channel.EndLock(httpStatusCode, deposit, result)
		End Function
		
		''' <summary>
		''' Indexes 0, 1 and 2 hold barcode, POS and store, all strings, so the casts only check the
		''' type.
		''' </summary>
		Private Function OnBeginLock(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Dim barcode As String = CType(inValues(0),String)
			Dim POS As String = CType(inValues(1),String)
			Dim store As String = CType(inValues(2),String)
			Return Me.BeginLock(barcode, POS, store, callback, asyncState)
		End Function
		
		''' <summary>
		''' Both outputs start at 0 and are set by EndLock.
		''' </summary>
		Private Function OnEndLock(ByVal result As System.IAsyncResult) As Object()
			Dim httpStatusCode As Integer = Me.GetDefaultValueForInitialization(Of Integer)
			Dim deposit As Integer = Me.GetDefaultValueForInitialization(Of Integer)
			Dim retVal As String = Me.EndLock(httpStatusCode, deposit, result)
			' Three elements: for example, status 200, deposit 25 and text "x" give {200, 25,
			' "x"}, so the typed args must read deposit at index 1 and the string at index 2.
			Return New Object() {httpStatusCode, deposit, retVal}
		End Function
		
		''' <summary>
		''' Handlers must check Error before trusting the results, because a failed EndLock still
		''' reaches this path with the exception in e.Error.
		''' </summary>
		Private Sub OnLockCompleted(ByVal state As Object)
			If (Not (Me.LockCompletedEvent) Is Nothing) Then
				Dim e As System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs)
				RaiseEvent LockCompleted(Me, New LockCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
			End If
		End Sub
		
		''' <summary>
		''' Delegates to the four-argument overload with a Nothing userState.
		''' </summary>
		Public Sub LockAsync(ByVal barcode As String, ByVal POS As String, ByVal store As String)
			Me.LockAsync(barcode, POS, store, Nothing)
		End Sub
		
		''' <summary>
		''' The deposit output is not passed in; it appears only in the completion results.
		''' </summary>
		Public Sub LockAsync(ByVal barcode As String, ByVal POS As String, ByVal store As String, ByVal userState As Object)
			If (Me.onBeginLockDelegate Is Nothing) Then
				Me.onBeginLockDelegate = AddressOf Me.OnBeginLock
			End If
			If (Me.onEndLockDelegate Is Nothing) Then
				Me.onEndLockDelegate = AddressOf Me.OnEndLock
			End If
			If (Me.onLockCompletedDelegate Is Nothing) Then
				Me.onLockCompletedDelegate = AddressOf Me.OnLockCompleted
			End If
			MyBase.InvokeAsync(Me.onBeginLockDelegate, New Object() {barcode, POS, store}, Me.onEndLockDelegate, Me.onLockCompletedDelegate, userState)
		End Sub
		
		''' <summary>
		''' Same shape as Lock, with ByRef status code and deposit outputs and barcode, POS and
		''' store as inputs.
		''' </summary>
		Public Function Redeem(ByRef httpStatusCode As Integer, ByRef deposit As Integer, ByVal barcode As String, ByVal POS As String, ByVal store As String) As String Implements POSReceiptPort.Redeem
			Return MyBase.Channel.Redeem(httpStatusCode, deposit, barcode, POS, store)
		End Function
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function BeginRedeem(ByVal barcode As String, ByVal POS As String, ByVal store As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements POSReceiptPort.BeginRedeem
			Return MyBase.Channel.BeginRedeem(barcode, POS, store, callback, asyncState)
		End Function
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function EndRedeem(ByRef httpStatusCode As Integer, ByRef deposit As Integer, ByVal result As System.IAsyncResult) As String Implements POSReceiptPort.EndRedeem
			Return MyBase.Channel.EndRedeem(httpStatusCode, deposit, result)
		End Function
		
		''' <summary>
		''' Indexes match the three-element array packed by RedeemAsync.
		''' </summary>
		Private Function OnBeginRedeem(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Dim barcode As String = CType(inValues(0),String)
			Dim POS As String = CType(inValues(1),String)
			Dim store As String = CType(inValues(2),String)
			Return Me.BeginRedeem(barcode, POS, store, callback, asyncState)
		End Function
		
		''' <summary>
		''' Builds {status code, deposit, returned string}, the same three-slot layout as OnEndLock.
		''' </summary>
		Private Function OnEndRedeem(ByVal result As System.IAsyncResult) As Object()
			Dim httpStatusCode As Integer = Me.GetDefaultValueForInitialization(Of Integer)
			Dim deposit As Integer = Me.GetDefaultValueForInitialization(Of Integer)
			Dim retVal As String = Me.EndRedeem(httpStatusCode, deposit, result)
			Return New Object() {httpStatusCode, deposit, retVal}
		End Function
		
		''' <summary>
		''' A no-op when no one subscribes to RedeemCompleted.
		''' </summary>
		Private Sub OnRedeemCompleted(ByVal state As Object)
			If (Not (Me.RedeemCompletedEvent) Is Nothing) Then
				Dim e As System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs)
				RaiseEvent RedeemCompleted(Me, New RedeemCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
			End If
		End Sub
		
		''' <summary>
		''' No userState is attached to calls made through this overload.
		''' </summary>
		Public Sub RedeemAsync(ByVal barcode As String, ByVal POS As String, ByVal store As String)
			Me.RedeemAsync(barcode, POS, store, Nothing)
		End Sub
		
		''' <summary>
		''' Builds the three Redeem delegates once and packs barcode, POS and store in that order.
		''' </summary>
		Public Sub RedeemAsync(ByVal barcode As String, ByVal POS As String, ByVal store As String, ByVal userState As Object)
			If (Me.onBeginRedeemDelegate Is Nothing) Then
				Me.onBeginRedeemDelegate = AddressOf Me.OnBeginRedeem
			End If
			If (Me.onEndRedeemDelegate Is Nothing) Then
				Me.onEndRedeemDelegate = AddressOf Me.OnEndRedeem
			End If
			If (Me.onRedeemCompletedDelegate Is Nothing) Then
				Me.onRedeemCompletedDelegate = AddressOf Me.OnRedeemCompleted
			End If
			MyBase.InvokeAsync(Me.onBeginRedeemDelegate, New Object() {barcode, POS, store}, Me.onEndRedeemDelegate, Me.onRedeemCompletedDelegate, userState)
		End Sub
		
		''' <summary>
		''' Adds chain as the last input after store; outputs are the same as Redeem.
		''' </summary>
		Public Function Redeem2(ByRef httpStatusCode As Integer, ByRef deposit As Integer, ByVal barcode As String, ByVal POS As String, ByVal store As String, ByVal chain As String) As String Implements POSReceiptPort.Redeem2
			Return MyBase.Channel.Redeem2(httpStatusCode, deposit, barcode, POS, store, chain)
		End Function
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function BeginRedeem2(ByVal barcode As String, ByVal POS As String, ByVal store As String, ByVal chain As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements POSReceiptPort.BeginRedeem2
			Return MyBase.Channel.BeginRedeem2(barcode, POS, store, chain, callback, asyncState)
		End Function
		
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function EndRedeem2(ByRef httpStatusCode As Integer, ByRef deposit As Integer, ByVal result As System.IAsyncResult) As String Implements POSReceiptPort.EndRedeem2
			Return MyBase.Channel.EndRedeem2(httpStatusCode, deposit, result)
		End Function
		
		''' <summary>
		''' Index 3 holds chain, which is appended after store in Redeem2Async.
		''' </summary>
		Private Function OnBeginRedeem2(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Dim barcode As String = CType(inValues(0),String)
			Dim POS As String = CType(inValues(1),String)
			Dim store As String = CType(inValues(2),String)
			Dim chain As String = CType(inValues(3),String)
			Return Me.BeginRedeem2(barcode, POS, store, chain, callback, asyncState)
		End Function
		
		''' <summary>
		''' Results keep the Lock and Redeem layout: status code, deposit, returned string.
		''' </summary>
		Private Function OnEndRedeem2(ByVal result As System.IAsyncResult) As Object()
			Dim httpStatusCode As Integer = Me.GetDefaultValueForInitialization(Of Integer)
			Dim deposit As Integer = Me.GetDefaultValueForInitialization(Of Integer)
			Dim retVal As String = Me.EndRedeem2(httpStatusCode, deposit, result)
			Return New Object() {httpStatusCode, deposit, retVal}
		End Function
		
		''' <summary>
		''' Raises Redeem2Completed only when a handler is attached.
		''' </summary>
		Private Sub OnRedeem2Completed(ByVal state As Object)
			If (Not (Me.Redeem2CompletedEvent) Is Nothing) Then
				Dim e As System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs)
				RaiseEvent Redeem2Completed(Me, New Redeem2CompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
			End If
		End Sub
		
		''' <summary>
		''' Forwards with a Nothing userState.
		''' </summary>
		Public Sub Redeem2Async(ByVal barcode As String, ByVal POS As String, ByVal store As String, ByVal chain As String)
			Me.Redeem2Async(barcode, POS, store, chain, Nothing)
		End Sub
		
		''' <summary>
		''' Creates the Redeem2 delegates on first use and packs four strings.
		''' </summary>
		Public Sub Redeem2Async(ByVal barcode As String, ByVal POS As String, ByVal store As String, ByVal chain As String, ByVal userState As Object)
			If (Me.onBeginRedeem2Delegate Is Nothing) Then
				Me.onBeginRedeem2Delegate = AddressOf Me.OnBeginRedeem2
			End If
			If (Me.onEndRedeem2Delegate Is Nothing) Then
				Me.onEndRedeem2Delegate = AddressOf Me.OnEndRedeem2
			End If
			If (Me.onRedeem2CompletedDelegate Is Nothing) Then
				Me.onRedeem2CompletedDelegate = AddressOf Me.OnRedeem2Completed
			End If
			MyBase.InvokeAsync(Me.onBeginRedeem2Delegate, New Object() {barcode, POS, store, chain}, Me.onEndRedeem2Delegate, Me.onRedeem2CompletedDelegate, userState)
		End Sub
		
		''' <summary>
		''' Takes no input and has no ByRef outputs; the whole reply is one Integer.
		''' </summary>
		Public Function Ping() As Integer Implements POSReceiptPort.Ping
			Return MyBase.Channel.Ping
		End Function
		
		''' <summary>
		''' Only the callback and state travel to the channel.
		''' </summary>
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function BeginPing(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements POSReceiptPort.BeginPing
			Return MyBase.Channel.BeginPing(callback, asyncState)
		End Function
		
		''' <summary>
		''' Returns the Integer that Ping returns synchronously, once the operation finishes.
		''' </summary>
		<System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
		Public Function EndPing(ByVal result As System.IAsyncResult) As Integer Implements POSReceiptPort.EndPing
			Return MyBase.Channel.EndPing(result)
		End Function
		
		''' <summary>
		''' inValues is ignored, because PingAsync passes Nothing instead of an argument array.
		''' </summary>
		Private Function OnBeginPing(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
			Return Me.BeginPing(callback, asyncState)
		End Function
		
		''' <summary>
		''' A one-element array, so PingCompletedEventArgs finds the Integer at Results(0).
		''' </summary>
		Private Function OnEndPing(ByVal result As System.IAsyncResult) As Object()
			Dim retVal As Integer = Me.EndPing(result)
			Return New Object() {retVal}
		End Function
		
		''' <summary>
		''' Drops the outcome silently when PingCompleted has no handler.
		''' </summary>
		Private Sub OnPingCompleted(ByVal state As Object)
			If (Not (Me.PingCompletedEvent) Is Nothing) Then
				Dim e As System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of POSReceiptPort).InvokeAsyncCompletedEventArgs)
				RaiseEvent PingCompleted(Me, New PingCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
			End If
		End Sub
		
		''' <summary>
		''' Starts a ping with no userState.
		''' </summary>
		Public Sub PingAsync()
			Me.PingAsync(Nothing)
		End Sub
		
		''' <summary>
		''' Uses the same lazy delegate caching as the other operations, but with no arguments to
		''' pack.
		''' </summary>
		Public Sub PingAsync(ByVal userState As Object)
			If (Me.onBeginPingDelegate Is Nothing) Then
				Me.onBeginPingDelegate = AddressOf Me.OnBeginPing
			End If
			If (Me.onEndPingDelegate Is Nothing) Then
				Me.onEndPingDelegate = AddressOf Me.OnEndPing
			End If
			If (Me.onPingCompletedDelegate Is Nothing) Then
				Me.onPingCompletedDelegate = AddressOf Me.OnPingCompleted
			End If
			' Nothing stands in for the argument array because OnBeginPing never reads it.
			MyBase.InvokeAsync(Me.onBeginPingDelegate, Nothing, Me.onEndPingDelegate, Me.onPingCompletedDelegate, userState)
		End Sub
	End Class
End Namespace
