''' <summary>
''' The settings of one NSE EOD run, handed to the worker. CurrentProcess is 1 for bhavcopy and 2
''' for the per-symbol history.
''' </summary>
Public Class SymbolSettings
    Public Property AppendHeader As Boolean
    Public Property StartDate As Date
    Public Property EndDate As Date
    Public Property Extension As String
    Public Property ColumnFormatString As String
    Public Property HeaderString As String
    Public Property OutFolder As String
    Public Property CurrentProcess As Integer
End Class
