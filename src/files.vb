''' <summary>
''' The settings of one NSE futures run, handed to the worker.
''' </summary>
Public Class files
    Public Property append_header As Boolean
    Public Property file_path As String
    Public Property file_extension As String
    Public Property Column_string As String
    Public Property header_string As String
    Public Property fileCreateStartDate As Date
    Public Property fileCreateEndDate As Date
End Class
