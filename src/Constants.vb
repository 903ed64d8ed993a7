''' <summary>
''' Names in the NSE equity bhavcopy archive: the entry cmDDMMMYYYYbhav.csv, and the series kept
''' (cSeriesEQ is preferred for a symbol that appears in both).
''' </summary>
Public Class Constants
    Public Const cFilePrefix As String = "cm"
    Public Const cFileExtensionCsv As String = "bhav.csv"
    Public Const cSeriesEQ As String = "EQ"
    Public Const cSeriesBE As String = "BE"
End Class
