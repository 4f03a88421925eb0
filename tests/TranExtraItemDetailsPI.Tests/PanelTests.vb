' Creating and pumping controls from parallel test threads is not safe: run the tests one by one.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Jobs 5-9: the panel on a myBaseForm as the host joins it, with the data context handed out by
''' fGetDataConnection.
''' </summary>
Public Class PanelTests
    Implements IDisposable

    ''' <summary>
    ''' This is the key under which the panel keeps its shown or hidden state through the form's
    ''' key-value store. ShowHide_StatusRestoredOnLoadAndStoredOnToggle presets it and reads it
    ''' back.
    ''' </summary>
    Private Const StatusKey As String = "Plugin f55f58bd-c836-4c7b-8b30-057c43f313ae: Initial Status"

    Private ReadOnly Form As New NORVORA.myBaseForm With {.Name = "PanelTests"}
    Private ReadOnly Panel As New ucItemInfo
    Private ReadOnly Log As New TraceLog
    ''' <summary>
    ''' This counts every call the panel makes to fGetDataConnection, so tests can check when a new
    ''' data context was asked for.
    ''' </summary>
    Private Connections As Integer

    ' A100 worked out by hand. Sales: lines 10 + 2.47 + 1 (the Cancelled head's 50 does not count),
    ' tracked 6: booked 7.47, rounded by TG01 to 7.5. Purchases: lines 8 + 4, tracked 3 (the Service
    ' row and the Cancelled head's 40 do not count): ordered 9. Free: 100 + 10 - 5 + 9 - 7.5 = 106.5.
    Private ReadOnly A100 As New Stock With {.StkCode = "A100", .ItmStdCost = 4, .ItmAvgCost = 4.2D, .ItmLastCost = 4.5D, .ItmPrevCost = 4.1D,
        .ItmSellingPrice = 9.99D, .StkPhysQty = 100, .StkPendingSalesQty = 5, .StkPendingPurchQty = 10, .StkPackSizes = New List(Of Decimal) From {6, 0}}

    Private ReadOnly DB As New IBSDataContext With {
        .OTranHeads = New List(Of OTranHead) From {Head(1, "Released", "Sales"), Head(2, "WIP", "Purchases"), Head(3, "Approved", "Sales"),
            Head(4, "Cancelled", "Sales"), Head(5, "ToBeProcessedByWorkFlow", "Purchases"), Head(6, "WaitingForRelease", "Sales")},
        .OSTranLines = New List(Of OSTranLine) From {Line(1, "A100", 10, -1), Line(1, "B200", 30, -1), Line(2, "A100", 8, 1), Line(3, "A100", 2.47D, -1),
            Line(4, "A100", 50, -1), Line(5, "A100", 4, 1), Line(6, "A100", 1, -1)},
        .OrderTracks = New List(Of OrderTrack) From {Track(1, "A100", "Stock", 6), Track(1, "B200", "Stock", 9), Track(2, "A100", "Stock", 3),
            Track(2, "A100", "Service", 1), Track(4, "A100", "Stock", 40)},
        .DecimalAccuracies = New List(Of DecimalAccuracy) From {New DecimalAccuracy With {.DACode = "TG01", .DAPlaces = 1}}}

    Public Sub New()
        ' A fresh application object is set up for each test instance. It carries the
        ' StockValues/View right, and Costs_ShownOnlyWithTheStockValuesRight removes that right to
        ' hide the costs.
        NORVORA.Project_Public.oApp = New NORVORA.clsApp With {.AppName = "Tests"}
        NORVORA.Project_Public.oApp.UserInfo.Rights.Add("StockValues/View")
        ' The hook is replaced, so the panel never reaches a real connection. Every request gets
        ' the in-memory DB and is counted.
        ApplicationLibrary.fGetDataConnection = Function(NewConnection)
                                                     Connections += 1
                                                     Return DB
                                                 End Function
        ' The host answers every setting request with an empty string, which gives the default
        ' settings.
        AddHandler Panel.SettingsAction, Sub(sender, e) e.SettingValue = ""
        Trace.Listeners.Add(Log)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Trace.Listeners is shared by the whole process, so the listener must come off. Otherwise
        ' each test's log would keep collecting later tests' output. Disposing the form also
        ' disposes the panel it holds.
        Trace.Listeners.Remove(Log)
        Form.Dispose()
    End Sub

    Private Shared Function Head(Ref As Integer, Status As String, Ledger As String) As OTranHead
        ' Sales heads get a stock value of -1, and all other ledgers get 1.
        Return New OTranHead With {.THOSysRef = Ref, .THStatus = Status, .THLedger = Ledger, .TranCode = New TranCode With {.TCStkValue = If(Ledger = "Sales", -1, 1)}}
    End Function

    Private Shared Function Line(Ref As Integer, Code As String, Qty As Decimal, StkValue As Decimal) As OSTranLine
        Return New OSTranLine With {.STLOSysRef = Ref, .STLStkCode = Code, .STLQty = Qty, .TranCode = New TranCode With {.TCStkValue = StkValue}}
    End Function

    Private Shared Function Track(Ref As Integer, Code As String, Type As String, Qty As Decimal) As OrderTrack
        Return New OrderTrack With {.OTOSysRef = Ref, .OTRefCode = Code, .OTTranType = Type, .OTQty = Qty}
    End Function

    Private Sub ShowPanel()
        ' The transaction is set before the panel joins the form. Form.Show creates the window
        ' handles, which Control.Invoke from the worker needs.
        Panel.oTransaction = New Transaction2
        Form.Controls.Add(Panel)
        Form.Show()
    End Sub

    Private Function Find(Name As String) As Control
        ' Single throws when the name is missing or occurs twice, so a renamed control fails the
        ' test instead of being skipped.
        Return Panel.Controls.Find(Name, True).Single
    End Function

    Private Function Figures(ParamArray Names() As String) As Decimal()
        ' CDec throws on an empty text. Figures the worker fills in must therefore be read only
        ' after PumpUntil has seen them appear.
        Return Names.Select(Function(Name) CDec(Find(Name).Text)).ToArray
    End Function

    Private ReadOnly Property VirtualAvgCost As Decimal
        Get
            ' The virtual average cost is read from the selling-prices child control. In these
            ' tests it equals the line price divided by the pack size of the line's UOM level.
            Return DirectCast(Find("UcItemSellingPrices1"), IBS.ucItemSellingPrices).VirtualAvgCost
        End Get
    End Property

    ''' <summary>
    ''' Pumps the message loop, so the worker's Invoke can run, until Done or five seconds.
    ''' </summary>
    Private Sub PumpUntil(Done As Func(Of Boolean))
        ' If Done never turns true, the loop gives up after five seconds and leaves the failure to
        ' the assertion that follows.
        Dim Until = Date.Now.AddSeconds(5)
        Do Until Done() OrElse Date.Now > Until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub StockLine_ShowsCostsPricesAndQuantitiesFromTheWorker()
        ShowPanel()
        ' At UOM level 2 the pack size is 6, so the price 54 gives a virtual average cost of 54 /
        ' 6 = 9.
        Panel.UpdateItem(New Item With {.ItemObject = A100, .UOMLevel = 2, .Price = 54, .Qty = 1}, EventArgs.Empty)

        ' The costs and the physical and pending quantities are checked without pumping, so they
        ' are set on the UI thread during UpdateItem. Only booked, ordered and free come later
        ' from the worker.
        Assert.Equal({4D, 4.2D, 4.5D, 4.1D}, Figures("txtStandardCost", "txtAverageCost", "txtLastCost", "txtPreviousCost"))
        Assert.Equal(9D, VirtualAvgCost)
        Assert.Equal({100D, 5D, 10D}, Figures("txtPhysicalQty", "txtPendingSalesQty", "txtPendingPurchQty"))
        PumpUntil(Function() Find("txtFreeQty").Text <> "")
        Assert.Equal({7.5D, 9D, 106.5D}, Figures("txtBookedQty", "txtOrderedQty", "txtFreeQty"))
    End Sub

    <Fact>
    Public Sub NonStockLines_ShowZerosWithoutAThread()
        ShowPanel()
        ' A FreeText line is not a stock item. Its virtual average cost is just its price of 5,
        ' and every quantity is 0 without any data query.
        Panel.UpdateItem(New Item With {.ItemObject = New FreeText, .Price = 5}, EventArgs.Empty)
        Assert.Equal(5D, VirtualAvgCost)
        Assert.Equal({0D, 0D, 0D, 0D, 0D, 0D}, Figures("txtPhysicalQty", "txtPendingSalesQty", "txtPendingPurchQty", "txtBookedQty", "txtOrderedQty", "txtFreeQty"))

        Panel.UpdateItem(New Item With {.ItemObject = A100, .Price = 54}, EventArgs.Empty)
        ' A line with no item object clears everything that A100 filled in back to 0.
        Panel.UpdateItem(New Item With {.Price = 3}, EventArgs.Empty)
        Assert.Equal(0D, VirtualAvgCost)
        Assert.Equal({0D, 0D, 0D, 0D}, Figures("txtStandardCost", "txtAverageCost", "txtLastCost", "txtPreviousCost"))
        Assert.Equal({0D, 0D, 0D}, Figures("txtPhysicalQty", "txtPendingSalesQty", "txtPendingPurchQty"))
        ' Only the A100 line asked for a data context. The FreeText line and the empty line asked
        ' for none.
        Assert.Equal(1, Connections)
    End Sub

    <Fact>
    Public Sub SameLineTwice_ChangesNothing_ButAPriceChangeRefreshes()
        ShowPanel()
        Dim Line As New Item With {.ItemObject = A100, .UOMLevel = 2, .Price = 54}
        Panel.UpdateItem(Line, EventArgs.Empty)
        ' Passing the same Item object again does not query again, so Connections stays at 1.
        Panel.UpdateItem(Line, EventArgs.Empty)
        Assert.Equal(1, Connections)

        ' The price is changed on the Item without calling UpdateItem, so the panel follows the
        ' Item's own changes. 60 / 6 gives 10.
        Line.Price = 60
        Assert.Equal(10D, VirtualAvgCost)
        Line.Qty = 2
        ' The price change and the quantity change each started a new query, giving 1 + 1 + 1 = 3.
        Assert.Equal(3, Connections)
    End Sub

    <Fact>
    Public Sub EarlierLinesLateWorker_LeavesTheLaterLinesFigures()
        ' A100's worker enumerates these gated heads and blocks until the test opens the gate.
        Dim Heads As New GatedList(DB.OTranHeads)
        ' The first request, for A100, gets the context with the gated heads, and the second, for
        ' B200, gets DB, so the earlier line's worker finishes after the later one.
        Dim Contexts As New Queue(Of IBSDataContext)({New IBSDataContext With {.OTranHeads = Heads, .OSTranLines = DB.OSTranLines,
            .OrderTracks = DB.OrderTracks, .DecimalAccuracies = DB.DecimalAccuracies}, DB})
        ApplicationLibrary.fGetDataConnection = Function(NewConnection) Contexts.Dequeue
        ShowPanel()
        Panel.UpdateItem(New Item With {.ItemObject = A100, .Price = 54}, EventArgs.Empty)
        Panel.UpdateItem(New Item With {.ItemObject = New Stock With {.StkCode = "B200", .StkPhysQty = 50, .StkPendingSalesQty = 0, .StkPendingPurchQty = 0}}, EventArgs.Empty)
        PumpUntil(Function() Find("txtFreeQty").Text = "29")

        ' B200: booked (-30 - -9) * -1 = 21, nothing ordered, free 50 - 21 = 29. A100's worker ends
        ' last; its figures, if they were shown, would end the wait.
        Heads.Gate.Set()
        ' This wait is expected to run its full five seconds, because only figures from A100
        ' arriving late would end it early.
        PumpUntil(Function() Find("txtFreeQty").Text <> "29")
        Assert.Equal({21D, 0D, 29D}, Figures("txtBookedQty", "txtOrderedQty", "txtFreeQty"))
    End Sub

    <Fact>
    Public Sub PendingQuantityOfNothing_GivesNoFreeQuantity()
        NORVORA.Project_Public.oApp.UserInfo.IsDealer = True
        ' A100 is a field of this instance, so setting its pending sales quantity to Nothing
        ' affects only this test.
        A100.StkPendingSalesQty = Nothing
        ShowPanel()
        Panel.UpdateItem(New Item With {.ItemObject = A100, .Price = 54}, EventArgs.Empty)
        ' The logged message, not a filled field, marks that the worker has finished. Free
        ' quantity must then still be empty.
        PumpUntil(Function() Log.ToString.Contains("Refreshing the Stock Quantities"))
        Assert.Contains("Refreshing the Stock Quantities", Log.ToString)
        Assert.Equal("", Find("txtFreeQty").Text)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub ZeroDivisor_EndsInTheGeneralHandler_DetailsOnlyForDealers(IsDealer As Boolean)
        NORVORA.Project_Public.oApp.UserInfo.IsDealer = IsDealer
        ShowPanel()
        ' UOM level 3 has pack size 0, so working out the virtual average cost divides by zero.
        ' The general handler catches it before any data context is asked for, hence 0
        ' connections.
        Panel.UpdateItem(New Item With {.ItemObject = A100, .UOMLevel = 3, .Price = 54}, EventArgs.Empty)
        Assert.Contains("Application Tests captured an exception while", Log.ToString)
        Assert.Contains("DivideByZeroException", Log.ToString)
        ' The exception's own message appears in the log as a warning only when the user is a
        ' dealer.
        Assert.Equal(IsDealer, Log.ToString.Contains("Warning: 0 : " & New DivideByZeroException().Message))
        Assert.Equal(0, Connections)
    End Sub

    <Fact>
    Public Sub AppExceptions_ShowTheirMessageOnly()
        ShowPanel()
        ' A100 has no pack size for level 4. The application's own exception logs just its
        ' message.
        Panel.UpdateItem(New Item With {.ItemObject = A100, .UOMLevel = 4, .Price = 54}, EventArgs.Empty)
        Assert.Contains("UOM level 4 is not defined for A100.", Log.ToString)

        ' With no TG01 accuracy, rounding the booked quantity fails on the worker. DB belongs to
        ' this instance, so clearing it does not reach other tests.
        DB.DecimalAccuracies.Clear()
        Panel.UpdateItem(New Item With {.ItemObject = A100, .Price = 54}, EventArgs.Empty)
        PumpUntil(Function() Log.ToString.Contains("TG01"))
        Assert.Contains("Decimal accuracy TG01 is not defined.", Log.ToString)
        ' Neither failure went through the general exception handler.
        Assert.DoesNotContain("captured an exception", Log.ToString)
    End Sub

    <Fact>
    Public Sub ShowHide_StatusRestoredOnLoadAndStoredOnToggle()
        ' Storing Hide before the panel loads makes it start with its data hidden.
        Form.PutFormRegKeyValue(StatusKey, "Hide")
        ShowPanel()
        Dim Header = DirectCast(Find("UcShowHideLine1"), NORVORA.ucShowHideLine)
        Assert.Equal("Transaction Item : SP & Costs", Header.HeaderText)
        Assert.False(Find("tlpData").Visible)

        ' Setting the header's status shows the data and writes the new status back under the same
        ' key.
        Header.Status = NORVORA.ucShowHideLine.enumStatus.Show
        Assert.True(Find("tlpData").Visible)
        Assert.Equal("Show", Form.GetFormRegKeyValue(StatusKey))
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub Costs_ShownOnlyWithTheStockValuesRight(HasRight As Boolean)
        ' This clears the StockValues/View right the constructor added, which hides the costs
        ' table.
        If Not HasRight Then NORVORA.Project_Public.oApp.UserInfo.Rights.Clear()
        ShowPanel()
        Assert.Equal(HasRight, Find("tlpCosts").Visible)
    End Sub

    ''' <summary>
    ''' Order heads whose enumeration waits for Gate, so a worker's query ends when the test says.
    ''' </summary>
    Private Class GatedList
        Inherits List(Of OTranHead)
        Implements IEnumerable(Of OTranHead)

        ''' <summary>
        ''' The gate is shared by every enumeration of this list. Once set, it stays open for the
        ''' rest of the test.
        ''' </summary>
        Public ReadOnly Gate As New Threading.ManualResetEventSlim

        Public Sub New(Heads As IEnumerable(Of OTranHead))
            ' The heads are copied into this list, so the list seen by DB is left ungated.
            MyBase.New(Heads)
        End Sub

        ''' <summary>
        ''' This re-implements IEnumerable(Of OTranHead).GetEnumerator, so enumerating through the
        ''' interface (as LINQ does) waits on Gate. It then returns List's own public enumerator,
        ''' which is not gated, so it does not recurse.
        ''' </summary>
        Private Function GatedEnumerator() As IEnumerator(Of OTranHead) Implements IEnumerable(Of OTranHead).GetEnumerator
            Gate.Wait()
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' Collects what the stand-in's LogError and ErrorMsg write through Trace.
    ''' </summary>
    Private Class TraceLog
        Inherits TraceListener

        Private ReadOnly _Text As New Text.StringBuilder

        Public Overrides Sub Write(Message As String)
            ' The worker thread and the test thread both write and read the log, hence the lock.
            SyncLock _Text
                _Text.Append(Message)
            End SyncLock
        End Sub

        Public Overrides Sub WriteLine(Message As String)
            ' The line end is a bare line feed, and tests search the log only by substring.
            Write(Message & vbLf)
        End Sub

        Public Overrides Function ToString() As String
            SyncLock _Text
                Return _Text.ToString
            End SyncLock
        End Function
    End Class

End Class
