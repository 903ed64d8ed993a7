''' <summary>
''' One row of the NSE derivatives bhavcopy.
''' </summary>
Public Structure structFuturesData
    ''' <summary>
    ''' Being a Structure, each assignment or ByVal pass copies every field, so changing a copy
    ''' leaves the stored row as it was.
    ''' </summary>
    Public instrument As String
    Public symbol As String
    Public trade_date As Date
    Public strike_prc As Decimal
    Public option_typ As String
    Public expiry_date As Date
    Public open_price As Decimal
    Public high_price As Decimal
    Public low_price As Decimal
    Public last_price As Decimal
    Public no_of_contracts As Integer
    Public no_of_traded_contracts As Integer
End Structure
