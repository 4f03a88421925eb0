' Stand-in for the POS receipt SOAP service, which can't be had here: started with the
' HttpListener prefix to answer on, or the default one.
Module Program

    Sub Main(Args() As String)
        Dim Prefix = If(Args.Length > 0, Args(0), ReceiptService.DefaultPrefix)
        Call New ReceiptService(Prefix).Start()
        Console.WriteLine("POS receipt stand-in service on {0}; Ctrl+C stops it.", Prefix)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
