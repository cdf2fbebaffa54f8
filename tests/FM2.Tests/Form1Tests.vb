' FM2's main window as its start joins it: opening movies and videos, the frame bar, the
' playlists and their files, the Temporary Internet Files Searcher and the About box.
Public Class Form1Tests

    Private Shared ReadOnly Root As String = Environment.GetEnvironmentVariable("FM_INSTALL")
    Private Shared ReadOnly Flags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance

    Private Shared Function F1() As WindowsApplication1.Form1
        Dim f = WindowsApplication1.My.MyProject.Forms.Form1
        If Not f.Visible Then f.Show()
        Return f
    End Function

    ''' <summary>A new Form1 whose start sees the one argument given, as "mono FM2.exe arg".</summary>
    Private Shared Function Started(ByVal arg As String) As WindowsApplication1.Form1
        Dim app = WindowsApplication1.My.MyProject.Application
        Dim cmd = GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Flags)
        Dim was = app.CommandLineArgs
        cmd.SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)({arg}), Nothing)
        Dim f As New WindowsApplication1.Form1
        Try
            f.Show()
        Finally
            cmd.SetValue(app, was, Nothing)
        End Try
        Return f
    End Function

    Private Shared Function Folder() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "fm2form1-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    Private Shared Function Swf(ByVal file As String, ByVal frames As Byte) As String
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllBytes(file, New Byte() {&H46, &H57, &H53, 10, 13, 0, 0, 0, 0, 0, 12, frames, 0})
        Return file
    End Function

    Private Shared Function Pl(ByVal name As String) As String
        Return Root & "/Playlists/" & name & ".PLXD"
    End Function

    ''' <summary>A path as Mono keeps it after the code's "\" joins (folder\/name), in plain form.</summary>
    Private Shared Function N(ByVal path As String) As String
        Return path.Replace("\/", "/")
    End Function

    Private Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, Flags).Invoke(target, {e})
    End Sub

    Private Shared Sub SelectPlaylist(ByVal f As WindowsApplication1.Form1, ByVal name As String)
        Dim item As ToolStripItem = f.PlaylistsButton.DropDownItems.Cast(Of ToolStripItem)().FirstOrDefault(Function(i) i.Text = name)
        Raise(f.PlaylistsButton, "OnDropDownItemClicked", New ToolStripItemClickedEventArgs(If(item, New ToolStripMenuItem(name))))
    End Sub

    ''' <summary>Opens the playlist drop-down and clicks one of its rows, as the user does.</summary>
    Private Shared Sub Choose(ByVal f As WindowsApplication1.Form1, ByVal text As String)
        f.PlaylistsButton.ShowDropDown()
        Dim row As ToolStripItem = f.PlaylistsButton.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = text)
        Dim at As New MouseEventArgs(MouseButtons.Left, 1, row.Bounds.X + 5, row.Bounds.Y + 5, 0)
        For Each m As String In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
            Raise(f.PlaylistsButton.DropDown, m, at)
        Next
    End Sub

    Public Sub TestOpenSwfFromCommandLineAndFileOpenThenPlayPauseStopSeek()
        Dim dir As String = Folder()
        Dim f = Started("|z" & Swf(dir & "/m.swf", 30))
        Try
            Check(f.Label2.Text = "0 / 30" AndAlso f.TrackBar1.Maximum = 30 AndAlso f.Downp.Visible, "the frame bar shows 0 / 30")
            Raise(f.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(f.ToolBarButton2))
            Check(Not f.FLASHOCX.Playing, "Pause stops the movie")
            Raise(f.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(f.ToolBarButton1))
            Check(WaitFor(Function() f.FLASHOCX.CurrentFrame > 0 AndAlso f.Label2.Text.EndsWith(" / 30") AndAlso Not f.Label2.Text.StartsWith("0 ")), "Play moves the frame and the bar follows")
            Raise(f.ToolBar1, "OnButtonClick", New ToolBarButtonClickEventArgs(f.ToolBarButton3))
            Check(f.FLASHOCX.CurrentFrame = 0 AndAlso f.Label2.Text = "0 / 30" AndAlso Not f.FLASHOCX.Playing, "Stop goes back to frame 0")
            f.TrackBar1.Value = 12
            Raise(f.TrackBar1, "OnScroll", EventArgs.Empty)
            Check(f.FLASHOCX.CurrentFrame = 12 AndAlso f.Label2.Text = "12 / 30", "the track bar moves the frame")
            Pick(Swf(dir & "/n.swf", 7))
            f.MenuItem4.PerformClick()
            Check(f.FLASHOCX.Movie = dir & "/n.swf" AndAlso f.Label2.Text = "0 / 7" AndAlso f.TrackBar1.Maximum = 7, "File > Open loads the movie: 0 / 7")
        Finally
            f.Dispose()
        End Try
    End Sub

    Public Sub TestOpenVideoWritesPchAndHidesFrameBar()
        ' Extensions in capitals are videos too, from the start and from File > Open.
        Dim video As String = Folder() & "/clip.FLV"
        IO.File.WriteAllText(video, "FLV")
        Dim f = Started("|z" & video)
        Try
            Dim ap As String = WindowsApplication1.My.MyProject.Application.Info.DirectoryPath
            Check(IO.File.ReadAllText(ap & "/PCH.PXD") = video, "PCH.PXD holds the video's path")
            Check(Not f.Downp.Visible AndAlso f.FLASHOCX.Movie = ap & "\ef3.swf" AndAlso Not f.MenuItem14.Enabled, "the video player movie plays, the frame bar is hidden")
            Dim other As String = Path.GetDirectoryName(video) & "/other.F4V"
            IO.File.WriteAllText(other, "FLV")
            Pick(other)
            f.MenuItem4.PerformClick()
            Check(IO.File.ReadAllText(ap & "/PCH.PXD") = other AndAlso f.FLASHOCX.Movie = ap & "\ef3.swf", "File > Open plays it through the video player movie")
        Finally
            f.Dispose()
        End Try
    End Sub

    Public Sub TestPlaylistCreateSelectAddNowPlayingAndDeleteSelected()
        Dim f = F1()
        Dim dir As String = Folder()
        Dim a As String = Swf(dir & "/a.swf", 5), b As String = dir & "/b.flv"
        IO.File.WriteAllText(b, "FLV")
        Dim name As String = "pl" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Choose(f, "Create a new playlist...")
        Dim add = WindowsApplication1.My.MyProject.Forms.AboutBox2
        add.TextBox1.Text = name
        add.Button2.PerformClick()
        Check(IO.File.Exists(Pl(name)) AndAlso f.PlaylistsButton.DropDownItems.Cast(Of ToolStripItem)().Any(Function(i) i.Text = name), "the new playlist is a file and a menu entry")
        SelectPlaylist(f, name)
        Check(f.PlaylistsButton.Text = name AndAlso f.ListView1.Items.Count = 0, "the empty playlist is open")
        Pick("""" & a & """ """ & b & """")
        f.MenuItem24.PerformClick()
        Check(IO.File.ReadAllLines(Pl(name)).SequenceEqual({"2", "a \ " & a, "b \ " & b}), "Add files writes count and name \ path lines")
        f.ListView1.Items(0).Selected = True
        Check(WaitFor(Function() f.FLASHOCX.Movie = a), "selecting an item plays it")
        f.MenuItem23.PerformClick()
        Check(IO.File.ReadAllLines(Pl(name)).SequenceEqual({"3", "a \ " & a, "b \ " & b, "a \ " & a}), "the now playing file is added")
        f.ListView1.Items(0).Selected = True
        f.ListView1.Items(1).Selected = True
        Answer = DialogResult.OK
        f.Button5.PerformClick()
        Check(IO.File.ReadAllLines(Pl(name)).SequenceEqual({"1", "a \ " & a}) AndAlso f.ListView1.Items.Count = 1, "Delete selected rewrites the playlist")
    End Sub

    Public Sub TestPlaylistDeleteAndImport()
        Dim f = F1()
        Dim name As String = "imp" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim src As String = Folder() & "/" & name & ".PLXD"
        IO.File.WriteAllLines(src, {"1", "x \ /nowhere/x.swf"})
        Pick(src)
        f.MenuItem59.PerformClick()
        Check(IO.File.ReadAllText(Pl(name)) = IO.File.ReadAllText(src), "Import copies the playlist file")
        Check(Shown.Contains("Flash Manager: One playlist was imported.") AndAlso f.PlaylistsButton.DropDownItems.Cast(Of ToolStripItem)().Any(Function(i) i.Text = name), "the imported playlist is in the menu")
        SelectPlaylist(f, name)
        Choose(f, "Delete a playlist...")
        Dim del = WindowsApplication1.My.MyProject.Forms.AboutBox15
        del.ListBox1.SelectedItem = name
        Answer = DialogResult.Yes
        del.Button2.PerformClick()
        del.Close()
        Check(Not IO.File.Exists(Pl(name)) AndAlso f.PlaylistsButton.Text = "Select A Playlist" AndAlso f.ListView1.Items.Count = 0, "the deleted open playlist is closed")
        Check(Not f.PlaylistsButton.DropDownItems.Cast(Of ToolStripItem)().Any(Function(i) i.Text = name), "and leaves the menu")
    End Sub

    Public Sub TestPlaylistFileRules()
        Dim f = F1()
        Dim dir As String = Folder()
        Dim a As String = Swf(dir & "/a.swf", 4)
        Dim name As String = "rules" & Guid.NewGuid().ToString("N").Substring(0, 6)
        IO.File.WriteAllLines(Pl(name), {"2", "my clip \ " & a, "gone \ " & dir & "/gone.swf", "extra \ " & a})
        SelectPlaylist(f, name)
        Check(f.ListView1.Items.Count = 2, "only as many items as the count line says")
        Dim first = f.ListView1.Items(0)
        Check(first.Text = "my clip" AndAlso first.Tag = a AndAlso first.SubItems(1).Text = ".swf", "name and path split at "" \ """)
        f.ListView1.Items(1).Selected = True
        Check(WaitFor(Function() Shown.Any(Function(s) s.StartsWith("Flash Manager: Error in loading ' gone.swf ' ."))), "a missing file is reported")
        Check(f.FLASHOCX.Movie = "a", "and nothing is played")
        IO.File.Delete(Pl(name))
        SelectPlaylist(f, name)
        Check(f.PlaylistsButton.Text = name AndAlso f.ListView1.Items.Count = 0, "a missing playlist file opens empty")
    End Sub

    Public Sub TestTemporaryInternetFilesSearcherViewAndAddToPlaylist()
        Dim f = F1()
        Dim cache As String = Folder()
        Dim a As String = Swf(cache & "/site/deep/a.swf", 5)
        IO.File.WriteAllText(cache & "/b.FLV", "FLV")
        IO.File.WriteAllText(cache & "/c.txt", "")
        Environment.SetEnvironmentVariable("XDG_CACHE_HOME", cache)
        Dim name As String = "cache" & Guid.NewGuid().ToString("N").Substring(0, 6)
        IO.File.WriteAllLines(Pl(name), {"1", "old \ /x/old.swf"})
        f.MenuItem12.PerformClick()
        Dim d = WindowsApplication1.My.MyProject.Forms.Dialog4
        Try
            d.Button1.PerformClick()
            Check(Shown.Contains("Flash Manager: Search Completed."), "the search ends")
            Dim found = d.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) N(i.SubItems(4).Text)).OrderBy(Function(s) s).ToList()
            Check(found.SequenceEqual({cache & "/b.FLV", a}.OrderBy(Function(s) s)), "the flash files under the cache folder are listed")
            Dim item = d.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) N(i.SubItems(4).Text) = a)
            item.Selected = True
            d.ListView1.FocusedItem = item
            d.Button7.PerformClick()
            Check(d.Panel1.Visible AndAlso N(d.AxShockwaveFlash1.Movie) = a AndAlso d.AxShockwaveFlash1.TotalFrames = 5, "View previews the movie")
            d.Button4.PerformClick()
            Dim box = WindowsApplication1.My.MyProject.Forms.AboutBox8
            box.ListBox1.SelectedItem = name
            box.Button2.PerformClick()
            Check(IO.File.ReadAllLines(Pl(name)).Select(Function(l) N(l)).SequenceEqual({"2", "a \ " & a, "old \ /x/old.swf"}), "Add to a playlist writes through AboutBox8")
            ' Copy... of a file that is gone shows the error and the count of files copied.
            IO.File.Delete(cache & "/b.FLV")
            d.ListView1.SelectedIndices.Clear()
            d.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "b.FLV").Selected = True
            Pick(Folder())
            d.Button8.PerformClick()
            Check(Shown.Where(Function(s) s.Contains("b.FLV")).Count() = 1 AndAlso Shown.Last() = "Flash Manager: 0 File(s) is copied.", "copy of a missing file: " & String.Join(" | ", Shown))
        Finally
            d.Close()
        End Try
    End Sub

    Public Sub TestAboutBox()
        Dim f = F1()
        f.MenuItem22.PerformClick()
        Dim box = WindowsApplication1.My.MyProject.Forms.AboutBox1
        Check(box.Visible AndAlso box.Label1.Text = "Flash Manager 2.0", "More > About shows the About box")
        box.Button1.PerformClick()
        Check(WaitFor(Function() Not box.Visible), "Close closes it")
    End Sub

End Class
