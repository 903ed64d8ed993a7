' Stands in for NSE India's derivatives bhavcopy archives (www.nseindia.com); not part of the product.
Imports System.Globalization
Imports System.Text

Public Module NseDerivatives

    ' GET /content/historical/DERIVATIVES/<yyyy>/<MMM>/fo<ddMMMyyyy>bhav.csv.zip (month in capitals):
    ' a zip holding fo<ddMMMyyyy>bhav.csv with the day's rows of data/nse-derivatives/fo-bhav.csv,
    ' each row ending with a comma as NSE's do; 404 for a day the data holds nothing for.
    <Site("www.nseindia.com", "/content/historical/DERIVATIVES/")>
    Public Function FoBhavcopy(req As SiteRequest) As SiteReply
        Dim archive = SiteReply.ArchiveDay(req, "DERIVATIVES", "fo")
        If archive Is Nothing Then Return SiteReply.NotFound()
        Dim day As Date = archive.Value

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

        Return SiteReply.Zip("fo" & day.ToString("ddMMMyyyy", CultureInfo.InvariantCulture).ToUpperInvariant() & "bhav.csv", csv.ToString())
    End Function

End Module
