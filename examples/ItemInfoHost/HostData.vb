''' <summary>
''' The example host's data file, read with XmlSerializer: the user, the transaction and the
''' stand-in database.
''' </summary>
Public Class HostData
    Public Property App As NORVORA.clsApp
    Public Property Ledger As IBS_DAL.enumLedger
    Public Property SubLedger As IBS_DAL.enumSubLedger
    Public Property Lines As New List(Of HostLine)
    Public Property Stocks As New List(Of IBS_DAL.Stock)
    Public Property Data As IBS_DAL.IBSDataContext
End Class

''' <summary>
''' A transaction line: a stock code, or FreeText, or neither for a line with no item.
''' </summary>
Public Class HostLine
    Public Property StkCode As String
    Public Property FreeText As Boolean
    Public Property Qty As Decimal
    Public Property Price As Decimal
    Public Property UOMLevel As Integer = 1
End Class
