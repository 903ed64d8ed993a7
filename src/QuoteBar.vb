''' <summary>
''' A symbol-tagged bar with Decimal prices; the time of day is kept apart as an unparsed string.
''' </summary>
Public Class QuoteBar
    Public Property Symbol As String
    Public Property [Date] As Date
    Public Property TimeString As String
    Public Property Open As Decimal
    Public Property High As Decimal
    Public Property Low As Decimal
    Public Property Close As Decimal
    Public Property Volume As Integer
End Class
