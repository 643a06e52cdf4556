''' <summary>
''' Stand-in for the link-shortening web service that st.br.Service calls, which can't be had
''' here. It answers the service's SOAP operations on http://localhost:PORT/ and keeps its
''' aliases, clicks and comments in memory. Sign-in and Twitter are stand-ins too: a sessionGUID
''' that parses as a GUID is a signed-in user, and a tweet is printed on the console.
''' </summary>
Public Class LinkServer

    Private Shared ReadOnly ns As XNamespace = "http://br.st/"
    Private Shared ReadOnly soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Shared ReadOnly xsi As XNamespace = "http://www.w3.org/2001/XMLSchema-instance"
    Private Shared ReadOnly Operations() As String = {"URLGenerateAlias", "URLGenerateMyAlias", "URLGetAliasDetails", "Comment_Add",
        "StatsDateTimeListBasic", "StatsDateTimeListCountryRegion", "StatsDateTimeListDomainPath",
        "StatsCountrySummary", "StatsDomainSummary", "StatsCountryRegionSummary", "StatsDomainPathSummary"}
    Private Const AliasChars As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"

    Private ReadOnly apiKey As String
    Private ReadOnly baseUrl As String
    Private ReadOnly listener As New HttpListener()
    Private ReadOnly aliases As New Dictionary(Of String, ShortLink)
    Private ReadOnly clicks As New List(Of Click)
    Private ReadOnly random As New Random()

    Private Class ShortLink
        Public URL, Title, Owner As String
        Public Created As Date
        ' Each comment is kept as {comment, ReplyToTweetID, sessionGUID}.
        Public Comments As New List(Of String())
    End Class

    Private Class Click
        Public AliasID, Visitor, Domain, Path, Country, Region As String
        Public Time As Date
    End Class

    Public Shared Sub Main(ByVal args() As String)
        Dim server As New LinkServer(args(0), If(args.Length > 1, CInt(args(1)), 8088))
        server.Start()
        Console.WriteLine("Link service listening on " & server.baseUrl)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Sub New(ByVal apiKey As String, ByVal port As Integer)
        Me.apiKey = apiKey
        Me.baseUrl = "http://localhost:" & port & "/"
        listener.Prefixes.Add(baseUrl)
    End Sub

    ''' <summary>Starts listening and serves one request at a time on a background thread.</summary>
    Public Sub Start()
        listener.Start()
        Dim worker As New Threading.Thread(
            Sub()
                Do
                    Dim context = listener.GetContext()
                    If context.Request.HttpMethod = "GET" Then Redirect(context) Else Answer(context)
                    context.Response.Close()
                Loop
            End Sub)
        worker.IsBackground = True
        worker.Start()
    End Sub

    ''' <summary>The short link: records a click and answers 302 to the destination.</summary>
    Private Sub Redirect(ByVal context As HttpListenerContext)
        Dim request = context.Request
        Dim aliasID = request.Url.AbsolutePath.Trim("/"c)
        Dim link As ShortLink = Nothing
        If Not aliases.TryGetValue(aliasID, link) Then
            context.Response.StatusCode = 404
            Return
        End If
        ' The X-Country and X-Region headers stand in for a geo-IP look-up.
        Dim referrer = request.UrlReferrer
        clicks.Add(New Click With {.AliasID = aliasID, .Time = Date.UtcNow, .Visitor = request.RemoteEndPoint.Address.ToString(),
            .Domain = If(referrer Is Nothing, "", referrer.Host), .Path = If(referrer Is Nothing, "", referrer.AbsolutePath),
            .Country = If(request.Headers("X-Country"), ""), .Region = If(request.Headers("X-Region"), "")})
        context.Response.Redirect(link.URL)
    End Sub

    ''' <summary>A SOAP call: the Body's first element names the operation, its children are the parameters.</summary>
    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim content As XElement
        Try
            Dim operation = XDocument.Load(context.Request.InputStream).Root.Element(soap + "Body").Elements().First()
            Dim op = operation.Name.LocalName
            If Not Operations.Contains(op) Then Throw New InvalidOperationException("Unknown operation " & op)
            Dim args = operation.Elements().ToDictionary(Function(e) e.Name.LocalName, Function(e) e.Value)
            Dim result As New XElement(ns + (op & "Result"))
            Operate(op, Function(name) If(args.ContainsKey(name), args(name), ""), result)
            content = New XElement(ns + (op & "Response"), New XAttribute("xmlns", ns.NamespaceName), result)
        Catch ex As Exception
            context.Response.StatusCode = 500
            content = <soap:Fault xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/">
                          <faultcode>soap:Client</faultcode>
                          <faultstring><%= ex.Message %></faultstring>
                      </soap:Fault>
        End Try
        Dim envelope = <soap:Envelope xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance">
                           <soap:Body><%= content %></soap:Body>
                       </soap:Envelope>
        Dim bytes = Text.Encoding.UTF8.GetBytes(envelope.ToString(SaveOptions.DisableFormatting))
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    ''' <summary>Runs one operation into result; a refusal sets the failure flags and Message.</summary>
    Private Sub Operate(ByVal op As String, ByVal arg As Func(Of String, String), ByVal result As XElement)
        Dim refusal As String = Nothing
        Dim link As ShortLink = Nothing
        If arg("apiKey") <> apiKey Then
            refusal = "Invalid API key"
        ElseIf Not op.StartsWith("URLGenerate") AndAlso Not aliases.TryGetValue(arg("aliasID"), link) Then
            refusal = "Unknown alias"
        ElseIf op = "URLGenerateAlias" Then
            refusal = Generate(result, arg("URL"), arg("CustomAlias"), "")
        ElseIf op = "URLGenerateMyAlias" Then
            refusal = If(SignedIn(arg("sessionGUID")), Generate(result, arg("URL"), "", arg("sessionGUID")), "Not signed in")
        ElseIf op = "URLGetAliasDetails" Then
            Dim destinations = clicks.Select(Function(c) aliases(c.AliasID).URL)
            Fill(result, "Success", "True", "URL", link.URL, "Title", link.Title, "aliasURL", baseUrl & arg("aliasID"),
                 "AliasType", "URL", "DateCreated", link.Created, "GUID", link.Owner,
                 "TotalClicks", clicks.Where(Function(c) c.AliasID = arg("aliasID")).Count(),
                 "AggregateTotalClicks", destinations.Where(Function(url) url = link.URL).Count(), "CommentCount", link.Comments.Count)
        ElseIf op = "Comment_Add" Then
            refusal = AddComment(result, link, arg)
        Else
            refusal = Stats(result, op, arg)
        End If
        If refusal Is Nothing Then Return
        If op = "URLGetAliasDetails" Then
            Fill(result, "Success", "False")
        ElseIf op = "Comment_Add" Then
            Fill(result, "commentAddSuccessful", False, "commentTwitSuccessful", False)
        Else
            Fill(result, "wasSuccessful", False)
        End If
        Fill(result, "Message", refusal)
    End Sub

    Private Function Generate(ByVal result As XElement, ByVal url As String, ByVal aliasID As String, ByVal owner As String) As String
        Dim target As Uri = Nothing
        If Not Uri.TryCreate(url, UriKind.Absolute, target) OrElse (target.Scheme <> Uri.UriSchemeHttp AndAlso target.Scheme <> Uri.UriSchemeHttps) Then
            Return "Invalid URL"
        End If
        If aliasID = "" Then
            Do
                aliasID = New String(Enumerable.Range(0, 6).Select(Function(i) AliasChars(random.Next(AliasChars.Length))).ToArray())
            Loop While aliases.ContainsKey(aliasID)
        ElseIf aliasID Like "*[!A-Za-z0-9_-]*" Then
            Return "Invalid alias"
        ElseIf aliases.ContainsKey(aliasID) Then
            Return "Alias already in use"
        End If
        ' No page is fetched: the destination's host stands for its title.
        aliases(aliasID) = New ShortLink With {.URL = url, .Title = target.Host, .Owner = owner, .Created = Date.UtcNow}
        Fill(result, "wasSuccessful", True, "aliasID", aliasID, "aliasURL", baseUrl & aliasID, "destURL", url, "destTitle", target.Host)
        Return Nothing
    End Function

    Private Function AddComment(ByVal result As XElement, ByVal link As ShortLink, ByVal arg As Func(Of String, String)) As String
        If Not SignedIn(arg("sessionGUID")) Then Return "Not signed in"
        If arg("comment").Trim() = "" Then Return "Empty comment"
        link.Comments.Add({arg("comment"), arg("ReplyToTweetID"), arg("sessionGUID")})
        Dim tweeted = arg("tweetThisComment").Equals("true", StringComparison.OrdinalIgnoreCase)
        If tweeted Then
            Console.WriteLine("tweet: " & arg("comment") & " " & baseUrl & arg("aliasID") &
                              If(arg("ReplyToTweetID") = "", "", " in reply to " & arg("ReplyToTweetID")))
        End If
        Fill(result, "commentAddSuccessful", True, "commentTwitSuccessful", tweeted)
        Return Nothing
    End Function

    ''' <summary>The seven statistics calls, over the alias's clicks in the interval looked back from now.</summary>
    Private Function Stats(ByVal result As XElement, ByVal op As String, ByVal arg As Func(Of String, String)) As String
        Dim since As Date
        Select Case arg("interval")
            Case "day" : since = Date.UtcNow.AddHours(-24)
            Case "week" : since = Date.UtcNow.AddDays(-7)
            Case "month" : since = Date.UtcNow.AddDays(-30)
            Case "all" : since = Date.MinValue
            Case Else : Return "Unknown interval"
        End Select
        Dim found = clicks.Where(Function(c) c.AliasID = arg("aliasID") AndAlso c.Time >= since).ToList()
        ' The Domain calls read the referrer's domain and path where the others read country and region.
        Dim byDomain = op.Contains("Domain")
        Dim first = Function(c As Click) If(byDomain, c.Domain, c.Country)
        Dim second = Function(c As Click) If(byDomain, c.Path, c.Region)
        If op.StartsWith("StatsDateTimeList") Then
            If op <> "StatsDateTimeListBasic" Then
                Dim one = arg(If(byDomain, "domain", "country")), two = arg(If(byDomain, "path", "region"))
                found = found.Where(Function(c) Matches(first(c), one) AndAlso Matches(second(c), two)).ToList()
            End If
            Dim hourly = arg("interval") = "day", total = 0
            For Each group In found.GroupBy(Function(c) New Date(c.Time.Year, c.Time.Month, c.Time.Day, If(hourly, c.Time.Hour, 0), 0, 0)).OrderBy(Function(g) g.Key)
                total += group.Count()
                result.Add(Item("StatsDateTimeList", "StatDateTimeItem", "dt", group.Key.AddHours(CInt(arg("timeZoneOffset"))),
                                "m1", group.Count(), "m2", group.Select(Function(c) c.Visitor).Distinct().Count(), "m3", total))
            Next
        ElseIf op = "StatsCountrySummary" OrElse op = "StatsDomainSummary" Then
            For Each group In found.GroupBy(first).OrderByDescending(Function(g) g.Count())
                result.Add(Item("StatsGeneralList", "StatGeneralItem", "Item", group.Key, "m1", group.Count()))
            Next
        Else
            Dim wanted = arg(If(byDomain, "DomainList", "countryList")).Split(","c).Select(Function(s) s.Trim()).Where(Function(s) s <> "").ToList()
            For Each group In found.Where(Function(c) wanted.Count = 0 OrElse wanted.Contains(first(c), StringComparer.OrdinalIgnoreCase)) _
                                   .GroupBy(Function(c) New With {Key .Item = first(c), Key .SubItem = second(c)}).OrderByDescending(Function(g) g.Count())
                result.Add(Item("StatsGeneralRegionalList", "StatGeneralRegionalItem", "Item", group.Key.Item, "SubItem", group.Key.SubItem, "m1", group.Count()))
            Next
        End If
        Fill(result, "wasSuccessful", True)
        Return Nothing
    End Function

    Private Shared Function SignedIn(ByVal sessionGUID As String) As Boolean
        Dim session As Guid
        Return Guid.TryParse(sessionGUID, session)
    End Function

    ''' <summary>An empty filter takes every value.</summary>
    Private Shared Function Matches(ByVal value As String, ByVal wanted As String) As Boolean
        Return wanted = "" OrElse String.Equals(value, wanted, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>One list entry, typed so that the client reads it as the class of that name.</summary>
    Private Shared Function Item(ByVal name As String, ByVal type As String, ByVal ParamArray fields() As Object) As XElement
        Dim entry As New XElement(ns + name, New XAttribute(xsi + "type", type))
        Fill(entry, fields)
        Return entry
    End Function

    ''' <summary>Adds attributes from name, value pairs; booleans, numbers and dates take their XML forms.</summary>
    Private Shared Sub Fill(ByVal element As XElement, ByVal ParamArray fields() As Object)
        For i = 0 To fields.Length - 1 Step 2
            element.Add(New XAttribute(CStr(fields(i)), fields(i + 1)))
        Next
    End Sub
End Class
