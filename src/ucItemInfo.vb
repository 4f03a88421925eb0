' Plugin control that shows the selling prices, costs and stock quantities of the item selected on
' a transaction line. The host sets oTransaction and calls ShowUserControl to ask whether the
' panel belongs on a ledger; it then calls UpdateItem as the selection changes. UpdateItem binds
' the item to this control and to UcItemSellingPrices1, then hands off to RefreshQty. RefreshQty
' shows the quantities already held on the stock record at once and starts a background thread,
' RefreshQty2, to compute booked, ordered and free quantities. UpdateQtyTextBoxes returns those
' results to the UI thread and drops any that belong to an earlier selection. Settings are raised
' through the SettingsAction event and cached in _Settings on first use.
Imports IBS_DAL
Imports IBSPI
Imports NORVORA
Imports J2BasePI
Imports NORVORA.J2Dialogue.modDialogues
Imports NORVORA.J2Errors
Imports NORVORA.J2EventArg
Imports NORVORA.J2Logs.modLog
Imports System.IO
Imports System.Reflection
Imports System.ComponentModel
Imports System.Threading
Imports IBS

Public Class ucItemInfo

    Implements iJ2BasePI, ITransactionExtraItemDetails, IIBSPI, iUserControl, iJ2BaseSettingsPI

    ''' <summary>
    ''' Declared WithEvents and re-pointed at the transaction's line list each time oTransaction is
    ''' set.
    ''' </summary>
    Private WithEvents _ItemsBindingList As mySortableBindingList(Of IBS_DAL.Item) = Nothing
    Private WithEvents _oTransaction As Transaction2 = Nothing

    Property oTransaction As IBS_DAL.Transaction2 Implements IBSPI.ITransactionExtraItemDetails.oTransaction
        Get
            Return _oTransaction
        End Get
        Set(ByVal value As Transaction2)
            _oTransaction = value
            ' Reads TransactionLines straight from the new value, so assigning Nothing throws a
            ' NullReferenceException here.
            _ItemsBindingList = _oTransaction.TransactionLines
        End Set
    End Property

    ''' <summary>
    ''' Returns the plugin setting that matches the ledger and sub-ledger, through a double
    ''' negation. For example, Sales with CalendarMovementsDel returns
    ''' ShowInSalesDeliveryTransactions. Any other pairing sets Retval to True and so returns False.
    ''' </summary>
    Public Function ShowUserControl(Ledger As enumLedger, SubLedger As enumSubLedger) As Boolean Implements ITransactionExtraItemDetails.ShowUserControl
        Dim Retval As Boolean = True

        ' Loads settings on first use and throws if the host supplies none, so this call can fail
        ' before any case is checked.
        Call GetSettings()

        Select Case Ledger
            Case enumLedger.Sales
                Select Case SubLedger
                    Case enumSubLedger.CalendarMovements
                        'Only Moves are Booked!
                        Retval = Not _Settings.ShowInSalesTransactions
                    Case enumSubLedger.CalendarMovementsDel
                        Retval = Not _Settings.ShowInSalesDeliveryTransactions
                    Case enumSubLedger.CalendarMovementsOrd
                        Retval = Not _Settings.ShowInSalesOrderTransactions
                    Case Else
                        Retval = True
                End Select
            Case enumLedger.Purchases
                Select Case SubLedger
                    Case enumSubLedger.CalendarMovements
                        'Only Moves are Booked!
                        Retval = Not _Settings.ShowInPurchaseTransactions
                    Case enumSubLedger.CalendarMovementsDel
                        Retval = Not _Settings.ShowInPurchaseDeliveryTransactions
                    Case enumSubLedger.CalendarMovementsOrd
                        Retval = Not _Settings.ShowInPurchaseOrderTransactions
                    Case Else
                        Retval = True
                End Select
            Case Else
                Retval = True
        End Select
        ' Undoes the negation applied in each case, so the result equals the setting flag.
        Return Not Retval
    End Function

    ''' <summary>
    ''' WithEvents, so each assignment moves the TotalValueChanging handler to the newly selected
    ''' item.
    ''' </summary>
    Private WithEvents _oItem As IBS_DAL.Item = Nothing
    ''' <summary>
    ''' Starts empty, which is also the hash used for Nothing, so a first call with no item returns
    ''' early.
    ''' </summary>
    Private _LastItemHash As String = ""
    Public Sub UpdateItem(oItem As IBS_DAL.Item, e As System.EventArgs) Implements ITransactionExtraItemDetails.UpdateItem
        ' Skips all rebinding and the quantity query when the item's hash string is unchanged.
        ' This also keeps the re-entrant call from TotalValueChanging cheap.
        Dim NewHash As String = If(oItem Is Nothing, "", oItem.GetHashString)
        If NewHash = _LastItemHash Then
            Exit Sub
        End If
        _LastItemHash = NewHash

        Try
            If oItem IsNot Nothing AndAlso oItem.ItemObject IsNot Nothing Then
                'Freeze the Prices before adding it to the xCntrl.
                oItem.PriceFreeze()
            End If

            _oItem = oItem

            Dim iItem As IBS_DAL.IItem = Nothing
            If oItem IsNot Nothing AndAlso oItem.ItemObject IsNot Nothing Then
                iItem = oItem.ItemObject
                ' Turns the line price into a per-unit cost for the price panel. For example, a
                ' price of 12 at a pack level whose divisor is 6 gives 2.
                UcItemSellingPrices1.VirtualAvgCost = oItem.Price / IBS_DAL.ApplicationLibrary.GetPackDivisor(iItem, oItem.UOMLevel)
            Else
                ' An empty FreeText stands in when there is no stock object, so both bindings
                ' still get a non-null source and the quantities reset to zero.
                iItem = New IBS_DAL.FreeText
                UcItemSellingPrices1.VirtualAvgCost = Decimal.Zero
            End If
            ' Both binding sources must point at the same item so the two panels show one
            ' selection.
            Me.ItemBindingSource.DataSource = iItem

            Me.UcItemSellingPrices1.ItemBindingSource.DataSource = iItem
            Me.UcItemSellingPrices1.UpdateStockValues()

            ' Runs last, after binding, and starts the background quantity query when the item is
            ' stock.
            Call RefreshQty(iItem)

        Catch ex As J2Errors.myAppException
            ErrorMsg(ex.Message)
        Catch ex As Exception
            ' Other exceptions are logged and shown as a general message; the raw message appears
            ' only in debug mode or for dealer users.
            Call LogError(ex)
            ErrorMsg(("Application {0} captured an exception while" & Environment.NewLine & "Updating the Item in the Plugin,").FormatWith(NORVORA.Project_Public.oApp.AppName))
            If Utility.DebugMode OrElse NORVORA.Project_Public.oApp.UserInfo.IsDealer Then
                ErrorMsg(ex.Message)
                If Utility.DebugMode Then Stop
            End If
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Fetches settings only while _Settings is Nothing, so later changes from the host are not
    ''' reread. It throws when the host answers with no value.
    ''' </summary>
    Private Sub GetSettings()
        If _Settings Is Nothing Then
            Dim Args As New J2BasePI.PluginSettingsEventArgs With {.SettingAction = PluginSettingsEventArgs.enumSettingAction.GetSetting, .Plugin = Me, .SettingName = "General"}
            RaiseSettingAction(Args)
            If Args.SettingValue IsNot Nothing Then
                _Settings = clsPluginSettings.DeserializeFromXML(Args.SettingValue)
                Exit Sub
            End If
            Throw New Exception("Could not get Settigns for this Plugin!")
        End If

    End Sub

#Region "Debuggers"
    ''' <summary>
    ''' Cached settings that SortOrder, Enabled and ShowUserControl read after GetSettings fills
    ''' them.
    ''' </summary>
    Friend _Settings As clsPluginSettings = Nothing

#Region "Settings"
    Public Event PropertyGridSettings As System.ComponentModel.CancelEventHandler Implements iJ2BaseSettingsPI.PropertyGridSettings
    Public Event SettingsAction As J2BasePI.PluginSettingsEventHandler Implements iJ2BaseSettingsPI.SettingsAction
    Public Property enuSettingsType As App_Library.enumPluginSettingsType Implements iJ2BaseSettingsPI.enuSettingsType
    Public Property GetSuffixName As String = "" Implements iJ2BaseSettingsPI.GetSuffixName
    ''' <summary>
    ''' Fails loudly when the host has not subscribed, because every settings read depends on the
    ''' answer written back into e.
    ''' </summary>
    Friend Sub RaiseSettingAction(ByRef e As PluginSettingsEventArgs)
        If SettingsActionEvent IsNot Nothing Then
            RaiseEvent SettingsAction(Me, e)
        Else
            Throw New Exception("Event 'SettingsAction' is not handled!")
        End If
    End Sub

    ''' <summary>
    ''' Gets the "General" settings, lets a property-grid handler edit them, and writes them back
    ''' only if the handler clears Cancel. It reuses the same Args, switched to SetSetting, for the
    ''' save.
    ''' </summary>
    Public Sub EditSettings() Implements iJ2BaseSettingsPI.EditSettings
        Dim S As clsPluginSettings = Nothing
        Dim Args As New J2BasePI.PluginSettingsEventArgs With {.SettingAction = PluginSettingsEventArgs.enumSettingAction.GetSetting, .Plugin = Me, .SettingName = "General"}
        RaiseSettingAction(Args)
        If Args.SettingValue IsNot Nothing Then
            S = clsPluginSettings.DeserializeFromXML(Args.SettingValue)
            ' Cancel starts as True, so with no handler or an unchanged flag nothing is saved.
            Dim e As New System.ComponentModel.CancelEventArgs With {.Cancel = True}
            RaiseEvent PropertyGridSettings(S, e)
            If Not e.Cancel Then
                Args.SettingValue = S.SerializeToXML()
                Args.SettingAction = PluginSettingsEventArgs.enumSettingAction.SetSetting
                RaiseSettingAction(Args)
            End If
        End If
    End Sub

