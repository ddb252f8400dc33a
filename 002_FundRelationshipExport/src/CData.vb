Option Explicit On

''' <summary>
''' The rows of one run: GetBaseData adds one CDataItems per query row, BindData reads them in order.
''' </summary>
Public Class CData
    Public Property DataItems As New ArrayList
End Class
