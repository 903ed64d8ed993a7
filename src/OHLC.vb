''' <summary>
''' One timestamped bar of four Decimal prices and an Integer volume, stored unchecked.
''' </summary>
Public Class OHLC
    Public Property DateTime As Date
    Public Property OpenPrice As Decimal
    Public Property HighPrice As Decimal
    Public Property LowPrice As Decimal
    Public Property ClosePrice As Decimal
    Public Property Volume As Integer
End Class
