''' <summary>
''' The settings of one Yahoo download run, handed to the worker.
''' </summary>
Public Class clsYahooOneMinuteProperties
    Public Property AppendHeader As Boolean
    Public Property FileExtention As String
    Public Property FilterData As Boolean
    Public Property TimeFilter As Date
    Public Property ColumnFormatString As String
    Public Property HeaderString As String
    Public Property TimeFrame As Integer
    Public Property YahooPath As String
End Class
