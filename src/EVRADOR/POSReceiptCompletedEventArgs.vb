Option Strict On
Option Explicit On

Namespace EVRADOR

	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
	Partial Public Class AddReceiptCompletedEventArgs
		Inherits System.ComponentModel.AsyncCompletedEventArgs
		
		''' <summary>
		''' Holds the call's outputs by position: the status code at 0 and the result text at 1.
		''' </summary>
		Private results() As Object
		
		''' <summary>
		''' The array is kept as passed and its length is never checked, so a shorter array makes
		''' the getters throw IndexOutOfRangeException.
		''' </summary>
		Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
			MyBase.New(exception, cancelled, userState)
			Me.results = results
		End Sub
		
		''' <summary>
		''' Read from slot 0.
		''' </summary>
		Public ReadOnly Property httpStatusCode() As Integer
			Get
				' Throws TargetInvocationException wrapping Error if the call failed, or
				' InvalidOperationException if it was cancelled, so no result is ever read from a
				' failed call.
				MyBase.RaiseExceptionIfNecessary
				' A Nothing entry converts to 0 rather than throwing.
				Return CType(Me.results(0),Integer)
			End Get
		End Property
		
		Public ReadOnly Property Result() As String
			Get
				MyBase.RaiseExceptionIfNecessary
				' A Nothing entry stays Nothing.
				Return CType(Me.results(1),String)
			End Get
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
	Partial Public Class AddReceipt2CompletedEventArgs
		Inherits System.ComponentModel.AsyncCompletedEventArgs
		
		''' <summary>
		''' Same two-slot layout as AddReceiptCompletedEventArgs: status at 0, text at 1.
		''' </summary>
		Private results() As Object
		
		Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
			MyBase.New(exception, cancelled, userState)
			Me.results = results
		End Sub
		
		Public ReadOnly Property httpStatusCode() As Integer
			Get
				MyBase.RaiseExceptionIfNecessary
				Return CType(Me.results(0),Integer)
			End Get
		End Property
		
		Public ReadOnly Property Result() As String
			Get
				MyBase.RaiseExceptionIfNecessary
				Return CType(Me.results(1),String)
			End Get
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
	Partial Public Class RemoveBCCompletedEventArgs
		Inherits System.ComponentModel.AsyncCompletedEventArgs
		
		''' <summary>
		''' Same two slots: status code at 0, result text at 1.
		''' </summary>
		Private results() As Object
		
		Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
			MyBase.New(exception, cancelled, userState)
			Me.results = results
		End Sub
		
		Public ReadOnly Property httpStatusCode() As Integer
			Get
				MyBase.RaiseExceptionIfNecessary
				Return CType(Me.results(0),Integer)
			End Get
		End Property
		
		Public ReadOnly Property Result() As String
			Get
				MyBase.RaiseExceptionIfNecessary
				Return CType(Me.results(1),String)
			End Get
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
	Partial Public Class LockCompletedEventArgs
		Inherits System.ComponentModel.AsyncCompletedEventArgs
		
		''' <summary>
		''' This class has three slots: status at 0, deposit at 1, and the text moves to index 2.
		''' </summary>
		Private results() As Object
		
		Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
			MyBase.New(exception, cancelled, userState)
			Me.results = results
		End Sub
		
		Public ReadOnly Property httpStatusCode() As Integer
			Get
				' Every getter checks first, so even the status code of a failed or cancelled call
				' throws rather than reading as 0.
				MyBase.RaiseExceptionIfNecessary
				Return CType(Me.results(0),Integer)
			End Get
		End Property
		
		''' <summary>
		''' Read from slot 1, between the status and the text.
		''' </summary>
		Public ReadOnly Property deposit() As Integer
			Get
				MyBase.RaiseExceptionIfNecessary
				Return CType(Me.results(1),Integer)
			End Get
		End Property
		
		Public ReadOnly Property Result() As String
			Get
				MyBase.RaiseExceptionIfNecessary
				' Index 2 here, not 1 as in the two-slot classes.
				Return CType(Me.results(2),String)
			End Get
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
	Partial Public Class RedeemCompletedEventArgs
		Inherits System.ComponentModel.AsyncCompletedEventArgs
		
		''' <summary>
		''' Same three-slot layout as LockCompletedEventArgs.
		''' </summary>
		Private results() As Object
		
		Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
			MyBase.New(exception, cancelled, userState)
			Me.results = results
		End Sub
		
		Public ReadOnly Property httpStatusCode() As Integer
			Get
				MyBase.RaiseExceptionIfNecessary
				Return CType(Me.results(0),Integer)
			End Get
		End Property
		
		Public ReadOnly Property deposit() As Integer
			Get
				MyBase.RaiseExceptionIfNecessary
				Return CType(Me.results(1),Integer)
			End Get
		End Property
		
		Public ReadOnly Property Result() As String
			Get
				MyBase.RaiseExceptionIfNecessary
				Return CType(Me.results(2),String)
			End Get
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
	Partial Public Class Redeem2CompletedEventArgs
		Inherits System.ComponentModel.AsyncCompletedEventArgs
		
		''' <summary>
		''' Same three-slot layout as Lock and Redeem: status, deposit, text.
		''' </summary>
		Private results() As Object
		
		Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
			MyBase.New(exception, cancelled, userState)
			Me.results = results
		End Sub
		
		Public ReadOnly Property httpStatusCode() As Integer
			Get
				MyBase.RaiseExceptionIfNecessary
				Return CType(Me.results(0),Integer)
			End Get
		End Property
		
		Public ReadOnly Property deposit() As Integer
			Get
				MyBase.RaiseExceptionIfNecessary
				Return CType(Me.results(1),Integer)
			End Get
		End Property
		
		Public ReadOnly Property Result() As String
			Get
				MyBase.RaiseExceptionIfNecessary
				Return CType(Me.results(2),String)
			End Get
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
	Partial Public Class PingCompletedEventArgs
		Inherits System.ComponentModel.AsyncCompletedEventArgs
		
		''' <summary>
		''' Only one slot: the Integer result at 0, with no status code or text.
		''' </summary>
		Private results() As Object
		
		Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
			MyBase.New(exception, cancelled, userState)
			Me.results = results
		End Sub
		
		''' <summary>
		''' Unlike the other classes, Result is an Integer and sits at index 0.
		''' </summary>
		Public ReadOnly Property Result() As Integer
			Get
				MyBase.RaiseExceptionIfNecessary
				Return CType(Me.results(0),Integer)
			End Get
		End Property
	End Class
	
End Namespace
