''' <summary>
''' The settings of one Google intraday run, handed to the worker.
''' </summary>
Public Class GoogleFinanceData
    Public Property AppendHeader As Boolean
    Public Property OutputDirectory As String
    Public Property FileExtention As String
    Public Property FilterData As Boolean
    Public Property FilterDataTime As Date
    Public Property ColumnFormatString As String
    Public Property HeaderString As String
    Public Property Days As Integer
End Class
