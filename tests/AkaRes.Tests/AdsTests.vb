''' <summary>
''' Runs subAds against a one-shot HttpListener on a free loopback port. It checks that the request
''' carries the thread URL and title and that both ad blocks are cut out. A second call, with no
''' server left, must empty both blocks.
''' </summary>
Public Class AdsTests

    <Fact>
    Public Sub Ads_CutsBothBlocksFromTheServersPageOrEmptiesThem()
        ' Port 0 makes the system pick a free port; stopping at once frees it for the HttpListener
        ' prefix.
        Dim tcp As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        tcp.Start()
        Dim strServer As String = "http://127.0.0.1:" & CType(tcp.LocalEndpoint, Net.IPEndPoint).Port & "/"
        tcp.Stop()
        ModuleMain.strAdsUrl = strServer & "ads.html"
        ModuleMain.strUrlThread = "http://news.example/test/read.cgi/news/1/"
        Dim strQuery As String = Nothing
        Using listener As New Net.HttpListener
            listener.Prefixes.Add(strServer)
            listener.Start()
            Dim server = Threading.Tasks.Task.Run(
                Sub()
                    Dim ctx As Net.HttpListenerContext = listener.GetContext()
                    strQuery = Uri.UnescapeDataString(ctx.Request.Url.Query)
                    ' Ad2 comes before Ad1 inside other text, so each block must be found by its
                    ' own markers, not by position.
                    Dim bytPage() As Byte = Encoding.UTF8.GetBytes("<p>x<!-- Ad2 Begin -->B<!-- Ad2 End -->y<!-- Ad1 Begin -->A<!-- Ad1 End --></p>")
                    ctx.Response.OutputStream.Write(bytPage, 0, bytPage.Length)
                    ctx.Response.Close()
                End Sub)
            ModuleMain.subAds("スレ")
            server.Wait()
        End Using

        Assert.Equal("?url=http://news.example/test/read.cgi/news/1/&title=スレ", strQuery)
        Assert.Equal("<!-- Ad1 Begin -->A<!-- Ad1 End -->", ModuleMain.strHtmlAd1)
        Assert.Equal("<!-- Ad2 Begin -->B<!-- Ad2 End -->", ModuleMain.strHtmlAd2)

        ' The listener is disposed, so nothing answers; the earlier blocks must not survive.
        ModuleMain.subAds("スレ")
        Assert.Equal("", ModuleMain.strHtmlAd1)
        Assert.Equal("", ModuleMain.strHtmlAd2)
    End Sub

End Class
