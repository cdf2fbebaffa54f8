' FDTZ started as FM2's downloader starts it, on a page served from this machine.
Public Class FDTZTests
    Private Const Page As String = "<html><body>" & vbLf &
        "<embed src=/top/z.swf?a=1>" & vbLf &
        "<embed src=""/movies/a.swf?autoplay=1"">" & vbLf &
        "<a href='../up/b.flv'>b</a>" & vbLf &
        "<param value=""movie=http://cdn.example/c.swf&amp;q=1"">" & vbLf &
        "<a href=""d.f4v"">d</a> <a href=""/movies/a.swf"">again</a>" & vbLf &
        "<a href=""https://sec.example/h.swf"">secure</a> <a href=""//cdn.example/i.flv"">same scheme</a>" & vbLf &
        "<a href=""http%3A%2F%2Fesc.example%2Fe%2Df.swf"">escaped</a>" & vbLf &
        "<script>var s = ""http:\/\/cdn.example\/g.flv"";</script></body></html>"

    Private Shared Function RunOn(ByVal flag As String, ByVal port As Integer) As String()
        Dim server As New Net.HttpListener
        server.Prefixes.Add("http://127.0.0.1:" & port & "/")
        server.Start()
        server.BeginGetContext(Sub(result)
                                   Dim context As Net.HttpListenerContext = server.EndGetContext(result)
                                   Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(Page)
                                   context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                                   context.Response.Close()
                               End Sub, Nothing)
        Try
            Dim fdtz As Process = Process.Start("mono", "FDTZ.exe ""http://127.0.0.1:" & port & "/site/page.html|" & flag & """")
            Check(fdtz.WaitForExit(30000), "FDTZ ends after the scan")
        Finally
            server.Close()
        End Try
        Return File.ReadAllLines("FDTZ2.PXD")
    End Function

    Public Sub TestWritesTheFlashLinksOfAPage()
        Dim port As Integer = New Random().Next(20000, 40000)
        Dim site As String = "http://127.0.0.1:" & port
        ' Links with no quote before them, secure and same-scheme links, and links relative to
        ' the page's folder (/site/) are written as full addresses, with the page's port.
        Dim expected() As String = {site & "/movies/a.swf", "https://sec.example/h.swf", "http://esc.example/e-f.swf", "http://cdn.example/c.swf",
                                    site & "/top/z.swf", "http://cdn.example/i.flv", "http://cdn.example/g.flv", site & "/up/b.flv", site & "/site/d.f4v"}
        Dim links() As String = RunOn("0", port)
        Check(links.SequenceEqual(expected), "links: " & String.Join(" | ", links))
        ' The rendered body is scanned with the source: what both hold is written once.
        links = RunOn("1", port)
        Check(links.SequenceEqual(expected), "links with the body: " & String.Join(" | ", links))
    End Sub

    Public Sub TestPageThatCannotBeLoadedGivesAnEmptyList()
        Dim closed As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        closed.Start()
        Dim port As Integer = CType(closed.LocalEndpoint, Net.IPEndPoint).Port
        closed.Stop()
        Dim fdtz As Process = Process.Start("mono", "FDTZ.exe ""http://127.0.0.1:" & port & "/page.html|0""")
        Check(fdtz.WaitForExit(30000), "FDTZ ends by itself on a refused address")
        Check(File.ReadAllText("FDTZ2.PXD") = "", "and leaves an empty list")
    End Sub

    Public Sub TestEndsAtOnceWithoutAnAddress()
        File.WriteAllText("FDTZ2.PXD", "old")
        Dim fdtz As Process = Process.Start("mono", "FDTZ.exe")
        Check(fdtz.WaitForExit(15000), "FDTZ ends")
        Check(Not File.Exists("FDTZ2.PXD"), "the old result is removed")
    End Sub
End Class
