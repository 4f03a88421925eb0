' Stand-in for the host application's IBS library, which can't be had here: only the types and
' members that the plug-in uses.

Namespace IBS

    Public Enum StocksSecurityAreas
        StockValues
    End Enum

    ''' <summary>
    ''' Shows the bound item's selling price, the virtual average cost and the gross profit
    ''' between them.
    ''' </summary>
    Public Class ucItemSellingPrices
        Inherits UserControl

        Private ReadOnly _Values As New Label With {.AutoSize = True}

        Public ReadOnly Property ItemBindingSource As New BindingSource
        Public Property VirtualAvgCost As Decimal
        Public Property ControlToUserForSuspendResumeRefresh As Control
        Public Property ShowGrossProfit As Boolean
        Public Property ShowMarkups As Boolean
        Public Property ShowMaxDiscount As Boolean
        Public Property ShowVirtualAvgCost As Boolean

        Public Sub New()
            Controls.Add(_Values)
        End Sub

        Public Sub UpdateStockValues()
            Dim Price = If(TryCast(ItemBindingSource.Current, IBS_DAL.IItem)?.ItmSellingPrice, 0D)
            ControlToUserForSuspendResumeRefresh?.SuspendLayout()
            _Values.Text = "Selling Price: " & Price
            If ShowVirtualAvgCost Then _Values.Text &= Environment.NewLine & "Virtual Avg Cost: " & VirtualAvgCost
            If ShowGrossProfit Then _Values.Text &= Environment.NewLine & "Gross Profit: " & (Price - VirtualAvgCost)
            ControlToUserForSuspendResumeRefresh?.ResumeLayout()
        End Sub
    End Class

End Namespace
