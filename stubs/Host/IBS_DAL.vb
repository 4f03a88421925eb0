' Stand-in for the host application's data layer (IBS_DAL), which can't be had here: only the
' types and members that the plug-in uses, with the data kept in memory.

Namespace IBS_DAL

    Public Enum enumLedger
        Sales
        Purchases
        Nominal
    End Enum

    Public Enum enumSubLedger
        Invoices
        CalendarMovements
        CalendarMovementsDel
        CalendarMovementsOrd
    End Enum

    Public Enum enumOTranHeadStatus
        Released
        WIP
        Approved
        ToBeProcessedByWorkFlow
        WaitingForRelease
    End Enum

    Public Enum enumItemType
        Stock
    End Enum

    Public Interface IItem
        ReadOnly Property ItmStdCost As Decimal
        ReadOnly Property ItmAvgCost As Decimal
        ReadOnly Property ItmLastCost As Decimal
        ReadOnly Property ItmPrevCost As Decimal
        ReadOnly Property ItmSellingPrice As Decimal
    End Interface

    Public Class Stock
        Implements IItem

        Public Property StkCode As String
        Public Property ItmStdCost As Decimal Implements IItem.ItmStdCost
        Public Property ItmAvgCost As Decimal Implements IItem.ItmAvgCost
        Public Property ItmLastCost As Decimal Implements IItem.ItmLastCost
        Public Property ItmPrevCost As Decimal Implements IItem.ItmPrevCost
        Public Property ItmSellingPrice As Decimal Implements IItem.ItmSellingPrice
        Public Property StkPhysQty As Decimal
        Public Property StkPendingSalesQty As Decimal?
        Public Property StkPendingPurchQty As Decimal?
        ''' <summary>
        ''' The pack size of each UOM level above the base level 1: the first entry is level 2.
        ''' </summary>
        Public Property StkPackSizes As New List(Of Decimal)

        Public Overrides Function ToString() As String
            Return StkCode
        End Function
    End Class

    Public Class FreeText
        Implements IItem

        Public ReadOnly Property ItmStdCost As Decimal Implements IItem.ItmStdCost
        Public ReadOnly Property ItmAvgCost As Decimal Implements IItem.ItmAvgCost
        Public ReadOnly Property ItmLastCost As Decimal Implements IItem.ItmLastCost
        Public ReadOnly Property ItmPrevCost As Decimal Implements IItem.ItmPrevCost
        Public ReadOnly Property ItmSellingPrice As Decimal Implements IItem.ItmSellingPrice

        Public Overrides Function ToString() As String
            Return "(free text)"
        End Function
    End Class

    ''' <summary>
    ''' A transaction line. Setting Price or Qty to a new value raises TotalValueChanging.
    ''' </summary>
    Public Class Item
        Public Event TotalValueChanging(sender As Object, e As NORVORA.J2EventArg.DataChangingEventArgs)

        Private _Price As Decimal
        Private _Qty As Decimal

        Public Property ItemObject As IItem
        Public Property UOMLevel As Integer = 1

        Public Property Price As Decimal
            Get
                Return _Price
            End Get
            Set(value As Decimal)
                SetTotalValue(_Price, value)
            End Set
        End Property

        Public Property Qty As Decimal
            Get
                Return _Qty
            End Get
            Set(value As Decimal)
                SetTotalValue(_Qty, value)
            End Set
        End Property

        Private Sub SetTotalValue(ByRef Field As Decimal, Value As Decimal)
            If Field = Value Then Exit Sub
            Field = Value
            RaiseEvent TotalValueChanging(Me, New NORVORA.J2EventArg.DataChangingEventArgs)
        End Sub

        Public Function GetHashString() As String
            Return String.Join("|", RuntimeHelpers.GetHashCode(Me), RuntimeHelpers.GetHashCode(ItemObject), UOMLevel, Price, Qty)
        End Function

        Public Sub PriceFreeze()
            ' Nothing here recalculates prices, so there is nothing to freeze.
        End Sub
    End Class

    Public Class Transaction2
        Public Property TransactionLines As New NORVORA.mySortableBindingList(Of Item)
    End Class

    Public Class ApplicationLibrary
        ''' <summary>
        ''' Set by the host: hands out the data context.
        ''' </summary>
        Public Shared fGetDataConnection As Func(Of Boolean, IBSDataContext)

        Public Shared Function GetPackDivisor(Item As IItem, UOMLevel As Integer) As Decimal
            If UOMLevel <= 1 OrElse Not TypeOf Item Is Stock Then Return 1
            Dim Sizes = DirectCast(Item, Stock).StkPackSizes
            If UOMLevel - 2 >= Sizes.Count Then Throw New NORVORA.J2Errors.myAppException(String.Format("UOM level {0} is not defined for {1}.", UOMLevel, Item))
            Return Sizes(UOMLevel - 2)
        End Function
    End Class

    Public Class IBSDataContext
        Implements IDisposable

        Public Property OTranHeads As New List(Of OTranHead)
        Public Property OSTranLines As New List(Of OSTranLine)
        Public Property OrderTracks As New List(Of OrderTrack)
        Public Property DecimalAccuracies As New List(Of DecimalAccuracy)

        Public Function GetDecimalAccuracy(Code As String) As DecimalAccuracy
            Dim DA = DecimalAccuracies.Find(Function(D) D.DACode = Code)
            If DA Is Nothing Then Throw New NORVORA.J2Errors.myAppException(String.Format("Decimal accuracy {0} is not defined.", Code))
            Return DA
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The tables are kept in memory: there is no connection to release.
        End Sub
    End Class

    Public Class OTranHead
        Public Property THOSysRef As Integer
        Public Property THStatus As String
        Public Property THLedger As String
        Public Property TranCode As TranCode
    End Class

    Public Class OSTranLine
        Public Property STLOSysRef As Integer
        Public Property STLStkCode As String
        Public Property STLQty As Decimal
        Public Property TranCode As TranCode
    End Class

    Public Class OrderTrack
        Public Property OTOSysRef As Integer
        Public Property OTRefCode As String
        Public Property OTTranType As String
        Public Property OTQty As Decimal
    End Class

    Public Class TranCode
        Public Property TCStkValue As Decimal
    End Class

    Public Class DecimalAccuracy
        Public Enum enumDAType
            Curncy
        End Enum

        Public Property DACode As String
        Public Property DAPlaces As Integer

        Public Function NumRound(Value As Decimal, DAType As enumDAType) As Decimal
            Return Math.Round(Value, DAPlaces, MidpointRounding.AwayFromZero)
        End Function
    End Class

End Namespace
