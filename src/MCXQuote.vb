''' <summary>
''' One contract row of the MCX daily CSV.
''' </summary>
Public Class MCXQuote
    ''' <summary>
    ''' Each field is written only through its Set method and read through the matching Get method
    ''' below. No setter checks its value, so a row whose high is below its low, or whose volume is
    ''' negative, is stored as given.
    ''' </summary>
    Private _symbol As String
    ''' <summary>
    ''' _date and _expiry stay Date.MinValue (1 January of year 1) until set, so an unset expiry
    ''' looks like a real date by value alone.
    ''' </summary>
    Private _date As Date
    Private _expiry As Date
    Private _open As Decimal
    Private _high As Decimal
    Private _low As Decimal
    Private _close As Decimal
    ''' <summary>
    ''' _volume and _delOI are Integer, so they hold counts only up to 2,147,483,647.
    ''' </summary>
    Private _volume As Integer
    Private _delOI As Integer

    Public Sub SetSymbol(ByVal value As String)
        _symbol = value
    End Sub
    Public Function GetSymbol() As String
        Return _symbol
    End Function

    Public Sub SetDate(ByVal value As Date)
        _date = value
    End Sub
    Public Function GetDate() As Date
        Return _date
    End Function

    Public Sub SetExpiry(ByVal value As Date)
        _expiry = value
    End Sub
    Public Function GetExpiry() As Date
        Return _expiry
    End Function

    Public Sub SetOpen(ByVal value As Decimal)
        _open = value
    End Sub
    Public Function GetOpen() As Decimal
        Return _open
    End Function

    Public Sub SetHigh(ByVal value As Decimal)
        _high = value
    End Sub
    Public Function GetHigh() As Decimal
        Return _high
    End Function

    Public Sub SetLow(ByVal value As Decimal)
        _low = value
    End Sub
    Public Function GetLow() As Decimal
        Return _low
    End Function

    Public Sub SetClose(ByVal value As Decimal)
        _close = value
    End Sub
    Public Function GetClose() As Decimal
        Return _close
    End Function

    Public Sub SetVolume(ByVal value As Integer)
        _volume = value
    End Sub
    Public Function GetVolume() As Integer
        Return _volume
    End Function

    Public Sub SetDelOI(ByVal value As Integer)
        _delOI = value
    End Sub
    Public Function GetDelOI() As Integer
        Return _delOI
    End Function
End Class