#End Region

    Public ReadOnly Property Name As String Implements J2BasePI.iJ2BasePI.Name
        Get
            Return "Transaction Item : SP & Costs"
        End Get
    End Property

    Private Sub PluginInitialized() Implements J2BasePI.iJ2BasePI.PluginInitialized
    End Sub

    ''' <summary>
    ''' Loading settings from a property getter means reading SortOrder or Enabled raises
    ''' SettingsAction and can throw.
    ''' </summary>
    Public ReadOnly Property SortOrder As Byte Implements J2BasePI.iJ2BasePI.SortOrder
        Get
            Me.GetSettings()
            Return Me._Settings.SortOrder
        End Get
    End Property

    Public ReadOnly Property Enabled As Boolean Implements J2BasePI.iJ2BasePI.Enabled
        Get
            Me.GetSettings()
            Return Me._Settings.Enabled
        End Get
    End Property

    Public ReadOnly Property AboutAuthor As String Implements J2BasePI.iJ2BasePI.AboutAuthor
        Get
            Return "NORVORA Limited Development Team"
        End Get
    End Property

    Public ReadOnly Property AboutCopyright As String Implements J2BasePI.iJ2BasePI.AboutCopyright
        Get
            Return "© NORVORA Limited"
        End Get
    End Property

    Public ReadOnly Property AboutDescription As String Implements J2BasePI.iJ2BasePI.AboutDescription
        Get
            Return "GUI for Transaction Item : SP & Costs"
        End Get
    End Property

    Public ReadOnly Property AboutFullName As String Implements J2BasePI.iJ2BasePI.AboutFullName
        Get
            Return "Transaction Item : SP & Costs"
        End Get
    End Property

    Public ReadOnly Property AboutDate As Date Implements J2BasePI.iJ2BasePI.AboutDate
        Get
            Return Assembly.GetExecutingAssembly.LastWriteTime
        End Get
    End Property

    Public ReadOnly Property AboutVersion As System.Version Implements J2BasePI.iJ2BasePI.AboutVersion
        Get
            Return Assembly.GetExecutingAssembly.AssemblyVersion
        End Get
    End Property

    Public ReadOnly Property DLLFile As String Implements J2BasePI.iJ2BasePI.DLLFile
        Get
            Return New FileInfo(Assembly.GetExecutingAssembly.Location).FullName
        End Get
    End Property

    Public ReadOnly Property ContextMenuStrip As System.Windows.Forms.ContextMenuStrip Implements iJ2BasePI.ContextMenuStrip
        Get
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property ToolTipText As String Implements J2BasePI.iJ2BasePI.ToolTipText
        Get
            Return AboutDescription
        End Get
    End Property

    ''' <summary>
    ''' The fixed UID also keys the stored show/hide status through PluginRegKeyPrefix, so changing
    ''' it loses each form's saved state.
    ''' </summary>
    Public ReadOnly Property UID As System.Guid Implements J2BasePI.iJ2BasePI.UID
        Get
            Return New Guid("f55f58bd-c836-4c7b-8b30-057c43f313ae")
        End Get
    End Property

    Public ReadOnly Property Logo As System.Drawing.Image Implements J2BasePI.iJ2BasePI.Logo
        Get
            Return My.Resources.Trans_Item_Info_Extra_Info_SP___Cost
        End Get
    End Property
