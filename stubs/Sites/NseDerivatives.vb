' Stands in for NSE India's derivatives bhavcopy archives (www.nseindia.com); not part of the product.
Imports System.Globalization
Imports System.IO.Compression
Imports System.Text

Public Module NseDerivatives

    ' GET /content/historical/DERIVATIVES/<yyyy>/<MMM>/fo<ddMMMyyyy>bhav.csv.zip (month in capitals):
    ' a zip holding fo<ddMMMyyyy>bhav.csv with the day's rows of data/nse-derivatives/fo-bhav.csv,
    ' each row ending with a comma as NSE's do; 404 for a day the data holds nothing for.
    <Site("www.nseindia.com", "/content/historical/DERIVATIVES/")>
    Public Function FoBhavcopy(req As SiteRequest) As SiteReply
        Dim name = req.Path.Substring(req.Path.LastIndexOf("/"c) + 1)
        Dim day As Date
        If Not name.StartsWith("fo") OrElse Not name.EndsWith("bhav.csv.zip") OrElse
           Not Date.TryParseExact(name.Substring(2, name.Length - 14), "ddMMMyyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, day) Then
            Return SiteReply.NotFound()
        End If
        Dim stamp = day.ToString("ddMMMyyyy", CultureInfo.InvariantCulture).ToUpperInvariant()
        Dim expected = "/content/historical/DERIVATIVES/" & day.Year & "/" & stamp.Substring(2, 3) & "/fo" & stamp & "bhav.csv.zip"
        If req.Path <> expected Then Return SiteReply.NotFound()

        Dim lines = IO.File.ReadAllLines(SiteData.File("nse-derivatives/fo-bhav.csv"))
        Dim csv As New StringBuilder(lines(0) & "," & vbLf)
        Dim rows = 0
        For Each line In lines.Skip(1)
            Dim fields = line.Split(","c)
            If Date.ParseExact(fields(14), "dd-MMM-yyyy", CultureInfo.InvariantCulture) = day Then
                csv.Append(line & "," & vbLf)
                rows += 1
            End If
        Next
        If rows = 0 Then Return SiteReply.NotFound()

        Using buffer As New IO.MemoryStream()
            Using zip As New ZipArchive(buffer, ZipArchiveMode.Create, True)
                Using entry = New IO.StreamWriter(zip.CreateEntry("fo" & stamp & "bhav.csv").Open())
                    entry.Write(csv.ToString())
                End Using
            End Using
            Return SiteReply.Bytes(buffer.ToArray(), "application/zip")
        End Using
    End Function

End Module
