''' <summary>
''' Usage: example.exe APIKEY URL [URL ...]. Shortens each URL, prints its short link and reads
''' its details back.
''' </summary>
Module Program
    Sub Main(ByVal args() As String)
        Dim service As New Service()
        For Each url In args.Skip(1)
            Dim link = service.URLGenerateAlias(url, "", args(0))
            If Not link.wasSuccessful Then
                Console.WriteLine(url & ": " & link.Message)
                Continue For
            End If
            Console.WriteLine(link.aliasURL)
            Dim details = service.URLGetAliasDetails(link.aliasID, args(0))
            Console.WriteLine("  -> " & details.URL & " (" & details.Title & "), " & details.TotalClicks & " clicks")
        Next
    End Sub
End Module