#End Region

#Region "Settings"


    Private ReadOnly Property PluginRegKeyPrefix As String
        Get
            Return String.Format("Plugin {0}", UID.ToString)
        End Get
    End Property

    ''' <summary>
    ''' Toggles the data panel and stores the new status by enum name, on forms that are myBaseForm,
    ''' for ucItemInfo_Load to restore.
    ''' </summary>
    Private Sub UcShowHideLine1_StatusChanged(sender As Object, e As J2EventArg.DataChangedEventArgs)
        Call ShowHide()
        Dim F = FindForm()
        If TypeOf F Is NORVORA.myBaseForm Then
            ' Stored as the enum name, for example "Show", which is what Enum.TryParse reads back
            ' on load.
            DirectCast(F, NORVORA.myBaseForm).PutFormRegKeyValue(String.Format("{0}: Initial Status", PluginRegKeyPrefix), [Enum].GetName(GetType(NORVORA.ucShowHideLine.enumStatus), CType(e.NowData, NORVORA.ucShowHideLine.enumStatus)))
        End If
    End Sub

    Private Sub ShowHide()
        Me.tlpData.Visible = Me.UcShowHideLine1.Status = NORVORA.ucShowHideLine.enumStatus.Show
    End Sub

    ''' <summary>
    ''' Restores the saved show/hide state before subscribing to StatusChanged, so the restore
    ''' itself is not written straight back.
    ''' </summary>
    Private Sub ucItemInfo_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' With no application object, as at design time, none of the layout or rights checks below
        ' can run.
        If NORVORA.Project_Public.oApp Is Nothing Then Exit Sub

        Dim F = Me.FindForm

        Me.UcItemSellingPrices1.ControlToUserForSuspendResumeRefresh = F
        Me.AutoSize = False
        ' Locks the height to the preferred size once, because AutoSize is turned off on the line
        ' before.
        Me.Height = Me.PreferredSize.Height
        Me.UcShowHideLine1.HeaderText = Me.AboutFullName()

        If TypeOf F Is NORVORA.myBaseForm Then
            With DirectCast(F, NORVORA.myBaseForm)
                Dim S As NORVORA.ucShowHideLine.enumStatus = NORVORA.ucShowHideLine.enumStatus.Show
                ' Applies the stored status only when it parses; a missing or unknown value keeps
                ' the control's current status.
                If [Enum].TryParse(.GetFormRegKeyValue(String.Format("{0}: Initial Status", PluginRegKeyPrefix)), S) Then
                    Me.UcShowHideLine1.Status = S
                End If
            End With
        End If

        Call ShowHide()


        AddHandler UcShowHideLine1.StatusChanged, AddressOf UcShowHideLine1_StatusChanged

        ' The cost panel appears only for users with view rights on stock values.
        Me.tlpCosts.Visible = NORVORA.Project_Public.oApp.UserInfo.HasAreaRights(Of IBS.StocksSecurityAreas)(IBS.StocksSecurityAreas.StockValues, NORVORA.SecurityAreaRights.View)

    End Sub

    ' The latest selection's worker parameters. A worker started for an earlier selection leaves
    ' the text boxes alone.
    Private _QtyRequest As Object() = Nothing
    ''' <summary>
    ''' Runs on the UI thread. For stock it fills the quantities known from the record, blanks the
    ''' computed ones, and starts a worker. For anything else it zeroes every box and clears the
    ''' latest request.
    ''' </summary>
    Private Sub RefreshQty(oItem As IBS_DAL.IItem)
        Try

            'Set the Qty's.
            If oItem IsNot Nothing AndAlso TypeOf oItem Is IBS_DAL.Stock Then
                ' Opens a data context that only the worker uses; RefreshQty2 disposes it in its
                ' Finally block.
                Dim DB As IBS_DAL.IBSDataContext = IBS_DAL.ApplicationLibrary.fGetDataConnection.Invoke(False)
                Dim Stock = DirectCast(oItem, IBS_DAL.Stock)


                'Save Current Known Values dirrectly as it should be available at this stage
                txtPhysicalQty.Text = Stock.StkPhysQty
                txtPendingSalesQty.Text = Stock.StkPendingSalesQty
                txtPendingPurchQty.Text = Stock.StkPendingPurchQty
                ' Cleared until the worker sets them, so a failed query leaves no other item's figures.
                txtBookedQty.Text = ""
                txtOrderedQty.Text = ""
                txtFreeQty.Text = ""

                ' The order is fixed: context, code, physical, pending purchase, pending sales.
                ' RefreshQty2 reads the values by these indexes.
                Dim P As Object() = New Object() {DB, Stock.StkCode, Stock.StkPhysQty, Stock.StkPendingPurchQty, Stock.StkPendingSalesQty}
                _QtyRequest = P

                ' A background thread does not keep the process alive on exit. Several threads may
                ' run at once; only the one matching _QtyRequest updates the boxes.
                Dim NewThread As New Thread(AddressOf Me.RefreshQty2)
                NewThread.IsBackground = True
                NewThread.Start(P)

            Else
                _QtyRequest = Nothing
                txtPhysicalQty.Text = 0
                txtPendingSalesQty.Text = 0
                txtPendingPurchQty.Text = 0
                ' Passes no request, which matches the _QtyRequest just set to Nothing, so the
                ' zeros are written.
                UpdateQtyTextBoxes(0, 0, 0)

            End If

        Catch ex As System.Exception
            If Not Me.IsDisposed Then
                Call LogError(ex)
                If Utility.DebugMode OrElse NORVORA.Project_Public.oApp.UserInfo.IsDealer Then
                    ErrorMsg(String.Format("Application {0} captured an exception while{1}Refreshing the Stock Quantities! Please refresh the data!", NORVORA.Project_Public.oApp.AppName, Environment.NewLine))
                    ErrorMsg(ex.Message)
                    If Utility.DebugMode Then Stop
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Worker thread: sums booked-status order lines and order tracking per ledger, derives booked,
    ''' ordered and free quantities, and sends them back with its own Params for the staleness
    ''' check.
    ''' </summary>
    Private Sub RefreshQty2(ByVal Params As Object())
        Try

            Dim DB As IBS_DAL.IBSDataContext = CType(Params(0), IBS_DAL.IBSDataContext)
            Dim strItemCode As String = CStr(Params(1))
            Dim PhysicalQty As Decimal = CDec(Params(2))
            ' Params(3) holds the pending purchase quantity and Params(4) the pending sales
            ' quantity, as packed in RefreshQty.
            Dim PendingQty As Nullable(Of Decimal) = CType(Params(3), Nullable(Of Decimal))
            Dim SalesQty As Nullable(Of Decimal) = CType(Params(4), Nullable(Of Decimal))


            ' Only headers in these five statuses count as booked or ordered.
            Dim BookedStatus() As String = {NORVORA.EnumerationExtensions.GetStringReference(IBS_DAL.enumOTranHeadStatus.Released), _
                                            NORVORA.EnumerationExtensions.GetStringReference(IBS_DAL.enumOTranHeadStatus.WIP), _
                                            NORVORA.EnumerationExtensions.GetStringReference(IBS_DAL.enumOTranHeadStatus.Approved), _
                                            NORVORA.EnumerationExtensions.GetStringReference(IBS_DAL.enumOTranHeadStatus.ToBeProcessedByWorkFlow), _
                                            NORVORA.EnumerationExtensions.GetStringReference(IBS_DAL.enumOTranHeadStatus.WaitingForRelease)}


            ' Sums line quantity times the line transaction code's stock value, for this item,
            ' over booked headers of one ledger. An empty result comes back as null and is treated
            ' as 0.
            Dim LinesQty As Func(Of String, Decimal) = Function(Ledger As String) As Decimal
                                                       Dim Qty As Nullable(Of Decimal) = (From TH In DB.OTranHeads
                                                                                          Group Join OSTL In DB.OSTranLines.Where(Function(Line) Line.STLStkCode = strItemCode) On TH.THOSysRef Equals OSTL.STLOSysRef Into Ords = Group
                                                                                          Where BookedStatus.Contains(TH.THStatus) AndAlso TH.THLedger = Ledger
                                                                                          Select Ords.Sum(Function(Ord) Ord.STLQty * Ord.TranCode.TCStkValue)).Sum()
                                                       If Not Qty.HasValue Then Qty = 0
                                                       Return Qty.Value
                                                   End Function


            ' Same as LinesQty, but over order tracking rows for stock, signed by the header's
            ' transaction code.
            Dim TrackedQty As Func(Of String, Decimal) = Function(Ledger As String) As Decimal
                                                       Dim Qty As Nullable(Of Decimal) = (From TH In DB.OTranHeads
                                                                                          Group Join OT In DB.OrderTracks.Where(Function(Track) Track.OTRefCode = strItemCode AndAlso Track.OTTranType = NORVORA.EnumerationExtensions.GetStringReference(IBS_DAL.enumItemType.Stock)) On TH.THOSysRef Equals OT.OTOSysRef Into Ords = Group
                                                                                          Where BookedStatus.Contains(TH.THStatus) AndAlso TH.THLedger = Ledger
                                                                                          Select Ords.Sum(Function(Ord) Ord.OTQty * TH.TranCode.TCStkValue)).Sum()
                                                       If Not Qty.HasValue Then Qty = 0
                                                       Return Qty.Value
                                                   End Function

            Dim PurchaseLinesQty As Decimal = LinesQty(NORVORA.EnumerationExtensions.GetStringReference(enumLedger.Purchases))
            Dim SalesLinesQty As Decimal = LinesQty(NORVORA.EnumerationExtensions.GetStringReference(enumLedger.Sales))
            Dim PurchaseTrackedQty As Decimal = TrackedQty(NORVORA.EnumerationExtensions.GetStringReference(enumLedger.Purchases))
            Dim SalesTrackedQty As Decimal = TrackedQty(NORVORA.EnumerationExtensions.GetStringReference(enumLedger.Sales))

            ' Sales lines carry the opposite sign, so the net is negated. For example, sales lines
            ' of -30 with -10 tracked give (-30 + 10) * -1 = 20 booked. Rounding uses the "TG01"
            ' accuracy.
            Dim BookedQty As Decimal = DB.GetDecimalAccuracy("TG01").NumRound((SalesLinesQty - SalesTrackedQty) * -1, DecimalAccuracy.enumDAType.Curncy)
            Dim OrderedQty As Decimal = DB.GetDecimalAccuracy("TG01").NumRound(PurchaseLinesQty - PurchaseTrackedQty, DecimalAccuracy.enumDAType.Curncy)

            ' For example, physical 100, pending purchase 10, pending sales 5, ordered 25 and
            ' booked 20 give 100 + 10 - 5 + 25 - 20 = 110. If either pending value is Nothing,
            ' FreeQty is Nothing and .Value below throws into the general catch, leaving the boxes
            ' blank.
            Dim FreeQty As Nullable(Of Decimal) = PhysicalQty + PendingQty - SalesQty + OrderedQty - BookedQty

            FreeQty = DB.GetDecimalAccuracy("TG01").NumRound(FreeQty.Value, DecimalAccuracy.enumDAType.Curncy)

            ' Passes Params so UpdateQtyTextBoxes can tell whether this run is still the latest
            ' request.
            UpdateQtyTextBoxes(BookedQty, OrderedQty, FreeQty.Value, Params)
        Catch ex As J2Errors.ThreadAborted
            'Just for keeping things wrapped up within a certain time, cleaning it up.
        Catch ex As ThreadAbortException

        Catch ex As ObjectDisposedException
            'Happens if control triggers event after disposal, just ignore this. (dispose, is very bad naming as an action as it is an object state)
        Catch ex As ArgumentException
            'Happens if control triggers, during there creation.
        Catch ex As J2Errors.myAppException
            ErrorMsg(ex.Message)
        Catch ex As System.Exception
            ' Other failures are logged, and shown only for dealer users. Anyone else gets no
            ' message.
            If Not Me.IsDisposed Then Call LogError(ex)
            If Not Me.IsDisposed AndAlso NORVORA.Project_Public.oApp.UserInfo.IsDealer Then
                ErrorMsg(String.Format("Application {0} captured an exception while{1}Refreshing the Stock Quantities! Please refresh the data!", NORVORA.Project_Public.oApp.AppName, Environment.NewLine))
                If Utility.DebugMode OrElse NORVORA.Project_Public.oApp.UserInfo.IsDealer Then
                    ErrorMsg(ex.Message)
                    If Utility.DebugMode Then Stop
                End If
            End If
        Finally
            ' The worker alone uses the data context it was handed, so it releases it here.
            CType(Params(0), IBS_DAL.IBSDataContext)?.Dispose()
        End Try
    End Sub

    ' Request is the worker's parameters; figures for any but the latest request are dropped.
    Private Sub UpdateQtyTextBoxes(Booked As Decimal, Ordered As Decimal, Free As Decimal, Optional Request As Object() = Nothing)
        ' Marshals to the UI thread with Invoke, skipping a control that is disposed or being
        ' disposed.
        If Me.InvokeRequired Then
            If Not (Me.IsDisposed Or Me.Disposing) Then
                Me.Invoke(Sub() UpdateQtyTextBoxes(Booked, Ordered, Free, Request))
            End If
        Else
            ' Compares by reference: only the array stored last in _QtyRequest matches, so an
            ' older worker finishing late changes nothing.
            If Not (Me.IsDisposed Or Me.Disposing) AndAlso Request Is _QtyRequest Then
                Me.txtBookedQty.Text = Booked
                Me.txtOrderedQty.Text = Ordered
                Me.txtFreeQty.Text = Free
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the bound item's total is about to change, rebinding goes through UpdateItem; its hash
    ''' check may skip it. The stock values on the price panel are refreshed either way.
    ''' </summary>
    Private Sub _oItem_TotalValueChanging(sender As Object, e As J2EventArg.DataChangingEventArgs) Handles _oItem.TotalValueChanging
        Call UpdateItem(CType(sender, IBS_DAL.Item), EventArgs.Empty)
        Call UcItemSellingPrices1.UpdateStockValues()
    End Sub

#End Region

End Class
