''' <summary>
''' Jobs 10-15: POSReceiptPortClient against the stand-in service, started here on a free port.
''' </summary>
Public Class POSReceiptTests
    Implements IDisposable

    ''' <summary>
    ''' The service holds its receipts in memory, and xUnit builds a new instance of the class for
    ''' each test, so every test starts against an empty store; Ping_AnswersTheReceiptsHeld relies
    ''' on this to expect 0.
    ''' </summary>
    Private ReadOnly Service As POSReceiptService.ReceiptService
    Private ReadOnly Client As POSReceiptPortClient

    Public Sub New()
        ' Port 0 makes the OS choose a free loopback port. Its number is read, and the socket is
        ' stopped so that the service's HttpListener can bind that port.
        Dim Free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Free.Start()
        ' HttpListener prefixes must end in a slash. The client uses the same URL as its endpoint.
        Dim Url = String.Format("http://localhost:{0}/POSReceiptService/", CType(Free.LocalEndpoint, Net.IPEndPoint).Port)
        Free.Stop()
        Service = New POSReceiptService.ReceiptService(Url)
        Service.Start()
        ' The binding and address are given in code, so the client needs no endpoint
        ' configuration.
        Client = New POSReceiptPortClient(New ServiceModel.BasicHttpBinding, New ServiceModel.EndpointAddress(Url))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Abort ends the client channel at once, even if a call left it faulted. Stopping the
        ' service closes its listener, which ends its serving thread.
        Client.Abort()
        Service.Stop()
    End Sub

    <Fact>
    Public Sub Receipt_IsAddedLockedAndRedeemed()
        Dim Status, Deposit As Integer
        ' The status code comes back through the first argument, the status text as the result,
        ' and 25 is the deposit.
        Assert.Equal("OK", Client.AddReceipt(Status, "R1", "S1", "RVM1", 25))
        Assert.Equal(200, Status)

        ' The lock is taken by POS1. The Redeem below comes from the same POS1, so the lock does
        ' not refuse it.
        Assert.Equal("OK", Client.Lock(Status, Deposit, "R1", "POS1", "S1"))
        Assert.Equal({200, 25}, {Status, Deposit})
        ' Resetting the deposit to 0 proves that Redeem itself wrote the 25 back, not that Lock
        ' left it there.
        Deposit = 0
        Assert.Equal("OK", Client.Redeem(Status, Deposit, "R1", "POS1", "S1"))
        Assert.Equal({200, 25}, {Status, Deposit})
    End Sub

    <Fact>
    Public Sub Refusal_ReachesTheCallerWithDepositZero()
        Dim Status, Deposit As Integer
        ' Starting at -1 shows the refusal really writes a deposit back: 0, not the caller's old
        ' value.
        Deposit = -1
        Assert.Equal("Unknown barcode", Client.Lock(Status, Deposit, "NONE", "POS1", "S1"))
        Assert.Equal({404, 0}, {Status, Deposit})
    End Sub

    <Fact>
    Public Sub AddReceipt2AndRedeem2_CarryTheChain()
        Dim Status, Deposit As Integer
        Assert.Equal("OK", Client.AddReceipt2(Status, "R2", "S1", "CH1", "RVM1", 40))
        ' The chain is checked before the receipt is marked redeemed. The refused call with CH2
        ' therefore leaves R2 open for the call with CH1.
        Assert.Equal("Chain does not match", Client.Redeem2(Status, Deposit, "R2", "POS1", "S1", "CH2"))
        Assert.Equal(403, Status)
        Assert.Equal("OK", Client.Redeem2(Status, Deposit, "R2", "POS1", "S1", "CH1"))
        Assert.Equal({200, 40}, {Status, Deposit})
    End Sub

    <Fact>
    Public Sub RemoveBC_RemovesTheReceipt()
        Dim Status As Integer
        Client.AddReceipt(Status, "R3", "S1", "RVM1", 10)
        Assert.Equal("OK", Client.RemoveBC(Status, "R3", 1))
        Assert.Equal(200, Status)
        ' The first removal took R3 out of the store, so the second one finds nothing and gets
        ' 404.
        Client.RemoveBC(Status, "R3", 1)
        Assert.Equal(404, Status)
    End Sub

    <Fact>
    Public Sub Ping_AnswersTheReceiptsHeld()
        Dim Status As Integer
        Assert.Equal(0, Client.Ping())
        Client.AddReceipt(Status, "R4", "S1", "RVM1", 10)
        Client.AddReceipt(Status, "R5", "S1", "RVM1", 10)
        Assert.Equal(2, Client.Ping())
    End Sub

    <Fact>
    Public Sub PingAsync_RaisesPingCompleted()
        Dim Status As Integer
        Client.AddReceipt(Status, "R6", "S1", "RVM1", 10)
        Dim Done As New Threading.ManualResetEventSlim
        Dim Completed As PingCompletedEventArgs = Nothing
        AddHandler Client.PingCompleted, Sub(sender, e)
                                             Completed = e
                                             Done.Set()
                                         End Sub
        Client.PingAsync()
        ' The wait is bounded at ten seconds, so a completion event that never comes fails the
        ' test instead of hanging it.
        Assert.True(Done.Wait(10000))
        Assert.Null(Completed.Error)
        ' 1 is the single receipt R6 added above.
        Assert.Equal(1, Completed.Result)
    End Sub

End Class
