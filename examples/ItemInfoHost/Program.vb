''' <summary>
''' The example host: loads the data file named by its argument, shows the transaction's lines
''' with the ucItemInfo panel below them, and does the host's part for the plug-in.
''' </summary>
Module Program

    ''' <summary>
    ''' SettingsAction reads this file and rewrites all of it on every call. It sits beside the
    ''' executable, so every run of this host and every plug-in shares it, and the UID in each key
    ''' keeps plug-ins apart.
    ''' </summary>
    Private ReadOnly SettingsFile As String = IO.Path.Combine(Application.StartupPath, "PluginSettings.xml")

    <STAThread>
    Sub Main(Args() As String)
        Dim Data As HostData
        ' Args(0) must name a readable file. With no argument this throws
        ' IndexOutOfRangeException, and XML that doesn't fit HostData makes Deserialize throw
        ' InvalidOperationException, both before any window opens.
        Using Reader As New IO.StreamReader(Args(0))
            Data = CType(New XmlSerializer(GetType(HostData)).Deserialize(Reader), HostData)
        End Using
        ' Both globals are set before the transaction and the panel are built. The lambda ignores
        ' its Boolean, so every request hands out the same deserialized context.
        NORVORA.Project_Public.oApp = Data.App
        IBS_DAL.ApplicationLibrary.fGetDataConnection = Function(NewConnection) Data.Data

        Dim Transaction As New IBS_DAL.Transaction2
        For Each Line In Data.Lines
            ' A FreeText line gets a new FreeText. Any other line gets the first stock with an
            ' equal StkCode, or Nothing when none matches, and that is how a line with no item
            ' comes about. The CType to IItem gives both branches of If a common type.
            Transaction.TransactionLines.Add(New IBS_DAL.Item With {
                .ItemObject = If(Line.FreeText, New IBS_DAL.FreeText, CType(Data.Stocks.Find(Function(S) S.StkCode = Line.StkCode), IBS_DAL.IItem)),
                .Qty = Line.Qty, .Price = Line.Price, .UOMLevel = Line.UOMLevel})
        Next

        Application.EnableVisualStyles()
        ' The title shows the enum names, e.g. "Transaction: Sales Invoices" for Sales and
        ' Invoices.
        Dim Form As New NORVORA.myBaseForm With {.Name = "ItemInfoHost", .Text = "Transaction: " & Data.Ledger.ToString & " " & Data.SubLedger.ToString, .Size = New Size(900, 560)}
        ' The BindingSource gives the grid its rows and gives the panel its Current line and the
        ' CurrentChanged event.
        Dim Lines As New BindingSource With {.DataSource = Transaction.TransactionLines}
        Dim Grid As New DataGridView With {.Dock = DockStyle.Fill, .DataSource = Lines}
        Dim Buttons As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        Dim Panel As New ucItemInfo With {.Dock = DockStyle.Bottom}
        ' Both handlers are attached before the panel is asked for Enabled or shown, so settings
        ' it reads from then on go through SettingsAction.
        AddHandler Panel.SettingsAction, AddressOf SettingsAction
        AddHandler Panel.PropertyGridSettings, AddressOf PropertyGridSettings
        ' The grid is added first, so it is docked last and fills only the space that the top
        ' button row and the bottom panel leave.
        Form.Controls.Add(Grid)
        Form.Controls.Add(Buttons)
        AddButton(Buttons, "Settings…", AddressOf Panel.EditSettings)
        AddButton(Buttons, "About", Sub() ShowAbout(Panel))

        ' AndAlso skips ShowUserControl when the panel is disabled. If either check fails, the
        ' form keeps only the grid and the buttons, yet Settings and About still reach the panel.
        If Panel.Enabled AndAlso Panel.ShowUserControl(Data.Ledger, Data.SubLedger) Then
            Panel.oTransaction = Transaction
            Form.Controls.Add(Panel)
            AddHandler Lines.CurrentChanged, Sub() Panel.UpdateItem(CType(Lines.Current, IBS_DAL.Item), EventArgs.Empty)
            ' The first line was already current before the handler above was attached, so Shown
            ' pushes it once the form is up.
            AddHandler Form.Shown, Sub() Panel.UpdateItem(CType(Lines.Current, IBS_DAL.Item), EventArgs.Empty)
        End If
        ' This waits for Shown, when the bound grid has made its columns. Columns(0) is the column
        ' that the formatter below treats as the item.
        AddHandler Form.Shown, Sub() Grid.Columns(0).ReadOnly = True
        ' A Stock shows its StkCode and a FreeText shows "(free text)" through ToString. Only the
        ' display changes, not the bound value.
        AddHandler Grid.CellFormatting, Sub(sender, e) If e.ColumnIndex = 0 Then e.Value = If(e.Value?.ToString, "(no item)")
        Application.Run(Form)
    End Sub

    Private Sub AddButton(Buttons As FlowLayoutPanel, Text As String, Click As Action)
        Dim B As New Button With {.Text = Text, .AutoSize = True}
        AddHandler B.Click, Sub() Click()
        Buttons.Controls.Add(B)
    End Sub

    ''' <summary>
    ''' Keeps each plug-in's settings as XML in one file beside the program.
    ''' </summary>
    Private Sub SettingsAction(sender As Object, e As J2BasePI.PluginSettingsEventArgs)
        ' The plug-in's UID prefixes the name, so plug-ins that use the same setting name, such as
        ' "General", keep separate entries.
        Dim Key = e.Plugin.UID.ToString & ": " & e.SettingName
        ' The file is reloaded on each call and is not created until the first set. Until then
        ' every get sees an empty Settings root.
        Dim Settings = If(IO.File.Exists(SettingsFile), XElement.Load(SettingsFile), New XElement("Settings"))
        Dim Setting = Settings.Elements("Setting").FirstOrDefault(Function(S) S.@Key = Key)
        If e.SettingAction = J2BasePI.PluginSettingsEventArgs.enumSettingAction.GetSetting Then
            ' A missing setting gives an empty string, not Nothing.
            e.SettingValue = If(Setting?.Value, "")
        Else
            ' The old element is removed before the new one is added, so each key has at most one
            ' element, and a changed setting moves to the end of the file.
            Setting?.Remove()
            Settings.Add(New XElement("Setting", New XAttribute("Key", Key), e.SettingValue))
            Settings.Save(SettingsFile)
        End If
    End Sub

    Private Sub PropertyGridSettings(sender As Object, e As CancelEventArgs)
        Using Dialog As New Form With {.Text = "Settings", .Size = New Size(420, 360)}
            Dim OK As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
            ' The PropertyGrid edits sender in place as values are entered. Cancel only reports
            ' that the dialog was closed some way other than OK, and the object may already hold
            ' the edits.
            Dialog.Controls.Add(New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = sender})
            Dialog.Controls.Add(OK)
            Dialog.AcceptButton = OK
            e.Cancel = Dialog.ShowDialog() <> DialogResult.OK
        End Using
    End Sub

    Private Sub ShowAbout(Panel As ucItemInfo)
        Using Dialog As New Form With {.Text = "About " & Panel.Name, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
            Dim Text = String.Join(Environment.NewLine, Panel.AboutFullName, Panel.AboutDescription, Panel.AboutAuthor, Panel.AboutCopyright,
                                   "Date: " & Panel.AboutDate, "Version: " & Panel.AboutVersion.ToString, "Sort order: " & Panel.SortOrder,
                                   "DLL: " & Panel.DLLFile, "UID: " & Panel.UID.ToString, "Tool tip: " & Panel.ToolTipText)
            Dim Content As New FlowLayoutPanel With {.AutoSize = True, .Padding = New Padding(10)}
            Dim OK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            Content.Controls.Add(New PictureBox With {.Image = Panel.Logo, .SizeMode = PictureBoxSizeMode.AutoSize})
            ' UseMnemonic False keeps any & in the plug-in's texts from being read as an access
            ' key.
            Content.Controls.Add(New Label With {.Text = Text, .AutoSize = True, .UseMnemonic = False})
            Content.Controls.Add(OK)
            Dialog.Controls.Add(Content)
            Dialog.AcceptButton = OK
            Dialog.ShowDialog()
        End Using
    End Sub

End Module
