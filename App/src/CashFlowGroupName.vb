''' <summary>
''' Defines constant display labels for four cash-flow groups, each paired with a one-letter ID;
''' sorting by ID gives starting balance, inflows, outflows, then ending balance.
''' </summary>
Public Class CashFlowGroupName
    Public Const StartCash As [String] = "Starting Cash Balance"
    Public Const EndCash As [String] = "Ending Cash Balance"
    Public Const CashIn As [String] = "Cash Inflows"
    Public Const CashOut As [String] = "Cash Outflows"

    Public Const StartCashID As [String] = "A"
    Public Const EndCashID As [String] = "D"
    Public Const CashInID As [String] = "B"
    Public Const CashOutID As [String] = "C"

End Class
