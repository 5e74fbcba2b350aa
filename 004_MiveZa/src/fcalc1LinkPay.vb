' Fee lines screen that LinkPay opens in its Panel1 once the fee builder has made the lines.
Partial Public Class fcalc1LinkPay
End Class
