' Form1's menu items, playlist buttons and timers, through Form1 as FM2's start shows it.
Public Class MenuTests

    Private Shared ReadOnly Root As String = Environment.GetEnvironmentVariable("FM_INSTALL")
    Private Shared ReadOnly Data As String = Root & "/Data"

    Private Shared Function F() As WindowsApplication1.Form1
        Dim f1 = WindowsApplication1.My.MyProject.Forms.Form1
        If Not f1.Visible Then f1.Show()
        Return f1
    End Function

    Private Shared Function Movie(ByVal name As String, Optional ByVal frames As Byte = 5) As String
        Dim d As String = Root & "/menutests"
        IO.Directory.CreateDirectory(d)
        IO.File.WriteAllBytes(d & "/" & name, New Byte() {&H46, &H57, &H53, 10, 13, 0, 0, 0, 0, 0, 12, frames, 0})
        Return d & "/" & name
    End Function

    Private Shared Function Folder(ByVal name As String) As String
        Dim d As String = Root & "/menutests/" & name & "-" & Guid.NewGuid().ToString("N")
        IO.Directory.CreateDirectory(d)
        Return d
    End Function

    Private Shared Function Lines(ByVal ParamArray paths() As String) As String()
        Return New String() {paths.Length.ToString()}.Concat(paths.Select(Function(p) IO.Path.GetFileNameWithoutExtension(p) & " \ " & p)).ToArray()
    End Function

    ''' <summary>Writes a playlist in the code's format and picks it from PlaylistsButton, as the user does.</summary>
    Private Shared Function OpenList(ByVal name As String, ByVal ParamArray paths() As String) As String
        Dim pl As String = Root & "/Playlists/" & name & ".PLXD"
        IO.File.WriteAllLines(pl, Lines(paths))
        Dim item As New ToolStripMenuItem(name)
        F.PlaylistsButton.DropDownItems.Insert(0, item)
        item.PerformClick()
        Check(F.PlaylistsButton.Text = name AndAlso F.ListView1.Items.Count = paths.Length, "playlist " & name & " is open")
        Return pl
    End Function

    Private Shared Sub Sel(ByVal ParamArray indices() As Integer)
        F.ListView1.SelectedIndices.Clear()
        For Each i In indices
            F.ListView1.SelectedIndices.Add(i)
        Next
        WaitFor(Function() Not F.Timer4.Enabled, 3)
    End Sub

    Private Shared Function Selected() As Integer
        Return If(F.ListView1.SelectedIndices.Count = 1, F.ListView1.SelectedIndices(0), -1)
    End Function

    Private Shared Sub Key(ByVal c As Control, ByVal k As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    ''' <summary>Names of the screenshots saved in <root>\Screenshots.</summary>
    Private Shared Function Shots() As String()
        Return IO.Directory.GetFiles(Root & "/Screenshots").Select(Function(p) IO.Path.GetFileName(p)).ToArray()
    End Function

    Public Sub TestFullScreenF1AndEscape()
        Dim f1 = F()
        GetType(Form).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f1, {New Message(), Keys.F1})
        Check(f1.FormBorderStyle = FormBorderStyle.None AndAlso Not f1.MainMenu1.MenuItems(0).Visible AndAlso Not f1.Downp.Visible AndAlso Not f1.Panel2.Visible, "F1 hides menus and panels")
        Check(IO.File.ReadAllText(Data & "/SCH2.PXD") = "1", "SCH2.PXD is 1")
        Key(f1.ListView1, Keys.Escape)
        Check(f1.FormBorderStyle = FormBorderStyle.Sizable AndAlso f1.MainMenu1.MenuItems(0).Visible AndAlso f1.Downp.Visible AndAlso f1.Panel2.Visible, "Escape restores them")
        Check(IO.File.ReadAllText(Data & "/SCH2.PXD") = "0", "SCH2.PXD is 0")
        Check(WaitFor(Function() Not f1.Timer2.Enabled, 3), "the control is laid out again once")
    End Sub

    Public Sub TestPlayAsSequence()
        OpenList("mt-seq", Movie("a.swf"), Movie("b.swf"), Movie("c.swf"))
        Sel(0)
        Check(F.MenuItem25.Checked, "checked at start")
        F.FLASHOCX.RaiseFSCommand("lo20sk493", "")
        Check(Selected() = 1 AndAlso F.FLASHOCX.Movie.EndsWith("b.swf"), "the next item plays")
        WaitFor(Function() Not F.Timer4.Enabled, 3)
        F.MenuItem25.PerformClick()
        F.FLASHOCX.RaiseFSCommand("lo20sk493", "")
        Check(Not F.MenuItem25.Checked AndAlso Selected() = 1, "off: nothing moves")
        F.MenuItem25.PerformClick()
        F.FLASHOCX.RaiseFSCommand("lo20sk493", "")
        Check(F.MenuItem25.Checked AndAlso Selected() = 2, "on again: moves")
    End Sub

    Public Sub TestScaleAndAlignNowAndNextMovie()
        Dim f1 = F()
        Check(f1.ScaleAuto.Checked, "Scale Mode shows Auto at start")
        OpenList("mt-scale", Movie("a.swf"), Movie("b.swf"))
        Sel(0)
        f1.ScaleNoScale.PerformClick()
        f1.MenuItem48.PerformClick()
        Check(f1.FLASHOCX.CtlScale = "NoScale" AndAlso f1.FLASHOCX.AlignMode = 6, "No Scale and TopRight now")
        Check(f1.ScaleNoScale.Checked AndAlso Not f1.ScaleShowAll.Checked AndAlso f1.MenuItem48.Checked AndAlso Not f1.MenuItem51.Checked, "one check each")
        Sel(1)
        Check(f1.FLASHOCX.CtlScale = "NoScale" AndAlso f1.FLASHOCX.AlignMode = 6, "and for the next movie")
        f1.MenuItem48.Checked = False
        f1.MenuItem16.PerformClick()
        Check(f1.MenuItem48.Checked, "Align Mode checks follow ChosenAlign")
        f1.ScaleAuto.PerformClick()
        f1.MenuItem56.PerformClick()
        Check(f1.FLASHOCX.CtlScale = "ShowAll" AndAlso f1.FLASHOCX.AlignMode = 0 AndAlso f1.ScaleAuto.Checked AndAlso f1.MenuItem56.Checked, "Auto now")
        f1.FLASHOCX.CtlScale = "ExactFit"
        Sel(0)
        Check(f1.FLASHOCX.CtlScale = "ShowAll" AndAlso f1.FLASHOCX.AlignMode = 0, "Auto for the next movie")
    End Sub

    Public Sub TestCopyMoveArrangeItems()
        Dim forms = WindowsApplication1.My.MyProject.Forms
        Dim a = Movie("a.swf"), b = Movie("b.swf"), c = Movie("c.swf")
        Dim dst As String = Root & "/Playlists/mt-dst.PLXD"
        IO.File.WriteAllLines(dst, {"0"})
        Dim src As String = OpenList("mt-src", a, b, c)
        Sel(0)
        F.MenuItem34.PerformClick()
        forms.AboutBox4.ListBox1.SelectedItem = "mt-dst"
        forms.AboutBox4.Button2.PerformClick()
        Check(IO.File.ReadAllLines(dst).SequenceEqual(Lines(a)), "Copy adds to the other playlist")
        Sel(1)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               forms.AboutBox4.ListBox1.SelectedItem = "mt-dst"
                               forms.AboutBox4.Button2.PerformClick()
                           End Sub
        t.Start()
        F.MenuItem35.PerformClick()
        Check(IO.File.ReadAllLines(dst).SequenceEqual(Lines(b, a)), "Move copies first")
        Check(IO.File.ReadAllLines(src).SequenceEqual(Lines(a, c)), "then takes the item out of the open playlist")
        F.MenuItem37.PerformClick()
        forms.AboutBox5.ListBox1.SelectedIndex = 1
        forms.AboutBox5.Button3.PerformClick()
        forms.AboutBox5.Button4.PerformClick()
        forms.AboutBox5.Button3.PerformClick()
        forms.AboutBox5.Button2.PerformClick()
        Check(F.ListView1.Items(0).Tag.ToString() = c AndAlso IO.File.ReadAllLines(src).SequenceEqual(Lines(c, a)), "Arrange: OK keeps the new order")
    End Sub

    Public Sub TestCopyFilesExportImport()
        Dim forms = WindowsApplication1.My.MyProject.Forms
        Dim a = Movie("a.swf", 3), b = Movie("b.swf", 4)
        Dim pl As String = OpenList("mt-io", a, b)
        Dim dir As String = Folder("copy")
        Sel(0, 1)
        Pick(dir)
        F.MenuItem58.PerformClick()
        Check(IO.File.ReadAllBytes(dir & "/a.swf").SequenceEqual(IO.File.ReadAllBytes(a)) AndAlso IO.File.Exists(dir & "/b.swf"), "Copy Files copies both files")
        Check(Shown.Contains("Flash Manager: 2 File(s) is copied."), "and says so")
        Dim saved() As String = IO.File.ReadAllLines(pl)
        F.MenuItem60.PerformClick()
        forms.aboutbox3.ListBox1.SelectedItem = "mt-io"
        Pick(dir)
        forms.aboutbox3.Button2.PerformClick()
        forms.aboutbox3.Close()
        Check(IO.File.ReadAllLines(dir & "/mt-io.PLXD").SequenceEqual(saved), "Export writes the playlist file")
        IO.File.Delete(pl)
        Pick(dir & "/mt-io.PLXD")
        F.MenuItem59.PerformClick()
        Check(IO.File.ReadAllLines(pl).SequenceEqual(saved), "Import brings it back unchanged")
    End Sub

    Public Sub TestScreenshotF2AndCounterReset()
        Dim forms = WindowsApplication1.My.MyProject.Forms
        OpenList("mt-shot", Movie("a.swf"))
        Sel(0)
        Dim n As Integer = F.ScreenshotCount + 1
        Key(F.ListView1, Keys.F2)
        Check(Shots().Contains(n & ".jpeg") AndAlso IO.File.ReadAllText(Data & "/SCH4.PXD") = n.ToString(), "F2 saves <n>.jpeg and counts on")
        F.MenuItem39.PerformClick()
        Answer = DialogResult.Yes
        forms.AboutBox7.Button3.PerformClick()
        forms.AboutBox7.Close()
        Check(F.ScreenshotCount = 0 AndAlso IO.File.ReadAllText(Data & "/SCH4.PXD") = "0", "AboutBox7 resets the counter")
        Key(F.ListView1, Keys.F2)
        Check(Shots().Contains("1.jpeg") AndAlso IO.File.ReadAllText(Data & "/SCH4.PXD") = "1", "counting starts again")
    End Sub

    Public Sub TestRunnerHandOffThroughPch()
        Dim f1 = F()
        Dim m As String = Movie("handoff.swf", 9)
        Dim pch As String = IO.Path.GetTempPath() & "FKZL2ZVASRRQWX/pch.pxd"
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(pch))
        IO.File.WriteAllText(pch, m)
        Check(WaitFor(Function() f1.FLASHOCX.Movie = m, 5), "the running window opens the path")
        Check(IO.File.ReadAllText(pch) = "" AndAlso f1.Label2.Text = "0 / 9", "pch.pxd is emptied; the frame bar shows the movie")
    End Sub

    Public Sub TestMenusOpenTheirWindows()
        Dim forms = WindowsApplication1.My.MyProject.Forms
        F.MenuItem40.PerformClick()
        F.MenuItem54.PerformClick()
        Check(forms.Dialog5.Visible AndAlso forms.Dialog6.Visible, "Screen Saver Maker and Gallery Maker open")
        forms.Dialog5.Close()
        forms.Dialog6.Close()
        F.MenuItem52.PerformClick()
        Check(Shown.Count = 1 AndAlso Shown(0).StartsWith("Flash Manager: Use this program"), "Help explains the program")
        ' The menu's own loop would block here: its Popup stops it once it names the button.
        Dim stopAt As EventHandler = Sub(s, e) Throw New OperationCanceledException(F.ContextMenu1.SourceControl.Name)
        AddHandler F.ContextMenu1.Popup, stopAt
        For Each b As Button In {F.Button4, F.Button6}
            Try
                b.PerformClick()
                Check(False, b.Name & " shows ContextMenu1")
            Catch ex As OperationCanceledException
                Check(ex.Message = b.Name, "ContextMenu1 (Add now playing file / Add files...) at " & b.Name)
            End Try
        Next
        RemoveHandler F.ContextMenu1.Popup, stopAt
    End Sub

    Public Sub TestArrowKeysWrapAndNeedASelection()
        OpenList("mt-keys", Movie("a.swf"), Movie("b.swf"))
        F.ListView1.Focus()
        Sel(1)
        Key(F.ListView1, Keys.Down)
        Check(Selected() = 0, "Down on the last item wraps to the first")
        Key(F.ListView1, Keys.Up)
        Check(Selected() = 1, "Up on the first item wraps to the last")
        F.ListView1.SelectedIndices.Clear()
        Key(F.ListView1, Keys.Down)
        Key(F.ListView1, Keys.Up)
        Check(Selected() = -1, "with no item selected the arrows do nothing")
    End Sub

    Public Sub TestSequenceGuardAndWrap()
        OpenList("mt-wrap", Movie("a.swf"), Movie("b.swf"), Movie("c.swf"))
        Sel(2)
        F.FLASHOCX.RaiseFSCommand("lo20sk493", "")
        Check(Selected() = 0, "wraps to the first item")
        F.FLASHOCX.RaiseFSCommand("lo20sk493", "")
        Check(Selected() = 0, "AdvancePending: a second command before Timer4's tick does nothing")
        Check(WaitFor(Function() Not F.Timer4.Enabled, 3), "Timer4 ticks once")
        F.FLASHOCX.RaiseFSCommand("lo20sk493", "")
        Check(Selected() = 1, "then the next command moves on")
    End Sub

    Public Sub TestCaptureGuard()
        Dim video As String = Root & "/menutests/v.flv"
        IO.File.WriteAllText(video, "")
        OpenList("mt-cap", video)
        Sel(0)
        Key(F.ListView1, Keys.F2)
        Dim n As Integer = F.ScreenshotCount
        F.FLASHOCX.RaiseFSCommand("lo20sk55", "0,0,16,8")
        F.FLASHOCX.RaiseFSCommand("lo20sk55", "0,0,16,8")
        Check(F.ScreenshotCount = n + 1 AndAlso Shots().Contains(n + 1 & ".jpeg"), "ShotTaken: one capture until F2 again")
        F.MenuItem13.PerformClick()
        Key(F.ListView1, Keys.F2)
        Check(IO.File.ReadAllText(Data & "/SCH3.PXD") = "1", "F2 on a full-screen video asks the movie to shoot")
        F.FLASHOCX.RaiseFSCommand("lo20sk497", "Shoot")
        Check(F.ScreenshotCount = n + 2 AndAlso Shots().Contains(n + 2 & ".jpeg"), "Shoot captures")
        Check(WaitFor(Function() IO.File.ReadAllText(Data & "/SCH3.PXD") = "0", 3), "Timer3 sets SCH3.PXD back")
        F.FLASHOCX.RaiseFSCommand("lo20sk49", "fullScreen")
        Check(F.FormBorderStyle = FormBorderStyle.Sizable AndAlso F.Timer3.Enabled, "the movie leaves full screen; Timer3 lays it out again")
        Check(WaitFor(Function() Not F.Timer3.Enabled, 3), "one tick")
    End Sub
End Class
