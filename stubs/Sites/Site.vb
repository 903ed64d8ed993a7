' Stand-in for the sites the program downloads from (Google Finance getprices, Yahoo ichart,
' NSE India, MCX): the contract that site handlers code against. Not part of the product.
Imports System.IO
Imports System.Text

' SiteAttribute marks a handler: Public Function Name(req As SiteRequest) As SiteReply in a Module (so Shared).
<AttributeUsage(AttributeTargets.Method, AllowMultiple:=True)>
Public Class SiteAttribute
    Inherits Attribute
    Public ReadOnly Host As String         ' e.g. "www.google.com" (compared case-insensitively, without port)
    Public ReadOnly PathPrefix As String   ' e.g. "/finance/getprices"; the longest matching prefix wins

    Public Sub New(host As String, pathPrefix As String)
        Me.Host = host
        Me.PathPrefix = pathPrefix
    End Sub
End Class

Public Class SiteRequest
    Public Method As String            ' "GET", "POST"
    Public Host As String              ' without port
    Public Path As String              ' without query, as sent (not decoded)
    Public Query As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Body As String = ""         ' request body decoded as UTF-8 (empty for GET)

    ' Body parsed like Query.
    Public Function Form() As Dictionary(Of String, String)
        Return ParseQuery(Body)
    End Function

    ' Value from the Cookie header, Nothing if absent.
    Public Function Cookie(name As String) As String
        Dim header As String = Nothing
        If Not Headers.TryGetValue("Cookie", header) Then Return Nothing
        For Each part In header.Split(";"c)
            Dim eq = part.IndexOf("="c)
            If eq > 0 AndAlso part.Substring(0, eq).Trim() = name Then Return part.Substring(eq + 1).Trim()
        Next
        Return Nothing
    End Function

    ' Splits on & and the first =; keys and values URL-decoded (+ is a space); case-insensitive keys.
    Public Shared Function ParseQuery(s As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        If String.IsNullOrEmpty(s) Then Return result
        For Each pair In s.Split("&"c)
            If pair = "" Then Continue For
            Dim eq = pair.IndexOf("="c)
            Dim key = If(eq < 0, pair, pair.Substring(0, eq))
            Dim value = If(eq < 0, "", pair.Substring(eq + 1))
            result(Decode(key)) = Decode(value)
        Next
        Return result
    End Function

    Private Shared Function Decode(s As String) As String
        Return Uri.UnescapeDataString(s.Replace("+"c, " "c))
    End Function
End Class

Public Class SiteReply
    Public Status As Integer = 200
    Public ContentType As String = "text/plain"
    Public Body As Byte() = {}
    Public Headers As New List(Of KeyValuePair(Of String, String))  ' extra headers, e.g. Set-Cookie

    ' 200, text/plain, UTF-8 body.
    Public Shared Function Text(s As String) As SiteReply
        Return New SiteReply With {.Body = Encoding.UTF8.GetBytes(s)}
    End Function

    Public Shared Function Bytes(b As Byte(), contentType As String) As SiteReply
        Return New SiteReply With {.Body = b, .ContentType = contentType}
    End Function

    ' A zip archive holding one entry with the text (UTF-8).
    Public Shared Function Zip(entryName As String, text As String) As SiteReply
        Using buffer As New MemoryStream()
            Using archive As New Compression.ZipArchive(buffer, Compression.ZipArchiveMode.Create, True)
                Using entry As New StreamWriter(archive.CreateEntry(entryName).Open(), New UTF8Encoding(False))
                    entry.Write(text)
                End Using
            End Using
            Return Bytes(buffer.ToArray(), "application/zip")
        End Using
    End Function

    ' The day of an NSE bhavcopy archive request, /content/historical/<section>/<yyyy>/<MMM>/
    ' <prefix><ddMMMyyyy>bhav.csv.zip (month in capitals); Nothing for any other path.
    Public Shared Function ArchiveDay(req As SiteRequest, section As String, prefix As String) As Date?
        Dim name = req.Path.Substring(req.Path.LastIndexOf("/"c) + 1)
        Dim day As Date
        If Not name.StartsWith(prefix) OrElse Not name.EndsWith("bhav.csv.zip") OrElse
           Not Date.TryParseExact(name.Substring(prefix.Length, name.Length - prefix.Length - 12), "ddMMMyyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, day) Then
            Return Nothing
        End If
        Dim stamp = day.ToString("ddMMMyyyy", Globalization.CultureInfo.InvariantCulture).ToUpperInvariant()
        If req.Path <> $"/content/historical/{section}/{day.Year}/{stamp.Substring(2, 3)}/{prefix}{stamp}bhav.csv.zip" Then Return Nothing
        Return day
    End Function

    ' 404 with a short text body.
    Public Shared Function NotFound() As SiteReply
        Dim r = Text("Not Found")
        r.Status = 404
        Return r
    End Function

    ' 403 with a short text body.
    Public Shared Function Refused() As SiteReply
        Dim r = Text("Forbidden")
        r.Status = 403
        Return r
    End Function
End Class

Public Module SiteData
    ' Full path of data/<name> beside the program (name may use "/" subfolders).
    Public Function File(name As String) As String
        Return Path.Combine(AppContext.BaseDirectory, "data", name.Replace("/"c, Path.DirectorySeparatorChar))
    End Function
End Module
