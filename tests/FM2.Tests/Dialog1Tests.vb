' Computer Drives Searcher (Dialog1) as Form1's Tools menu opens it: CLZA2.exe searches, the list
' shows what it found, and View, Copy... and Add to a playlist... work on the list.
Public Class Dialog1Tests

    Private Shared Function Tree() As String
        Dim root As String = Path.Combine(Path.GetTempPath(), "d1 " & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(root & "/s/t")
        File.WriteAllBytes(root & "/a.SWF", New Byte() {&H46, &H57, &H53, 10, 13, 0, 0, 0, 0, 0, 12, 3, 0})
        File.WriteAllBytes(root & "/s/b.flv", New Byte(1534) {})
        File.WriteAllBytes(root & "/s/t/c.F4v", New Byte(1999999) {})
        File.WriteAllText(root & "/s/d.txt", "x")
        File.WriteAllText(root & "/s/t/swf", "x")
        Return root
    End Function

    Private Shared Function Search(ByVal d As WindowsApplication1.Dialog1) As String()
        d.Button1.PerformClick()
        Check(WaitFor(Function() Shown.Contains("Flash Manager: Search Completed."), 120), "search completes")
        Return d.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(2).Text & " " & i.SubItems(4).Text).ToArray()
    End Function

    Public Sub TestFolderSearchThenViewCopyAndAddToPlaylist()
        Dim f = WindowsApplication1.My.MyProject.Forms
        Dim root As String = Tree()
        ' A file over 2 GB (sparse, no disk taken) is listed with its size in MB.
        Using big As New FileStream(root & "/s/big.swf", FileMode.Create)
            big.SetLength(3L * 1024 * 1024 * 1024)
        End Using
        f.Form1.MenuItem19.PerformClick()
        Dim d = f.Dialog1
        d.RadioButton2.Checked = True
        d.TextBox1.Text = root
        Dim rows As String() = Search(d)
        Dim want As String() = {".SWF 13 Bytes " & root & "/a.SWF", ".flv 1.49 KB " & root & "/s/b.flv", ".F4v 1.90 MB " & root & "/s/t/c.F4v", ".swf 3072 MB " & root & "/s/big.swf"}
        Check(rows.Length = 4 AndAlso want.All(Function(w) rows.Contains(w)), "rows: " & String.Join(" | ", rows))
        Check(Not File.Exists(Application.StartupPath & "/CLZA2.PXD"), "result file removed")
        Dim a As ListViewItem = d.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "a.SWF")
        Dim b As ListViewItem = d.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "b.flv")
        b.Selected = True
        d.ListView1.FocusedItem = b
        d.Button7.PerformClick()
        Check(d.AxShockwaveFlash1.Movie.EndsWith("EXLPA.swf?VURL=" & root & "/s/b.flv"), "View plays a video in the video player movie")
        a.Selected = True
        d.ListView1.FocusedItem = a
        d.Button7.PerformClick()
        Check(d.Panel1.Visible AndAlso d.AxShockwaveFlash1.Movie = root & "/a.SWF" AndAlso d.AxShockwaveFlash1.TotalFrames = 3, "View previews the movie")
        Directory.CreateDirectory(root & "/to")
        Pick(root & "/to")
        d.Button8.PerformClick()
        Check(File.Exists(root & "/to/a.SWF") AndAlso File.Exists(root & "/to/b.flv") AndAlso Shown.Last() = "Flash Manager: 2 File(s) is copied.", "Copy copies the selected files")
        Dim pl As String = Application.StartupPath & "/../Playlists/d1.PLXD"
        File.WriteAllLines(pl, {"1", "old \ /x/old.swf"})
        d.Button4.PerformClick()
        f.AboutBox8.ListBox1.SelectedItem = "d1"
        f.AboutBox8.Button2.PerformClick()
        Check(File.ReadAllLines(pl).Length = 4 AndAlso File.ReadAllLines(pl)(3) = "old \ /x/old.swf", "two items added before the old one")
        File.Delete(pl)
        d.Close()
        Directory.Delete(root, True)
    End Sub

    Public Sub TestDriveChoicesSearchReadyRoots()
        Dim f = WindowsApplication1.My.MyProject.Forms
        Dim root As String = Tree()
        f.Form1.MenuItem19.PerformClick()
        Dim d = f.Dialog1
        For Each choice As Integer In {0, 1}
            Shown.Clear()
            d.Button10.PerformClick()
            d.ComboBox1.SelectedIndex = choice
            Dim rows As String() = Search(d)
            Check(rows.Contains(".flv 1.49 KB " & root & "/s/b.flv") AndAlso rows.Count(Function(r) r.Contains(root)) = 3, "choice " & choice & ": " & rows.Length & " rows")
        Next
        d.Close()
        Directory.Delete(root, True)
    End Sub
End Class
