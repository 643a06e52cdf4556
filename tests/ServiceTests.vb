<Collection("stand-in")>
Public Class ServiceTests

    <Fact>
    Public Sub AddressComesFromSettingsAndLocalEndpointStartsWithDefaultCredentials()
        Dim service As New Service()
        Assert.Equal("http://localhost:8088/Service.asmx", service.Url)
        Assert.True(service.UseDefaultCredentials)
    End Sub

    <Fact>
    Public Sub MovingOffLocalDropsOnlyAutomaticCredentials()
        Dim automatic As New Service()
        automatic.Url = "http://links.example.com/Service.asmx"
        Assert.False(automatic.UseDefaultCredentials)

        ' Unlike the automatic value checked above, credentials switched on explicitly before the
        ' URL changes are expected to survive the move off localhost.
        Dim chosen As New Service()
        chosen.UseDefaultCredentials = True
        chosen.Url = "http://links.example.com/Service.asmx"
        Assert.True(chosen.UseDefaultCredentials)
    End Sub

    <Fact>
    Public Sub ShortensWithCustomOrGeneratedAlias()
        Dim service As New Service()
        ' The custom alias passes the server's check of letters, digits, "_" and "-". Because the
        ' server lives for the whole collection, running this test a second time in one process
        ' would be refused with "Alias already in use".
        Dim custom = service.URLGenerateAlias("https://example.com/one", "j1-custom", StandIn.Key)
        Assert.True(custom.wasSuccessful, custom.Message)
        Assert.Equal("j1-custom", custom.aliasID)
        Assert.Equal("http://localhost:8088/j1-custom", custom.aliasURL)
        Assert.Equal("https://example.com/one", custom.destURL)
        ' The server never fetches the page, so the destination's host serves as its title.
        Assert.Equal("example.com", custom.destTitle)

        ' An empty custom alias makes the server draw six random characters, redrawing until the
        ' result is unused, so it cannot collide with "j1-custom".
        Dim generated = service.URLGenerateAlias("https://example.com/one", "", StandIn.Key)
        Assert.True(generated.wasSuccessful, generated.Message)
        Assert.NotEqual(custom.aliasID, generated.aliasID)
        Assert.Equal("http://localhost:8088/" & generated.aliasID, generated.aliasURL)
    End Sub

    <Fact>
    Public Sub ShortensForSignedInUser()
        Dim service As New Service()
        Dim session = Guid.NewGuid().ToString()
        Dim link = service.URLGenerateMyAlias("https://example.com/mine", session, StandIn.Key)
        Assert.True(link.wasSuccessful, link.Message)
        Assert.Equal(session, service.URLGetAliasDetails(link.aliasID, StandIn.Key).GUID)
    End Sub

    <Fact>
    Public Sub ReadsAliasDetails()
        Dim service As New Service()
        Dim link = service.URLGenerateAlias("https://example.com/details", "", StandIn.Key)
        ' Both aliases share one destination and each is clicked once. TotalClicks therefore
        ' counts only this alias's click (1), while AggregateTotalClicks counts clicks on every
        ' alias with the same URL (2).
        Dim twin = service.URLGenerateAlias("https://example.com/details", "", StandIn.Key)
        StandIn.Click(link.aliasURL, "http://news.example/a", "US", "CA")
        StandIn.Click(twin.aliasURL, "http://news.example/a", "US", "CA")

        Dim details = service.URLGetAliasDetails(link.aliasID, StandIn.Key)
        ' For this operation the server reports success as the string "True" rather than as a
        ' wasSuccessful flag.
        Assert.Equal("True", details.Success)
        Assert.Equal("https://example.com/details", details.URL)
        Assert.Equal("example.com", details.Title)
        Assert.Equal(link.aliasURL, details.aliasURL)
        Assert.Equal("URL", details.AliasType)
        Assert.Equal(1, details.TotalClicks)
        Assert.Equal(2, details.AggregateTotalClicks)
        Assert.Equal(0, details.CommentCount)
    End Sub

    <Fact>
    Public Sub AddsCommentAndTweetsItWhenAsked()
        Dim service As New Service()
        Dim session = Guid.NewGuid().ToString()
        Dim link = service.URLGenerateAlias("https://example.com/talk", "", StandIn.Key)

        ' The server compares the tweet flag with "true" ignoring case, so "True" tweets; the
        ' reply ID is added to the printed tweet.
        Dim tweeted = service.Comment_Add(link.aliasID, session, "True", "worth a read", StandIn.Key, "12345")
        Assert.True(tweeted.commentAddSuccessful, tweeted.Message)
        Assert.True(tweeted.commentTwitSuccessful)
        ' "false" skips the tweet but still stores the comment, so CommentCount below counts both
        ' comments (2).
        Dim kept = service.Comment_Add(link.aliasID, session, "false", "no tweet", StandIn.Key, "")
        Assert.True(kept.commentAddSuccessful, kept.Message)
        Assert.False(kept.commentTwitSuccessful)
        Assert.Equal(2, service.URLGetAliasDetails(link.aliasID, StandIn.Key).CommentCount)
    End Sub

    <Fact>
    Public Sub AsyncCallRaisesCompletedWithResultAndUserState()
        Dim service As New Service()
        ' A fresh object checked with Assert.Same proves that the very instance passed in comes
        ' back as UserState.
        Dim state As New Object()
        Dim done As New Threading.ManualResetEventSlim()
        Dim completed As URLGenerateAliasCompletedEventArgs = Nothing
        AddHandler service.URLGenerateAliasCompleted, Sub(sender, e)
                                                          completed = e
                                                          done.Set()
                                                      End Sub
        ' This is a fixed alias, so the once-per-process rule of "j1-custom" applies here too.
        service.URLGenerateAliasAsync("https://example.com/async", "j12-async", StandIn.Key, state)

        ' Without this bounded wait, the assertions would race the background call.
        Assert.True(done.Wait(10000))
        Assert.Same(state, completed.UserState)
        Assert.Null(completed.Error)
        Assert.False(completed.Cancelled)
        Assert.Equal("j12-async", completed.Result.aliasID)
        Assert.Equal("https://example.com/async", service.URLGetAliasDetails("j12-async", StandIn.Key).URL)
    End Sub

    <Fact>
    Public Sub RefusalsAreReadBack()
        Dim service As New Service()
        ' Operate checks the API key before anything else, so a wrong key is refused whatever the
        ' URL or alias.
        Dim refused = service.URLGenerateAlias("https://example.com/", "", "wrong-key")
        Assert.False(refused.wasSuccessful)
        Assert.Equal("Invalid API key", refused.Message)

        ' URLGetAliasDetails signals failure through Success="False" plus Message, not through
        ' wasSuccessful; Operate picks the failure fields per operation.
        Dim unknown = service.URLGetAliasDetails("no-such-alias", StandIn.Key)
        Assert.Equal("False", unknown.Success)
        Assert.Equal("Unknown alias", unknown.Message)
    End Sub

    <Fact>
    Public Sub AsyncFailureSetsErrorAndResultThrows()
        Dim service As New Service()
        ' The fixture starts a LinkServer only on 8088, so a request to 8089 is expected to fail
        ' at the transport level with a WebException.
        service.Url = "http://localhost:8089/Service.asmx"
        Dim done As New Threading.ManualResetEventSlim()
        Dim completed As URLGetAliasDetailsCompletedEventArgs = Nothing
        AddHandler service.URLGetAliasDetailsCompleted, Sub(sender, e)
                                                            completed = e
                                                            done.Set()
                                                        End Sub
        service.URLGetAliasDetailsAsync("any", StandIn.Key, "failing call")

        Assert.True(done.Wait(10000))
        Assert.Equal("failing call", completed.UserState)
        Assert.IsType(Of WebException)(completed.Error)
        ' Reading Result after a failed call rethrows the stored error wrapped in
        ' TargetInvocationException, as AsyncCompletedEventArgs does.
        Assert.Throws(Of Reflection.TargetInvocationException)(Function() completed.Result)
    End Sub
End Class
