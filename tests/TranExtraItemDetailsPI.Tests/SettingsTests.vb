''' <summary>
''' Jobs 1-4: what the plug-in tells the host about itself, and its settings, asked of the host
''' through SettingsAction.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' A panel whose host answers every GetSetting with Xml and records each SetSetting.
    ''' </summary>
    Private Shared Function NewPanel(Xml As String, Optional Saved As List(Of String) = Nothing) As ucItemInfo
        ' Saved may be left as Nothing only when the test expects no SetSetting. Any save would
        ' then fail on the null list.
        Dim Panel As New ucItemInfo
        AddHandler Panel.SettingsAction, Sub(sender, e)
                                             ' Every action other than GetSetting is treated as a
                                             ' save, and its value is recorded.
                                             If e.SettingAction = PluginSettingsEventArgs.enumSettingAction.GetSetting Then
                                                 e.SettingValue = Xml
                                             Else
                                                 Saved.Add(e.SettingValue)
                                             End If
                                         End Sub
        Return Panel
    End Function

    Private Shared Function SettingsXml(ParamArray Off() As String) As String
        ' Each named setting becomes an element set to false, and the others are left out, so they
        ' keep their defaults. For example, SettingsXml("ShowInSalesTransactions") gives the root
        ' element holding <ShowInSalesTransactions>false</ShowInSalesTransactions>.
        Return "<clsPluginSettings>" & String.Concat(Off.Select(Function(Name) String.Format("<{0}>false</{0}>", Name))) & "</clsPluginSettings>"
    End Function

    ''' <summary>
    ''' These are the six ledger and sub-ledger pairs on which the panel can be shown, each paired
    ''' with the setting that governs it. The test below finds every other pair refused.
    ''' </summary>
    Private Shared ReadOnly Shown As (Ledger As enumLedger, SubLedger As enumSubLedger, Setting As String)() = {
        (enumLedger.Sales, enumSubLedger.CalendarMovements, "ShowInSalesTransactions"),
        (enumLedger.Sales, enumSubLedger.CalendarMovementsDel, "ShowInSalesDeliveryTransactions"),
        (enumLedger.Sales, enumSubLedger.CalendarMovementsOrd, "ShowInSalesOrderTransactions"),
        (enumLedger.Purchases, enumSubLedger.CalendarMovements, "ShowInPurchaseTransactions"),
        (enumLedger.Purchases, enumSubLedger.CalendarMovementsDel, "ShowInPurchaseDeliveryTransactions"),
        (enumLedger.Purchases, enumSubLedger.CalendarMovementsOrd, "ShowInPurchaseOrderTransactions")}

    <Fact>
    Public Sub Plugin_DescribesItselfToTheHost()
        ' The plug-in is typed as the interface, so the members the host reads are the ones
        ' checked.
        Dim Plugin As iJ2BasePI = New ucItemInfo
        Assert.Equal("Transaction Item : SP & Costs", Plugin.Name)
        Assert.Equal(Plugin.AboutDescription, Plugin.ToolTipText)
        ' The about date is the last write time of the plug-in's own DLL file.
        Assert.Equal(IO.File.GetLastWriteTime(Plugin.DLLFile), Plugin.AboutDate)
        Assert.Equal(GetType(ucItemInfo).Assembly.GetName.Version, Plugin.AboutVersion)
        Assert.Equal(New Drawing.Size(32, 32), Plugin.Logo.Size)
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("ShowInSalesTransactions")>
    <InlineData("ShowInSalesDeliveryTransactions")>
    <InlineData("ShowInSalesOrderTransactions")>
    <InlineData("ShowInPurchaseTransactions")>
    <InlineData("ShowInPurchaseDeliveryTransactions")>
    <InlineData("ShowInPurchaseOrderTransactions")>
    Public Sub ShowUserControl_FollowsEachSubLedgersOwnSetting(SettingOff As String)
        ' An empty answer leaves every setting at its default, so all six pairs show. Each other
        ' case turns off one setting, and only its pair must then return False.
        Dim Panel = NewPanel(If(SettingOff = "", "", SettingsXml(SettingOff)))
        For Each S In Shown
            Assert.Equal(S.Setting <> SettingOff, Panel.ShowUserControl(S.Ledger, S.SubLedger))
        Next
        ' These pairs are outside the table above, so they are refused whatever the settings say.
        Assert.False(Panel.ShowUserControl(enumLedger.Sales, enumSubLedger.Invoices))
        Assert.False(Panel.ShowUserControl(enumLedger.Purchases, enumSubLedger.Invoices))
        Assert.False(Panel.ShowUserControl(enumLedger.Nominal, enumSubLedger.CalendarMovements))
    End Sub

    <Fact>
    Public Sub EnabledAndSortOrder_ComeFromTheAnsweredSettings()
        ' An empty answer gives the defaults: enabled, with sort order 0.
        Dim Defaults = NewPanel("")
        Assert.True(Defaults.Enabled)
        Assert.Equal(0, Defaults.SortOrder)

        Dim Panel = NewPanel("<clsPluginSettings><SortOrder>7</SortOrder><Enabled>false</Enabled></clsPluginSettings>")
        Assert.False(Panel.Enabled)
        Assert.Equal(7, Panel.SortOrder)
    End Sub

    <Fact>
    Public Sub Settings_ThrowWhenTheHostDoesNotAnswer()
        ' xUnit's Assert.Throws(Of Exception) needs exactly System.Exception, not a derived type.
        ' The first panel has no handler at all, and the other two are answered with Nothing.
        Assert.Throws(Of Exception)(Function() New ucItemInfo().Enabled)
        Assert.Throws(Of Exception)(Function() NewPanel(Nothing).SortOrder)
        Assert.Throws(Of Exception)(Function() NewPanel(Nothing).ShowUserControl(enumLedger.Sales, enumSubLedger.CalendarMovements))
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub EditSettings_SavesOnlyWhenTheGridClearsCancel(ClearCancel As Boolean)
        Dim Saved As New List(Of String)
        Dim Panel = NewPanel(SettingsXml("ShowInSalesTransactions"), Saved)
        ' The settings object arrives as the sender, already loaded, so ShowInSalesTransactions is
        ' False. The change to SortOrder 5 is made on that same object.
        AddHandler Panel.PropertyGridSettings, Sub(sender, e)
                                                   Dim S = DirectCast(sender, clsPluginSettings)
                                                   Assert.False(S.ShowInSalesTransactions)
                                                   S.SortOrder = 5
                                                   If ClearCancel Then e.Cancel = False
                                               End Sub
        ' Nothing is saved unless the handler clears Cancel, so Cancel must start out set.
        Panel.EditSettings()

        If ClearCancel Then
            ' Assert.Single requires exactly one save. Reading it back shows both the edited sort
            ' order and the setting that was already off.
            Dim S = clsPluginSettings.DeserializeFromXML(Assert.Single(Saved))
            Assert.Equal(5, S.SortOrder)
            Assert.False(S.ShowInSalesTransactions)
        Else
            Assert.Empty(Saved)
        End If
    End Sub

End Class
