''' <summary>
''' Checks the seven statistics operations against clicks sent through StandIn.Click. Each test
''' builds a fresh alias with its own three clicks, so the counts do not depend on other tests
''' sharing the server. The Clicks helper asserts success and then sums m1 over the time buckets.
''' The sum stays 3 however the clicks split across hours.
''' </summary>
<Collection("stand-in")>
Public Class StatsTests

    Private ReadOnly service As New Service()

    ''' <summary>A new alias clicked three times: twice from news.example in the US, once from blog.example in DE.</summary>
    Private Function ClickedAlias() As String
        Dim link = service.URLGenerateAlias("https://example.com/stats", "", StandIn.Key)
        StandIn.Click(link.aliasURL, "http://news.example/a", "US", "CA")
        StandIn.Click(link.aliasURL, "http://news.example/b", "US", "NY")
        StandIn.Click(link.aliasURL, "http://blog.example/post", "DE", "BE")
        Return link.aliasID
    End Function

    Private Shared Function Clicks(ByVal result As StatsDateTimeListResult) As Integer
        Assert.True(result.wasSuccessful, result.Message)
        Return result.StatsDateTimeList.Cast(Of StatDateTimeItem)().Sum(Function(entry) CInt(entry.m1))
    End Function

    <Fact>
    Public Sub ClicksOverTime()
        Dim result = service.StatsDateTimeListBasic(ClickedAlias(), "day", 2, StandIn.Key)
        ' With "day" the buckets are hourly, so the three clicks land in one bucket, or in two if
        ' an hour boundary passes; summing m1 gives 3 either way.
        Assert.Equal(3, Clicks(result))
        Dim latest = CType(result.StatsDateTimeList.Last(), StatDateTimeItem)
        ' m3 is the running total, so the last bucket holds all 3. m2 counts distinct visitor
        ' addresses, and every click comes from this machine.
        Assert.Equal("3", latest.m3)
        Assert.Equal("1", latest.m2)
        Assert.Equal(0, latest.dt.Minute)
        ' dt is the bucket's whole-hour start shifted by the offset of 2 hours. It therefore lies
        ' at most about an hour before UtcNow plus 2, and the extra minute absorbs elapsed test
        ' time.
        Assert.InRange(Date.UtcNow.AddHours(2) - latest.dt, TimeSpan.Zero, TimeSpan.FromMinutes(61))
    End Sub

    <Fact>
    Public Sub ClicksOverTimeFromCountryRegion()
        Dim aliasID = ClickedAlias()
        ' An empty region filter takes every region, so US counts the CA and NY clicks (2); adding
        ' CA leaves 1.
        Assert.Equal(2, Clicks(service.StatsDateTimeListCountryRegion(aliasID, "week", 0, "US", "", StandIn.Key)))
        Assert.Equal(1, Clicks(service.StatsDateTimeListCountryRegion(aliasID, "week", 0, "US", "CA", StandIn.Key)))
    End Sub

    <Fact>
    Public Sub ClicksOverTimeFromDomainPath()
        Dim aliasID = ClickedAlias()
        ' The path filter compares against the referrer's AbsolutePath, so "/b" keeps only the
        ' second news.example click.
        Assert.Equal(2, Clicks(service.StatsDateTimeListDomainPath(aliasID, "month", 0, "news.example", "", StandIn.Key)))
        Assert.Equal(1, Clicks(service.StatsDateTimeListDomainPath(aliasID, "month", 0, "news.example", "/b", StandIn.Key)))
    End Sub

    <Fact>
    Public Sub ClicksByCountry()
        Dim result = service.StatsCountrySummary(ClickedAlias(), "all", StandIn.Key)
        Assert.True(result.wasSuccessful, result.Message)
        ' Groups come sorted by descending count, so US (2) precedes DE (1).
        Assert.Equal({"US 2", "DE 1"}, result.StatsGeneralList.Cast(Of StatGeneralItem)().Select(Function(entry) entry.Item & " " & entry.m1))
    End Sub

    <Fact>
    Public Sub ClicksByDomain()
        Dim result = service.StatsDomainSummary(ClickedAlias(), "all", StandIn.Key)
        Assert.True(result.wasSuccessful, result.Message)
        Assert.Equal({"news.example 2", "blog.example 1"}, result.StatsGeneralList.Cast(Of StatGeneralItem)().Select(Function(entry) entry.Item & " " & entry.m1))
    End Sub

    <Fact>
    Public Sub ClicksByRegionOfListedCountries()
        Dim result = service.StatsCountryRegionSummary(ClickedAlias(), "all", "US", StandIn.Key)
        Assert.True(result.wasSuccessful, result.Message)
        ' Both regions have one click each, so descending count leaves their order open; the lines
        ' are sorted before comparing.
        Assert.Equal({"US CA 1", "US NY 1"}, result.StatsGeneralRegionalList.Cast(Of StatGeneralRegionalItem)().Select(Function(entry) entry.Item & " " & entry.SubItem & " " & entry.m1).OrderBy(Function(line) line))
    End Sub

    <Fact>
    Public Sub ClicksByPathOfListedDomains()
        ' The listed domain restricts the groups to blog.example, which is grouped by domain and
        ' path.
        Dim result = service.StatsDomainPathSummary(ClickedAlias(), "all", "blog.example", StandIn.Key)
        Assert.True(result.wasSuccessful, result.Message)
        Assert.Equal({"blog.example /post 1"}, result.StatsGeneralRegionalList.Cast(Of StatGeneralRegionalItem)().Select(Function(entry) entry.Item & " " & entry.SubItem & " " & entry.m1))
    End Sub
End Class
