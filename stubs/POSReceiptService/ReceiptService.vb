' Stand-in for the POS receipt SOAP service, which can't be had here: an HttpListener that answers
' the operations of EVRADOR.POSReceiptPort, with the receipts kept in memory by barcode.

''' <summary>
''' Reads each SOAP request's operation and parameters, works on the receipts and answers with the
''' status code, a short status text and, where the operation has one, the deposit.
''' </summary>
Public Class ReceiptService

    Public Const DefaultPrefix As String = "http://localhost:8731/POSReceiptService/"

    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Shared ReadOnly Ns As XNamespace = "http://www.envipco.com/POSReceiptService.wsdl"

    Private Class Receipt
        Public Deposit As Integer
        Public Chain As String
        Public LockedBy As String
        Public Redeemed As Boolean
    End Class

    Private ReadOnly Receipts As New Dictionary(Of String, Receipt)
    Private ReadOnly Listener As New Net.HttpListener

    Public Sub New(Prefix As String)
        Listener.Prefixes.Add(Prefix)
    End Sub

    Public Sub Start()
        Listener.Start()
        Call New Threading.Thread(AddressOf Serve) With {.IsBackground = True}.Start()
    End Sub

    Public Sub [Stop]()
        Listener.Close()
    End Sub

    Private Sub Serve()
        Do
            Dim Context As Net.HttpListenerContext
            Try
                Context = Listener.GetContext()
            Catch ex As Exception When Not Listener.IsListening
                Exit Do
            End Try
            Dim Operation = XDocument.Load(Context.Request.InputStream).Root.Element(Soap + "Body").Elements.First
            Dim Reply = Answer(Operation.Name.LocalName, Function(Name) If(Operation.Elements.FirstOrDefault(Function(E) E.Name.LocalName = Name)?.Value, ""))
            Dim Bytes = Text.Encoding.UTF8.GetBytes(New XElement(Soap + "Envelope", New XElement(Soap + "Body", Reply)).ToString(SaveOptions.DisableFormatting))
            Context.Response.ContentType = "text/xml; charset=utf-8"
            Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
            Context.Response.Close()
        Loop
    End Sub

    Private Function Answer(Operation As String, Arg As Func(Of String, String)) As XElement
        Dim Barcode = Arg("barcode")
        Dim Found As Receipt = Nothing
        Receipts.TryGetValue(Barcode, Found)
        Select Case Operation
            Case "Ping"
                Return New XElement(Ns + "PingResponse", New XElement(Ns + "response", Receipts.Count))
            Case "AddReceipt", "AddReceipt2"
                Dim Deposit As Integer
                If Barcode = "" OrElse Not Integer.TryParse(Arg("deposit"), Deposit) OrElse Deposit <= 0 Then Return Reply(Operation, 400, "A barcode and a deposit above 0 are needed")
                If Found IsNot Nothing Then Return Reply(Operation, 409, "Barcode already held")
                Receipts.Add(Barcode, New Receipt With {.Deposit = Deposit, .Chain = Arg("chain")})
                Return Reply(Operation, 200, "OK")
            Case "Lock", "Redeem", "Redeem2"
                If Found Is Nothing Then Return Reply(Operation, 404, "Unknown barcode", 0)
                If Found.Redeemed Then Return Reply(Operation, 409, "Already redeemed", 0)
                If Found.LockedBy IsNot Nothing AndAlso Found.LockedBy <> Arg("POS") Then Return Reply(Operation, 423, "Locked by another POS", 0)
                If Operation = "Redeem2" AndAlso Found.Chain <> "" AndAlso Found.Chain <> Arg("chain") Then Return Reply(Operation, 403, "Chain does not match", 0)
                If Operation = "Lock" Then Found.LockedBy = Arg("POS") Else Found.Redeemed = True
                Return Reply(Operation, 200, "OK", Found.Deposit)
            Case "RemoveBC"
                If Found Is Nothing Then Return Reply(Operation, 404, "Unknown barcode")
                If Found.Redeemed Then Return Reply(Operation, 409, "Already redeemed")
                Receipts.Remove(Barcode)
                Return Reply(Operation, 200, "OK")
            Case Else
                Return Reply(Operation, 400, "Unknown operation")
        End Select
    End Function

    Private Shared Function Reply(Operation As String, Status As Integer, StatusText As String, Optional Deposit As Integer? = Nothing) As XElement
        Return New XElement(Ns + (Operation & "Response"), New XElement(Ns + "statusText", StatusText), New XElement(Ns + "httpStatusCode", Status),
                            If(Deposit.HasValue, New XElement(Ns + "deposit", Deposit.Value), Nothing))
    End Function

End Class
