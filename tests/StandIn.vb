''' <summary>
''' Starts the stand-in service once, on the port that the library's settings name, for every
''' test of the "stand-in" collection.
''' </summary>
Public Class StandIn
    Public Const Key As String = "test-key"

    Public Sub New()
        Call New LinkServer(Key, 8088).Start()
    End Sub

    ''' <summary>A visit to a short link, from a page of the referrer, that never follows the redirect.</summary>
    Public Shared Sub Click(ByVal aliasURL As String, ByVal referrer As String, ByVal country As String, ByVal region As String)
        Dim request = CType(WebRequest.Create(aliasURL), HttpWebRequest)
        request.AllowAutoRedirect = False
        request.Referer = referrer
        request.Headers("X-Country") = country
        request.Headers("X-Region") = region
        Using response = CType(request.GetResponse(), HttpWebResponse)
            Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        End Using
    End Sub
End Class

<CollectionDefinition("stand-in")>
Public Class StandInCollection
    Implements ICollectionFixture(Of StandIn)
End Class
