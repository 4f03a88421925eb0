<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucItemInfo
    Inherits NORVORA.myUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.UcShowHideLine1 = New NORVORA.ucShowHideLine()
        Me.tlpData = New System.Windows.Forms.TableLayoutPanel()
        Me.tlpCosts = New System.Windows.Forms.TableLayoutPanel()
        Me.txtStandardCost = New NORVORA.myTextBoxDA()
        Me.ItemBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtAverageCost = New NORVORA.myTextBoxDA()
        Me.MyLabel27 = New NORVORA.myLabel()
        Me.txtLastCost = New NORVORA.myTextBoxDA()
        Me.MyLabel26 = New NORVORA.myLabel()
        Me.txtPreviousCost = New NORVORA.myTextBoxDA()
        Me.MyLabel25 = New NORVORA.myLabel()
        Me.MyLabel24 = New NORVORA.myLabel()
        Me.tlpQtys = New System.Windows.Forms.TableLayoutPanel()
        Me.txtPhysicalQty = New NORVORA.myTextBoxDA()
        Me.MyLabel13 = New NORVORA.myLabel()
        Me.txtOrderedQty = New NORVORA.myTextBoxDA()
        Me.lblOrderedQty = New NORVORA.myLabel()
        Me.txtBookedQty = New NORVORA.myTextBoxDA()
        Me.lblBookedQty = New NORVORA.myLabel()
        Me.MyLabel16 = New NORVORA.myLabel()
        Me.txtPendingSalesQty = New NORVORA.myTextBoxDA()
        Me.txtFreeQty = New NORVORA.myTextBoxDA()
        Me.MyLabel15 = New NORVORA.myLabel()
        Me.MyLabel14 = New NORVORA.myLabel()
        Me.txtPendingPurchQty = New NORVORA.myTextBoxDA()
        Me.UcItemSellingPrices1 = New IBS.ucItemSellingPrices()
        Me.tlpMain.SuspendLayout()
        Me.tlpData.SuspendLayout()
        Me.tlpCosts.SuspendLayout()
        CType(Me.ItemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpQtys.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.AutoSize = True
        Me.tlpMain.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpMain.BackColor = System.Drawing.Color.Transparent
        Me.tlpMain.ColumnCount = 1
        Me.tlpMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.Controls.Add(Me.UcShowHideLine1, 0, 0)
        Me.tlpMain.Controls.Add(Me.tlpData, 0, 1)
        Me.tlpMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpMain.Location = New System.Drawing.Point(0, 0)
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 2
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMain.Size = New System.Drawing.Size(729, 216)
        Me.tlpMain.TabIndex = 4
        '
        'UcShowHideLine1
        '
        Me.UcShowHideLine1.AutoSize = True
        Me.UcShowHideLine1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.UcShowHideLine1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcShowHideLine1.HeaderText = "Item Info Plugin"
        Me.UcShowHideLine1.Location = New System.Drawing.Point(0, 0)
        Me.UcShowHideLine1.Name = "UcShowHideLine1"
        Me.UcShowHideLine1.Size = New System.Drawing.Size(729, 10)
        Me.UcShowHideLine1.TabIndex = 0
        '
        'tlpData
        '
        Me.tlpData.AutoSize = True
        Me.tlpData.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpData.ColumnCount = 3
        Me.tlpData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpData.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpData.Controls.Add(Me.tlpCosts, 1, 0)
        Me.tlpData.Controls.Add(Me.tlpQtys, 2, 0)
        Me.tlpData.Controls.Add(Me.UcItemSellingPrices1, 0, 0)
        Me.tlpData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpData.Location = New System.Drawing.Point(0, 10)
        Me.tlpData.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpData.Name = "tlpData"
        Me.tlpData.RowCount = 1
        Me.tlpData.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpData.Size = New System.Drawing.Size(729, 206)
        Me.tlpData.TabIndex = 1
        '
        'tlpCosts
        '
        Me.tlpCosts.AutoSize = True
        Me.tlpCosts.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpCosts.ColumnCount = 2
        Me.tlpCosts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpCosts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCosts.Controls.Add(Me.txtStandardCost, 1, 0)
        Me.tlpCosts.Controls.Add(Me.txtAverageCost, 1, 1)
        Me.tlpCosts.Controls.Add(Me.MyLabel27, 0, 3)
        Me.tlpCosts.Controls.Add(Me.txtLastCost, 1, 2)
        Me.tlpCosts.Controls.Add(Me.MyLabel26, 0, 2)
        Me.tlpCosts.Controls.Add(Me.txtPreviousCost, 1, 3)
        Me.tlpCosts.Controls.Add(Me.MyLabel25, 0, 1)
        Me.tlpCosts.Controls.Add(Me.MyLabel24, 0, 0)
        Me.tlpCosts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpCosts.Location = New System.Drawing.Point(309, 3)
        Me.tlpCosts.Name = "tlpCosts"
        Me.tlpCosts.RowCount = 5
        Me.tlpCosts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpCosts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpCosts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpCosts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpCosts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpCosts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpCosts.Size = New System.Drawing.Size(196, 200)
        Me.tlpCosts.TabIndex = 35
        '
        'txtStandardCost
        '
        Me.txtStandardCost.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ItemBindingSource, "ItmStdCost", True))
        Me.txtStandardCost.DecimalAccuracyCode = "TG03"
        Me.txtStandardCost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStandardCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtStandardCost.FormatFunction = Nothing
        Me.txtStandardCost.Location = New System.Drawing.Point(86, 3)
        Me.txtStandardCost.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.txtStandardCost.Name = "txtStandardCost"
        Me.txtStandardCost.ParseFunction = Nothing
        Me.txtStandardCost.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtStandardCost.Size = New System.Drawing.Size(110, 20)
        Me.txtStandardCost.TabIndex = 1
        Me.txtStandardCost.TextType.Type = "Decimal Accuracy"
        '
        'ItemBindingSource
        '
        Me.ItemBindingSource.DataSource = GetType(IBS_DAL.IItem)
        '
        'txtAverageCost
        '
        Me.txtAverageCost.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ItemBindingSource, "ItmAvgCost", True))
        Me.txtAverageCost.DecimalAccuracyCode = "TG03"
        Me.txtAverageCost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAverageCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtAverageCost.FormatFunction = Nothing
        Me.txtAverageCost.Location = New System.Drawing.Point(86, 29)
        Me.txtAverageCost.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.txtAverageCost.Name = "txtAverageCost"
        Me.txtAverageCost.ParseFunction = Nothing
        Me.txtAverageCost.ReadOnly = True
        Me.txtAverageCost.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtAverageCost.Size = New System.Drawing.Size(110, 20)
        Me.txtAverageCost.TabIndex = 3
        Me.txtAverageCost.TabStop = False
        Me.txtAverageCost.TextType.Type = "Decimal Accuracy"
        '
        'MyLabel27
        '
        Me.MyLabel27.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.MyLabel27.AutoSize = True
        Me.MyLabel27.Location = New System.Drawing.Point(5, 84)
        Me.MyLabel27.Name = "MyLabel27"
        Me.MyLabel27.Size = New System.Drawing.Size(75, 13)
        Me.MyLabel27.TabIndex = 6
        Me.MyLabel27.Text = "Previous Cost:"
        '
        'txtLastCost
        '
        Me.txtLastCost.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ItemBindingSource, "ItmLastCost", True))
        Me.txtLastCost.DecimalAccuracyCode = "TG02"
        Me.txtLastCost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLastCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLastCost.FormatFunction = Nothing
        Me.txtLastCost.Location = New System.Drawing.Point(86, 55)
        Me.txtLastCost.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.txtLastCost.Name = "txtLastCost"
        Me.txtLastCost.ParseFunction = Nothing
        Me.txtLastCost.ReadOnly = True
        Me.txtLastCost.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtLastCost.Size = New System.Drawing.Size(110, 20)
        Me.txtLastCost.TabIndex = 5
        Me.txtLastCost.TabStop = False
        Me.txtLastCost.TextType.Type = "Decimal Accuracy"
        '
        'MyLabel26
        '
        Me.MyLabel26.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.MyLabel26.AutoSize = True
        Me.MyLabel26.Location = New System.Drawing.Point(26, 58)
        Me.MyLabel26.Name = "MyLabel26"
        Me.MyLabel26.Size = New System.Drawing.Size(54, 13)
        Me.MyLabel26.TabIndex = 4
        Me.MyLabel26.Text = "Last Cost:"
        '
        'txtPreviousCost
        '
        Me.txtPreviousCost.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ItemBindingSource, "ItmPrevCost", True))
        Me.txtPreviousCost.DecimalAccuracyCode = "TG02"
        Me.txtPreviousCost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPreviousCost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPreviousCost.FormatFunction = Nothing
        Me.txtPreviousCost.Location = New System.Drawing.Point(86, 81)
        Me.txtPreviousCost.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.txtPreviousCost.Name = "txtPreviousCost"
        Me.txtPreviousCost.ParseFunction = Nothing
        Me.txtPreviousCost.ReadOnly = True
        Me.txtPreviousCost.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtPreviousCost.Size = New System.Drawing.Size(110, 20)
        Me.txtPreviousCost.TabIndex = 7
        Me.txtPreviousCost.TabStop = False
        Me.txtPreviousCost.TextType.Type = "Decimal Accuracy"
        '
        'MyLabel25
        '
        Me.MyLabel25.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.MyLabel25.AutoSize = True
        Me.MyLabel25.Location = New System.Drawing.Point(6, 32)
        Me.MyLabel25.Name = "MyLabel25"
        Me.MyLabel25.Size = New System.Drawing.Size(74, 13)
        Me.MyLabel25.TabIndex = 2
        Me.MyLabel25.Text = "Average Cost:"
        '
        'MyLabel24
        '
        Me.MyLabel24.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.MyLabel24.AutoSize = True
        Me.MyLabel24.Location = New System.Drawing.Point(3, 6)
        Me.MyLabel24.Name = "MyLabel24"
        Me.MyLabel24.Size = New System.Drawing.Size(77, 13)
        Me.MyLabel24.TabIndex = 0
        Me.MyLabel24.Text = "Standard Cost:"
        '
        'tlpQtys
        '
        Me.tlpQtys.AutoSize = True
        Me.tlpQtys.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.tlpQtys.ColumnCount = 2
        Me.tlpQtys.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpQtys.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpQtys.Controls.Add(Me.txtPhysicalQty, 1, 0)
        Me.tlpQtys.Controls.Add(Me.MyLabel13, 0, 0)
        Me.tlpQtys.Controls.Add(Me.txtOrderedQty, 1, 1)
        Me.tlpQtys.Controls.Add(Me.lblOrderedQty, 0, 1)
        Me.tlpQtys.Controls.Add(Me.txtBookedQty, 1, 2)
        Me.tlpQtys.Controls.Add(Me.lblBookedQty, 0, 2)
        Me.tlpQtys.Controls.Add(Me.MyLabel16, 0, 7)
        Me.tlpQtys.Controls.Add(Me.txtPendingSalesQty, 1, 4)
        Me.tlpQtys.Controls.Add(Me.txtFreeQty, 1, 7)
        Me.tlpQtys.Controls.Add(Me.MyLabel15, 0, 4)
        Me.tlpQtys.Controls.Add(Me.MyLabel14, 0, 5)
        Me.tlpQtys.Controls.Add(Me.txtPendingPurchQty, 1, 5)
        Me.tlpQtys.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpQtys.Location = New System.Drawing.Point(508, 0)
        Me.tlpQtys.Margin = New System.Windows.Forms.Padding(0)
        Me.tlpQtys.Name = "tlpQtys"
        Me.tlpQtys.RowCount = 8
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpQtys.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpQtys.Size = New System.Drawing.Size(221, 206)
        Me.tlpQtys.TabIndex = 34
        '
        'txtPhysicalQty
        '
        Me.txtPhysicalQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPhysicalQty.DecimalAccuracyCode = "TG01"
        Me.txtPhysicalQty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPhysicalQty.FormatFunction = Nothing
        Me.txtPhysicalQty.Location = New System.Drawing.Point(108, 0)
        Me.txtPhysicalQty.Margin = New System.Windows.Forms.Padding(0)
        Me.txtPhysicalQty.Name = "txtPhysicalQty"
        Me.txtPhysicalQty.ParseFunction = Nothing
        Me.txtPhysicalQty.ReadOnly = True
        Me.txtPhysicalQty.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtPhysicalQty.Size = New System.Drawing.Size(113, 20)
        Me.txtPhysicalQty.TabIndex = 3
        Me.txtPhysicalQty.TabStop = False
        Me.txtPhysicalQty.TextType.Type = "Decimal Accuracy"
        '
        'MyLabel13
        '
        Me.MyLabel13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLabel13.AutoSize = True
        Me.MyLabel13.Location = New System.Drawing.Point(37, 0)
        Me.MyLabel13.Name = "MyLabel13"
        Me.MyLabel13.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.MyLabel13.Size = New System.Drawing.Size(68, 15)
        Me.MyLabel13.TabIndex = 2
        Me.MyLabel13.Text = "&Physical Qty:"
        '
        'txtOrderedQty
        '
        Me.txtOrderedQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrderedQty.DecimalAccuracyCode = "TG01"
        Me.txtOrderedQty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtOrderedQty.FormatFunction = Nothing
        Me.txtOrderedQty.Location = New System.Drawing.Point(108, 20)
        Me.txtOrderedQty.Margin = New System.Windows.Forms.Padding(0)
        Me.txtOrderedQty.Name = "txtOrderedQty"
        Me.txtOrderedQty.ParseFunction = Nothing
        Me.txtOrderedQty.ReadOnly = True
        Me.txtOrderedQty.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtOrderedQty.Size = New System.Drawing.Size(113, 20)
        Me.txtOrderedQty.TabIndex = 5
        Me.txtOrderedQty.TabStop = False
        Me.txtOrderedQty.TextType.Type = "Decimal Accuracy"
        '
        'lblOrderedQty
        '
        Me.lblOrderedQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOrderedQty.AutoSize = True
        Me.lblOrderedQty.Location = New System.Drawing.Point(38, 20)
        Me.lblOrderedQty.Name = "lblOrderedQty"
        Me.lblOrderedQty.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.lblOrderedQty.Size = New System.Drawing.Size(67, 15)
        Me.lblOrderedQty.TabIndex = 4
        Me.lblOrderedQty.Text = "&Ordered Qty:"
        '
        'txtBookedQty
        '
        Me.txtBookedQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBookedQty.DecimalAccuracyCode = "TG01"
        Me.txtBookedQty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtBookedQty.FormatFunction = Nothing
        Me.txtBookedQty.Location = New System.Drawing.Point(108, 40)
        Me.txtBookedQty.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBookedQty.Name = "txtBookedQty"
        Me.txtBookedQty.ParseFunction = Nothing
        Me.txtBookedQty.ReadOnly = True
        Me.txtBookedQty.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtBookedQty.Size = New System.Drawing.Size(113, 20)
        Me.txtBookedQty.TabIndex = 7
        Me.txtBookedQty.TabStop = False
        Me.txtBookedQty.TextType.Type = "Decimal Accuracy"
        '
        'lblBookedQty
        '
        Me.lblBookedQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBookedQty.AutoSize = True
        Me.lblBookedQty.Location = New System.Drawing.Point(39, 40)
        Me.lblBookedQty.Name = "lblBookedQty"
        Me.lblBookedQty.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.lblBookedQty.Size = New System.Drawing.Size(66, 15)
        Me.lblBookedQty.TabIndex = 6
        Me.lblBookedQty.Text = "&Booked Qty:"
        '
        'MyLabel16
        '
        Me.MyLabel16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLabel16.AutoSize = True
        Me.MyLabel16.Location = New System.Drawing.Point(55, 186)
        Me.MyLabel16.Name = "MyLabel16"
        Me.MyLabel16.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.MyLabel16.Size = New System.Drawing.Size(50, 15)
        Me.MyLabel16.TabIndex = 12
        Me.MyLabel16.Text = "&Free Qty:"
        '
        'txtPendingSalesQty
        '
        Me.txtPendingSalesQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPendingSalesQty.DecimalAccuracyCode = "TG01"
        Me.txtPendingSalesQty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPendingSalesQty.FormatFunction = Nothing
        Me.txtPendingSalesQty.Location = New System.Drawing.Point(108, 103)
        Me.txtPendingSalesQty.Margin = New System.Windows.Forms.Padding(0)
        Me.txtPendingSalesQty.Name = "txtPendingSalesQty"
        Me.txtPendingSalesQty.ParseFunction = Nothing
        Me.txtPendingSalesQty.ReadOnly = True
        Me.txtPendingSalesQty.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtPendingSalesQty.Size = New System.Drawing.Size(113, 20)
        Me.txtPendingSalesQty.TabIndex = 9
        Me.txtPendingSalesQty.TabStop = False
        Me.txtPendingSalesQty.TextType.Type = "Decimal Accuracy"
        '
        'txtFreeQty
        '
        Me.txtFreeQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFreeQty.DecimalAccuracyCode = "TG01"
        Me.txtFreeQty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtFreeQty.FormatFunction = Nothing
        Me.txtFreeQty.Location = New System.Drawing.Point(108, 186)
        Me.txtFreeQty.Margin = New System.Windows.Forms.Padding(0)
        Me.txtFreeQty.Name = "txtFreeQty"
        Me.txtFreeQty.ParseFunction = Nothing
        Me.txtFreeQty.ReadOnly = True
        Me.txtFreeQty.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtFreeQty.Size = New System.Drawing.Size(113, 20)
        Me.txtFreeQty.TabIndex = 13
        Me.txtFreeQty.TabStop = False
        Me.txtFreeQty.TextType.Type = "Decimal Accuracy"
        '
        'MyLabel15
        '
        Me.MyLabel15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLabel15.AutoSize = True
        Me.MyLabel15.Location = New System.Drawing.Point(8, 103)
        Me.MyLabel15.Name = "MyLabel15"
        Me.MyLabel15.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.MyLabel15.Size = New System.Drawing.Size(97, 15)
        Me.MyLabel15.TabIndex = 8
        Me.MyLabel15.Text = "Pending &Sales Qty:"
        '
        'MyLabel14
        '
        Me.MyLabel14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MyLabel14.AutoSize = True
        Me.MyLabel14.Location = New System.Drawing.Point(3, 123)
        Me.MyLabel14.Name = "MyLabel14"
        Me.MyLabel14.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.MyLabel14.Size = New System.Drawing.Size(102, 15)
        Me.MyLabel14.TabIndex = 10
        Me.MyLabel14.Text = "Pending &Purch. Qty:"
        '
        'txtPendingPurchQty
        '
        Me.txtPendingPurchQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPendingPurchQty.DecimalAccuracyCode = "TG01"
        Me.txtPendingPurchQty.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPendingPurchQty.FormatFunction = Nothing
        Me.txtPendingPurchQty.Location = New System.Drawing.Point(108, 123)
        Me.txtPendingPurchQty.Margin = New System.Windows.Forms.Padding(0)
        Me.txtPendingPurchQty.Name = "txtPendingPurchQty"
        Me.txtPendingPurchQty.ParseFunction = Nothing
        Me.txtPendingPurchQty.ReadOnly = True
        Me.txtPendingPurchQty.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtPendingPurchQty.Size = New System.Drawing.Size(113, 20)
        Me.txtPendingPurchQty.TabIndex = 11
        Me.txtPendingPurchQty.TabStop = False
        Me.txtPendingPurchQty.TextType.Type = "Decimal Accuracy"
        '
        'UcItemSellingPrices1
        '
        Me.UcItemSellingPrices1.AutoSize = True
        Me.UcItemSellingPrices1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.UcItemSellingPrices1.ControlToUserForSuspendResumeRefresh = CType(Me.UcItemSellingPrices1, System.Windows.Forms.Control)
        Me.UcItemSellingPrices1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcItemSellingPrices1.Location = New System.Drawing.Point(0, 0)
        Me.UcItemSellingPrices1.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.UcItemSellingPrices1.Name = "UcItemSellingPrices1"
        Me.UcItemSellingPrices1.ShowGrossProfit = True
        Me.UcItemSellingPrices1.ShowMarkups = True
        Me.UcItemSellingPrices1.ShowMaxDiscount = True
        Me.UcItemSellingPrices1.ShowVirtualAvgCost = True
        Me.UcItemSellingPrices1.Size = New System.Drawing.Size(303, 206)
        Me.UcItemSellingPrices1.TabIndex = 33
        Me.UcItemSellingPrices1.VirtualAvgCost = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'ucItemInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.tlpMain)
        MyBase.Name = "ucItemInfo"
        Me.Size = New System.Drawing.Size(729, 216)
        Me.tlpMain.ResumeLayout(False)
        Me.tlpMain.PerformLayout()
        Me.tlpData.ResumeLayout(False)
        Me.tlpData.PerformLayout()
        Me.tlpCosts.ResumeLayout(False)
        Me.tlpCosts.PerformLayout()
        CType(Me.ItemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpQtys.ResumeLayout(False)
        Me.tlpQtys.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents spnPersons As NORVORA.myNumericUpDown
    Friend WithEvents lblIcon As NORVORA.myLabel
    Friend WithEvents flpPricePerPerson As NORVORA.myFlowLayoutPanel
    Friend WithEvents pbFootNote As NORVORA.myPictureButton
    Friend WithEvents pbOtherDetails As NORVORA.myPictureButton
    Friend WithEvents tlpMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlpData As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UcItemSellingPrices1 As IBS.ucItemSellingPrices
    Friend WithEvents ItemBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UcShowHideLine1 As NORVORA.ucShowHideLine
    Friend WithEvents tlpQtys As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtPhysicalQty As NORVORA.myTextBoxDA
    Friend WithEvents MyLabel13 As NORVORA.myLabel
    Friend WithEvents txtOrderedQty As NORVORA.myTextBoxDA
    Friend WithEvents lblOrderedQty As NORVORA.myLabel
    Friend WithEvents txtBookedQty As NORVORA.myTextBoxDA
    Friend WithEvents lblBookedQty As NORVORA.myLabel
    Friend WithEvents MyLabel16 As NORVORA.myLabel
    Friend WithEvents txtPendingSalesQty As NORVORA.myTextBoxDA
    Friend WithEvents txtFreeQty As NORVORA.myTextBoxDA
    Friend WithEvents MyLabel15 As NORVORA.myLabel
    Friend WithEvents MyLabel14 As NORVORA.myLabel
    Friend WithEvents txtPendingPurchQty As NORVORA.myTextBoxDA
    Friend WithEvents tlpCosts As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtStandardCost As NORVORA.myTextBoxDA
    Friend WithEvents txtAverageCost As NORVORA.myTextBoxDA
    Friend WithEvents MyLabel27 As NORVORA.myLabel
    Friend WithEvents txtLastCost As NORVORA.myTextBoxDA
    Friend WithEvents MyLabel26 As NORVORA.myLabel
    Friend WithEvents txtPreviousCost As NORVORA.myTextBoxDA
    Friend WithEvents MyLabel25 As NORVORA.myLabel
    Friend WithEvents MyLabel24 As NORVORA.myLabel
End Class
