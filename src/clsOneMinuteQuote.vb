''' <summary>
''' One bar with a timestamp and Decimal prices; its volume is Long, so counts beyond Integer's
''' range fit.
''' </summary>
Public Class clsOneMinuteQuote
    Public Property TimeStamp As Date
    Public Property dOpen As Decimal
    Public Property dHigh As Decimal
    Public Property dLow As Decimal
    Public Property dClose As Decimal
    Public Property lVolume As Long
End Class
