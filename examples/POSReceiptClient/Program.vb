''' <summary>
''' The POS receipt client's example: calls the operation named by the arguments and prints the
''' status code, the status text and the deposit where there is one.
''' </summary>
Module Program

    ''' <summary>
    ''' Returns 0 after a ping or a status of 200, 1 for any other status, and 2 for a missing or
    ''' unknown command. Too few arguments, or a non-numeric DEPOSIT or ID, throws instead.
    ''' </summary>
    Function Main(Args() As String) As Integer
        Dim Client As New Tran_Extra_Item_Details_PI.EVRADOR.POSReceiptPortClient()
        Dim Status, Deposit As Integer
        Dim StatusText As String
        Select Case If(Args.Length > 0, Args(0), "")
            Case "ping"
                Console.WriteLine("Receipts held: {0}", Client.Ping())
                Return 0
            Case "add"
                ' With a sixth argument, CHAIN is passed before RVM: "add B S R 50 C" calls
                ' AddReceipt2(Status, "B", "S", "C", "R", 50).
                StatusText = If(Args.Length > 5, Client.AddReceipt2(Status, Args(1), Args(2), Args(5), Args(3), CInt(Args(4))),
                                                 Client.AddReceipt(Status, Args(1), Args(2), Args(3), CInt(Args(4))))
            Case "lock"
                StatusText = Client.Lock(Status, Deposit, Args(1), Args(2), Args(3))
            Case "redeem"
                StatusText = If(Args.Length > 4, Client.Redeem2(Status, Deposit, Args(1), Args(2), Args(3), Args(4)),
                                                 Client.Redeem(Status, Deposit, Args(1), Args(2), Args(3)))
            Case "remove"
                StatusText = Client.RemoveBC(Status, Args(1), CInt(Args(2)))
            Case Else
                Console.WriteLine("Usage: ping | add BARCODE STORE RVM DEPOSIT [CHAIN] | lock BARCODE POS STORE | redeem BARCODE POS STORE [CHAIN] | remove BARCODE ID")
                Return 2
        End Select
        Console.WriteLine("{0} {1}", Status, StatusText)
        ' Only lock and redeem fill Deposit; for the other commands it stays 0.
        If Args(0) = "lock" OrElse Args(0) = "redeem" Then Console.WriteLine("Deposit: {0}", Deposit)
        Return If(Status = 200, 0, 1)
    End Function

End Module
