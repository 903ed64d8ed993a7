''' <summary>
''' Names in the NSE equity bhavcopy archive: the entry cmDDMMMYYYYbhav.csv, and the series kept
''' (cNRecord1 is preferred for a symbol that appears in both).
''' </summary>
Public Class Constants
    Public Const cFilePrefix As String = "cm"
    Public Const cFileExtensionCsv As String = "bhav.csv"
    Public Const cNRecord1 As String = "EQ"
    Public Const cNRecord2 As String = "BE"
End Class
