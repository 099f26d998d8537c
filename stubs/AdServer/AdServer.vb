'Stand-in for the ad server (not the real service): it listens on 127.0.0.1 and answers every
'GET ...?url=<thread URL>&title=<title> with a page holding the two blocks that ModuleMain.subAds
'cuts out, <!-- Ad1 Begin -->...<!-- Ad1 End --> and <!-- Ad2 Begin -->...<!-- Ad2 End -->,
'naming the title and URL it was sent. AkaRes reaches it through http_proxy, so the request line
'may hold an absolute URL.
'Usage: mono AdServer.exe [port]   (default 8089)
Module AdServer

    Sub Main(ByVal args() As String)
        Dim intPort As Integer = If(args.Length > 0, CInt(args(0)), 8089)
        Dim listener As New TcpListener(IPAddress.Loopback, intPort)
        listener.Start()
        Console.WriteLine("AdServer stand-in on http://127.0.0.1:" & intPort & "/")
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    subAnswer(client.GetStream())
                Catch ex As IOException
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    Private Sub subAnswer(ByVal strm As NetworkStream)
        Dim reader As New StreamReader(strm, Encoding.ASCII)
        Dim strRequest As String = reader.ReadLine()
        Do While reader.ReadLine() <> ""
        Loop
        If strRequest Is Nothing Then Exit Sub
        Console.WriteLine(strRequest)

        'GET <target> HTTP/1.1
        Dim strTarget As String = strRequest.Split(" "c)(1)
        Dim strUrl As String = fncQuery(strTarget, "url")
        Dim strTitle As String = fncQuery(strTarget, "title")
        Dim strBody As String = "<html><body>" & vbCrLf &
            "<!-- Ad1 Begin --><div>Ad1: " & strTitle & " (" & strUrl & ")</div><!-- Ad1 End -->" & vbCrLf &
            "<!-- Ad2 Begin --><div>Ad2: " & strTitle & " (" & strUrl & ")</div><!-- Ad2 End -->" & vbCrLf &
            "</body></html>" & vbCrLf
        Dim bytBody() As Byte = Encoding.UTF8.GetBytes(strBody)
        Dim bytHead() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf &
            "Content-Type: text/html; charset=utf-8" & vbCrLf &
            "Content-Length: " & bytBody.Length & vbCrLf &
            "Connection: close" & vbCrLf & vbCrLf)
        strm.Write(bytHead, 0, bytHead.Length)
        strm.Write(bytBody, 0, bytBody.Length)
    End Sub

    'Returns the HTML-encoded value of one query parameter of the request target, or ""
    Private Function fncQuery(ByVal strTarget As String, ByVal strName As String) As String
        Dim intQuery As Integer = strTarget.IndexOf("?"c)
        If intQuery < 0 Then Return ""
        For Each strPair As String In strTarget.Substring(intQuery + 1).Split("&"c)
            If strPair.StartsWith(strName & "=") Then
                Return Uri.UnescapeDataString(strPair.Substring(strName.Length + 1)).Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
            End If
        Next
        Return ""
    End Function

End Module
