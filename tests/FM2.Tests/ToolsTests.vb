' The tool dialogs of FM2 as Form1 opens them: the downloader (FDTZ.exe, served by a local
' HttpListener), the packagers (FGE.exe) and the playlist rule of Dialog2.AddDownloadsToPlaylist.
Public Class ToolsTests

    Private Shared ReadOnly Root As String = Environment.GetEnvironmentVariable("FM_INSTALL")

    Private Shared Function Swf(ByVal frames As Byte) As Byte()
        Return New Byte() {&H46, &H57, &H53, 10, 13, 0, 0, 0, 0, 0, 12, frames, 0}
    End Function

    Private Shared Function Folder(ByVal name As String) As String
        Dim d As String = Root & "/tools-" & name
        IO.Directory.CreateDirectory(d)
        Return d
    End Function

    Private Shared Function Playlist(ByVal name As String, ByVal ParamArray lines() As String) As String
        Dim p As String = Root & "/Playlists/" & name & ".PLXD"
        IO.File.WriteAllLines(p, New String() {lines.Length.ToString()}.Concat(lines))
        Return p
    End Function

    Private Shared Function Made(ByVal file As String) As String
        Return Text.Encoding.GetEncoding(28591).GetString(IO.File.ReadAllBytes(file))
    End Function

    Public Sub TestDownloaderListsDownloadsAndAddsToPlaylist()
        Dim f = WindowsApplication1.My.MyProject.Forms
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim host As String = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
        probe.Stop()
        Dim http As New Net.HttpListener
        http.Prefixes.Add(host)
        http.Start()
        Dim server As New Threading.Thread(
            Sub()
                Try
                    Do
                        Dim c As Net.HttpListenerContext = http.GetContext()
                        Dim body() As Byte = If(c.Request.Url.AbsolutePath = "/m/a.swf", Swf(3),
                            Text.Encoding.ASCII.GetBytes("<html><body><embed src=""" & host & "m/a.swf""></body></html>"))
                        c.Response.OutputStream.Write(body, 0, body.Length)
                        c.Response.Close()
                    Loop
                Catch ex As Exception
                End Try
            End Sub)
        server.IsBackground = True
        server.Start()
        Try
            Dim dir As String = Folder("dl")
            Dim pl As String = Playlist("tools-dl", "old \ " & dir & "\old.swf")
            f.Form1.PlaylistsButton.Text = "tools-dl"
            f.Form1.MenuItem18.PerformClick()
            Dim d = f.Dialog2
            d.TextBox1.Text = host & "page.html"
            d.Button1.PerformClick()
            Check(WaitFor(Function() d.Button1.Enabled, 120), "FDTZ ends")
            Check(d.ListBox1.Items.Count = 1 AndAlso d.ListBox1.Items(0).ToString() = host & "m/a.swf", "the link is listed")
            d.TextBox2.Text = dir
            d.ListBox1.SetSelected(0, True)
            d.Button3.PerformClick()
            Check(IO.File.ReadAllBytes(dir & "/a.swf").SequenceEqual(Swf(3)), "the file is downloaded")
            d.Button4.PerformClick()
            f.AboutBox9.ListBox1.SelectedItem = "tools-dl"
            f.AboutBox9.Button2.PerformClick()
            Check(IO.File.ReadAllLines(pl).SequenceEqual({"2", "a \ " & dir & "\a.swf", "old \ " & dir & "\old.swf"}), "playlist: count, new item, old item")
            Check(f.Form1.ListView1.Items.Count = 2 AndAlso f.Form1.ListView1.Items(0).Tag.ToString() = dir & "\a.swf", "Form1 reloads the open playlist")
            Check(Shown.Contains("Flash Manager: 1 Item(s) is added."), "added message")
            d.Close()
            IO.File.Delete(pl)
        Finally
            http.Stop()
        End Try
    End Sub

    Public Sub TestAddDownloadsToPlaylistWithNothingChosenChangesNothing()
        Dim f = WindowsApplication1.My.MyProject.Forms
        Dim pl As String = Playlist("tools-none", "old \ /x/old.swf")
        f.AboutBox9.Close()
        f.AboutBox9.Show()
        f.AboutBox9.Button2.PerformClick()
        Check(IO.File.ReadAllLines(pl).SequenceEqual({"1", "old \ /x/old.swf"}) AndAlso Shown.Count = 0, "playlist unchanged, no message")
        IO.File.Delete(pl)
    End Sub

    Public Sub TestPackagerMakesExe()
        Dim f = WindowsApplication1.My.MyProject.Forms
        Dim dir As String = Folder("pk")
        IO.File.WriteAllBytes(dir & "/a.swf", Swf(2))
        f.Form1.MenuItem11.PerformClick()
        Dim d = f.Dialog3
        d.TextBox1.Text = dir & "/a.swf"
        d.TextBox2.Text = dir & "/a.exe"
        d.Button3.PerformClick()
        Check(WaitFor(Function() d.Button3.Enabled, 120), "FGE ends")
        Check(Made(dir & "/a.exe").Contains("a.swfb|'13'FWS"), "the file's record is packed")
        Check(Shown.Contains("Flash Manager: ' " & dir & "/a.exe ' is made."), "made message")
        d.Close()
    End Sub

    Public Sub TestScreenSaverMakerPacksPlaylistFiles()
        Dim f = WindowsApplication1.My.MyProject.Forms
        Dim dir As String = Folder("ss")
        IO.File.WriteAllBytes(dir & "/a.swf", Swf(2))
        IO.File.WriteAllBytes(dir & "/b.swf", Swf(4))
        Dim pl As String = Playlist("tools-ss", "a \ " & dir & "/a.swf", "b \ " & dir & "/b.swf")
        f.Form1.MenuItem40.PerformClick()
        Dim d = f.Dialog5
        d.Button1.PerformClick()
        f.AboutBox11.ListBox1.SelectedItem = "tools-ss"
        f.AboutBox11.ListView1.Items(0).Selected = True
        f.AboutBox11.ListView1.Items(1).Selected = True
        f.AboutBox11.Button2.PerformClick()
        Check(d.ListView1.Items.Count = 2 AndAlso d.ListView1.Items(1).SubItems(4).Text = dir & "/b.swf", "the files are listed")
        d.TextBox1.Text = dir & "/s.scr"
        d.Button3.PerformClick()
        Check(WaitFor(Function() d.Button3.Enabled, 120), "FGE ends")
        Dim s As String = Made(dir & "/s.scr")
        Check(s.IndexOf("a.swfb|'13'") > 0 AndAlso s.IndexOf("b.swfb|'13'") > s.IndexOf("a.swfb|'13'"), "both files are packed in order")
        d.Close()
        IO.File.Delete(pl)
    End Sub

    Public Sub TestGalleryMakerPacksFilesWithExtras()
        Dim f = WindowsApplication1.My.MyProject.Forms
        Dim dir As String = Folder("gal")
        IO.File.WriteAllBytes(dir & "/a.swf", Swf(2))
        IO.File.WriteAllText(dir & "/x.txt", "abc")
        Dim pl As String = Playlist("tools-gal", "a \ " & dir & "/a.swf")
        f.Form1.MenuItem54.PerformClick()
        Dim d = f.Dialog6
        d.Button1.PerformClick()
        f.AboutBox13.ListBox1.SelectedItem = "tools-gal"
        f.AboutBox13.ListView1.Items(0).Selected = True
        f.AboutBox13.Button2.PerformClick()
        Check(d.ListView1.Items.Count = 1 AndAlso d.ListView1.Items(0).Tag.ToString() = "list0" AndAlso d.ListNumber = 1, "the file and its hidden list")
        d.ListView1.Items(0).Selected = True
        Pick(dir & "/x.txt")
        d.Button6.PerformClick()
        Check(CType(d.Controls("list0"), ListBox).Items.Count = 1, "the extra file is in the item's list")
        d.TextBox1.Text = dir & "/g.exe"
        d.Button3.PerformClick()
        Check(WaitFor(Function() d.Button3.Enabled, 120), "FGE ends")
        Dim s As String = Made(dir & "/g.exe")
        Check(s.IndexOf("a.swfb|'13'FWS") > 0 AndAlso s.IndexOf("x.txtc|'3'abc") > s.IndexOf("a.swfb|'13'"), "the file and then its extra are packed")
        d.Close()
        IO.File.Delete(pl)
    End Sub
End Class
