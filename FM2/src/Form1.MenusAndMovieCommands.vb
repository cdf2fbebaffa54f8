' Handles the main form's menu commands, its playlist list and the events that the embedded Flash
' control FLASHOCX sends. Opening a file does one of two things: it loads a .swf straight into
' FLASHOCX, or it loads ef3.swf and writes the chosen video's path to PCH.PXD, and the
' add-to-playlist command reads that path back. Playlists are .PLXD text files in the Playlists
' folder under the parent of the application directory. Each one holds a count line followed by
' one "name \ path" line per item. MenuItem23_Click writes that format, and the drop-down handler,
' ReloadPlaylist and AppendOpenPlaylist all parse it the same way. Movie FSCommand events toggle
' full screen, take screenshots and advance the list selection, sharing FullScreen, ShotTaken and
' ScreenshotCount with the menu handlers and copying some of that state into .PXD files.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, the "lo20sk493" movie command moves the list selection to the next item.
    ''' </summary>
    Dim PlayAsSequence As Boolean = True
    ''' <summary>
    ''' Guards the "lo20sk493" advance. At 0 it lets the advance run once, after which it is 1.
    ''' </summary>
    Dim AdvancePending As Integer

    ''' <summary>
    ''' Its check mark follows RightP's width: checked at 193 (expanded) and unchecked at 5
    ''' (collapsed).
    ''' </summary>
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' MenuItem21, MenuItem30 and MenuItem32 form a three-way quality choice, and the caption of
    ''' the clicked one becomes FLASHOCX.Quality2.
    ''' </summary>
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Its check mark matches the "true" or "false" text it writes to SCH.PXD.
    ''' </summary>
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Adds the movie now playing to the open playlist, then rewrites the whole .PLXD file from the
    ''' list view so the file matches the list.
    ''' </summary>
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        ' The button shows "Select A Playlist" until the drop-down handler replaces it with a
        ' chosen PlaylistName.
        If PlaylistsButton.Text <> "Select A Playlist" Then
            Try
                Dim item As New ListViewItem
                If IsFLV = False Then
                    ' The name drops the extension. For example, "intro.swf" becomes "intro",
                    ' and ".swf" goes in the second column.
                    item.Text = IO.Path.GetFileNameWithoutExtension(FLASHOCX.Movie)
                    item.Tag = FLASHOCX.Movie
                    item.SubItems.Add(FileIO.FileSystem.GetFileInfo(FLASHOCX.Movie).Extension)
                Else
                    ' In video mode FLASHOCX holds ef3.swf, so the real file path is read back
                    ' from PCH.PXD, where MenuItem4_Click stored it.
                    Dim p As String = FileIO.FileSystem.ReadAllText(AP & "\PCH.PXD")
                    item.Text = IO.Path.GetFileNameWithoutExtension(p)
                    item.Tag = p
                    item.SubItems.Add(FileIO.FileSystem.GetFileInfo(p).Extension)
                End If
                ' The item joins the list before the file is written, so the count written below
                ' already includes it.
                ListView1.Items.Add(item)
                ' Deleting the file first means the two Append opens below build it from scratch
                ' instead of adding to old contents.
                If FileIO.FileSystem.FileExists(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & PlaylistName & ".PLXD") = True Then
                    Kill(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & PlaylistName & ".PLXD")
                End If
                FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & PlaylistName & ".PLXD", OpenMode.Append, , )
                ' The first line is the item count that the readers use as their loop bound. For
                ' example, three items give "3" followed by three entry lines.
                PrintLine(1, ListView1.Items.Count.ToString())
                FileClose(1)
                FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & PlaylistName & ".PLXD", OpenMode.Append, , )
                Dim i As Integer
                For i = 0 To ListView1.Items.Count - 1 Step 1
                    ' Each entry is "name \ path", and the readers split at the first " \ ". For
                    ' example, "intro \ C:\movies\intro.swf".
                    PrintLine(1, ListView1.Items(i).Text + " \ " + ListView1.Items(i).Tag)
                Next i
                FileClose(1)
            Catch ex As Exception
                ' A failed write closes the file and shows its own error.
                FileClose(1)
                ' An empty Movie means nothing was loaded, so the catch reports that instead of
                ' the exception text.
                If FLASHOCX.Movie <> "" Then
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Flash Manager")
                Else
                    MsgBox("There is no movie loaded.", MsgBoxStyle.Information, "Flash Manager")
                End If
            End Try
        Else
            MsgBox("Please select a playlist.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        If PlaylistsButton.Text <> "Select A Playlist" Then
            AddFiles()
        Else
            MsgBox("Please select a playlist.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    ''' <summary>
    ''' Opens one Flash file and switches the control and menus between video mode (.flv, .f4v) and
    ''' movie mode (everything else).
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Try
            Dim openDialog As New OpenFileDialog()
            openDialog.Filter = "Flash Files (*.swf;*.flv;*.f4v) | *.swf;*.flv;*.f4v|ShockWave Flash file (*.swf)|*.swf|Flash Video (*.flv;*.f4v)|*.flv;*.f4v"
            openDialog.Multiselect = False
            If openDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' Clearing the selection stops the list from showing a playlist item as current
                ' while the chosen file plays.
                ListView1.SelectedIndices.Clear()
                ' The comparison ignores case. ".flv" and ".f4v" take the video branch, and any
                ' other file is loaded directly as a movie.
                If FileIO.FileSystem.GetFileInfo(openDialog.FileName).Extension.ToLower() = ".flv" Or FileIO.FileSystem.GetFileInfo(openDialog.FileName).Extension.ToLower() = ".f4v" Then
                    FLASHOCX.AllowFullScreen = "true"
                    IsFLV = True
                    ' ef3.swf is loaded only when it isn't already the movie. The video path
                    ' itself goes to PCH.PXD below.
                    If FLASHOCX.Movie <> AP & "\ef3.swf" Then
                        FLASHOCX.Movie = "A"
                        FLASHOCX.BackgroundColor = 0
                        FLASHOCX.Movie = AP & "\ef3.swf"
                    End If
                    ' MenuItem14 and MenuItem16 are disabled for video files and enabled again in
                    ' the other branch.
                    MenuItem14.Enabled = False
                    MenuItem16.Enabled = False
                    If FLASHOCX.Menu = True Then FLASHOCX.Menu = False
                    Downp.Visible = False
                    ' The False argument overwrites PCH.PXD, so it holds only the latest video
                    ' path.
                    FileIO.FileSystem.WriteAllText(AP & "\PCH.PXD", openDialog.FileName, False)
                Else
                    FLASHOCX.Movie = "X"
                    IsFLV = False
                    MenuItem14.Enabled = True
                    MenuItem16.Enabled = True
                    FLASHOCX.Menu = True
                    FLASHOCX.BGColor = -1
                    FLASHOCX.AllowFullScreen = "false"
                    FLASHOCX.ScaleMode = 0
                    FLASHOCX.AlignMode = 0
                    ' Downp shows only in the bordered window. In borderless full screen it stays
                    ' hidden.
                    If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                        Downp.Visible = False
                    Else
                        Downp.Visible = True
                    End If
                    FLASHOCX.Movie = openDialog.FileName
                    ' The seek bar's range equals the movie's frame count, so TrackBar1_Scroll can
                    ' pass its value straight to GotoFrame.
                    TrackBar1.Maximum = FLASHOCX.TotalFrames
                    Label2.Text = FLASHOCX.CurrentFrame().ToString & " / " & FLASHOCX.TotalFrames.ToString
                End If
                ' Errors from Play are ignored here, so they never reach the outer message box.
                Try
                    FLASHOCX.Play()
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Flash Manager")
        End Try
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        MsgBox("Click the right mouse button on the movie then select ' Print... ' .", MsgBoxStyle.Information, "Flash Manager")
    End Sub

    ''' <summary>
    ''' Enters full screen only from the sizable window. It keeps FullScreen and SCH2.PXD in step with the
    ''' toggle in FLASHOCX_FSCommand.
    ''' </summary>
    Private Sub MenuItem13_Click() Handles MenuItem13.Click
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
            FileIO.FileSystem.WriteAllText(AP & "\SCH2.PXD", "1", False)
            FullScreen = 1
            Me.Focus()
            Dim i As Integer
            ' Hides every top-level menu. The exit paths show them all again with the same loop.
            For i = 0 To MainMenu1.MenuItems.Count - 1 Step 1
                MainMenu1.MenuItems(i).Visible = False
            Next i
            RightP.Dock = DockStyle.None
            RightP.SendToBack()
            Downp.Visible = False
            Panel2.Visible = False
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            ' Going through Normal before Maximized makes the maximize apply with the new
            ' borderless style even if the window was already maximized.
            Me.WindowState = Windows.Forms.FormWindowState.Normal
            Me.WindowState = Windows.Forms.FormWindowState.Maximized
        End If
    End Sub

    ''' <summary>
    ''' Undoes full screen by showing the menus, RightP and Panel2, restoring the sizable border and
    ''' starting Timer2. Unlike the FSCommand exit branch, it leaves RightP's docking unchanged.
    ''' </summary>
    Private Sub MenuItem26_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Leaving full screen resets FullScreen and SCH2.PXD together.
        FileIO.FileSystem.WriteAllText(AP & "\SCH2.PXD", "0", False)
        FullScreen = 0
        Me.Focus()
        Dim i As Integer
        For i = 0 To MainMenu1.MenuItems.Count - 1 Step 1
            MainMenu1.MenuItems(i).Visible = True
        Next i
        RightP.Visible = True
        Panel2.Visible = True
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        Me.WindowState = Windows.Forms.FormWindowState.Normal
        Timer2.Enabled = True
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ' Closing first means Show opens a fresh default instance of Dialog3 rather than just
        ' raising one that is already open.
        Dialog3.Close()
        Dialog3.Show()
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        AboutBox1.Show()
    End Sub

    ''' <summary>
    ''' Clicking the strip toggles RightP between 5 pixels and 193 pixels, and the pan cursor and
    ''' MenuItem28's check mark follow. A width below 5 matches neither branch, so nothing changes.
    ''' </summary>
    Private Sub Panel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel1.Click
        If RightP.Width > 5 Then
            RightP.Width = 5
            Panel1.Cursor = System.Windows.Forms.Cursors.PanWest()
            MenuItem28.Checked = False
        ElseIf RightP.Width = 5 Then
            RightP.Width = 193
            MenuItem28.Checked = True
            Panel1.Cursor = System.Windows.Forms.Cursors.PanEast()
        End If
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        ' The direction comes from the check mark, not the width. Panel1_Click keeps the mark
        ' matched to the width.
        If MenuItem28.Checked = True Then
            RightP.Width = 5
            MenuItem28.Checked = False
            Panel1.Cursor = System.Windows.Forms.Cursors.PanWest()
        Else
            RightP.Width = 193
            MenuItem28.Checked = True
            Panel1.Cursor = System.Windows.Forms.Cursors.PanEast()

        End If
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dialog1.Close()
        Dialog1.Show()
        ' The caption is set after Show, so it overrides whatever title the fresh instance opened
        ' with.
        Dialog1.Text = "Computer Drives Searcher"
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dialog4.Close()
        Dialog4.Show()
        Dialog4.Text = "Temporary Internet Files Searcher"
    End Sub

    ''' <summary>
    ''' Clears the shared Seeking flag when the user lets go of the seek bar.
    ''' </summary>
    Private Sub TrackBar1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseUp
        Seeking = False
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        Try
            ' Seeks only when a movie path is set. Errors from GotoFrame are ignored, so dragging
            ' never shows a message.
            If FLASHOCX.Movie <> "" Then
                FLASHOCX.GotoFrame(TrackBar1.Value)
                Label2.Text = FLASHOCX.CurrentFrame().ToString() + " / " + FLASHOCX.TotalFrames.ToString()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dialog2.Close()
        Dialog2.Show()
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        If ListView1.SelectedItems.Count <> 0 Then
            ' Opens the folder that holds each selected item's file, using the path kept in its
            ' Tag. Process.Start on a folder path opens it in the shell.
            For Each index As Object In ListView1.SelectedIndices()
                Process.Start(My.Computer.FileSystem.GetParentPath(ListView1.Items(index).tag))
            Next
        Else
            MsgBox("Please select an item.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    ''' <summary>
    ''' The caption is passed as the quality value, so the "High", "Medium" and "Low" checks in
    ''' MenuItem20_Popup match only when the captions are exactly those words.
    ''' </summary>
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        MenuItem30.Checked = False
        MenuItem32.Checked = False
        MenuItem21.Checked = True
        FLASHOCX.Quality2 = MenuItem21.Text
    End Sub

    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        MenuItem30.Checked = True
        MenuItem32.Checked = False
        MenuItem21.Checked = False
        FLASHOCX.Quality2 = MenuItem30.Text
    End Sub

    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        MenuItem30.Checked = False
        MenuItem32.Checked = True
        MenuItem21.Checked = False
        FLASHOCX.Quality2 = MenuItem32.Text
    End Sub

    ''' <summary>
    ''' When the menu opens, the check marks are set to match the control's actual quality. Any
    ''' other Quality2 value leaves the marks as they were.
    ''' </summary>
    Private Sub MenuItem20_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem20.Popup
        If FLASHOCX.Quality2 = "High" Then
            MenuItem30.Checked = False
            MenuItem32.Checked = False
            MenuItem21.Checked = True
        End If
        If FLASHOCX.Quality2 = "Medium" Then
            MenuItem30.Checked = True
            MenuItem32.Checked = False
            MenuItem21.Checked = False
        End If
        If FLASHOCX.Quality2 = "Low" Then
            MenuItem30.Checked = False
            MenuItem32.Checked = True
            MenuItem21.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Each block tests one command name on its own. "lo20sk49" toggles full screen, "lo20sk55" and
    ''' "lo20sk497" capture the screen, and "lo20sk493" advances the list selection.
    ''' </summary>
    Private Sub FLASHOCX_FSCommand(ByVal sender As Object, ByVal e As AxShockwaveFlashObjects._IShockwaveFlashEvents_FSCommandEvent) Handles FLASHOCX.FSCommand
        If e.command = "lo20sk49" Then
            If e.args = "fullScreen" Then
                ' FullScreen is 0 in windowed mode and 1 in full screen. SCH2.PXD is rewritten with the
                ' same value on every switch.
                If FullScreen = 0 Then
                    FileIO.FileSystem.WriteAllText(AP & "\SCH2.PXD", "1", False)
                    FullScreen = 1
                    Me.Focus()
                    Dim i As Integer
                    For i = 0 To MainMenu1.MenuItems.Count - 1 Step 1
                        MainMenu1.MenuItems(i).Visible = False
                    Next i
                    ' Entering here undocks RightP and sends it back but leaves Downp as it is,
                    ' whereas MenuItem13_Click also hides Downp. The exit branch docks RightP on
                    ' the right again and brings it and FLASHOCX to the front.
                    RightP.Dock = DockStyle.None
                    RightP.SendToBack()
                    Panel2.Visible = False
                    Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    Me.WindowState = Windows.Forms.FormWindowState.Normal
                    Me.WindowState = Windows.Forms.FormWindowState.Maximized
                ElseIf FullScreen = 1 Then
                    FileIO.FileSystem.WriteAllText(AP & "\SCH2.PXD", "0", False)
                    FullScreen = 0
                    Me.Focus()
                    Dim i As Integer
                    For i = 0 To MainMenu1.MenuItems.Count - 1 Step 1
                        MainMenu1.MenuItems(i).Visible = True
                    Next i
                    RightP.Dock = DockStyle.Right
                    RightP.BringToFront()
                    FLASHOCX.BringToFront()
                    Panel2.Visible = True
                    Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                    Me.WindowState = Windows.Forms.FormWindowState.Normal
                    ' Leaving full screen here starts Timer3, while MenuItem26_Click_1 starts
                    ' Timer2 instead.
                    Timer3.Enabled = True
                End If
            End If
        End If
        If e.command = "lo20sk55" Then
            ' Region capture runs only in the bordered window, because the offsets below add the
            ' caption, menu and border sizes.
            If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
                ' ShotTaken is a one-shot guard shared with the "Shoot" capture. While it is 1, later
                ' capture commands do nothing.
                If ShotTaken = 0 Then
                    ShotTaken = 1
                    Dim RTB As New RichTextBox
                    RTB.Text = e.args
                    ' Find selects the first comma, so SelectionStart is its index. Selecting from
                    ' 0 to that index then takes the text before it.
                    RTB.Find(",")
                    Dim x As Integer
                    x = RTB.SelectionStart()
                    RTB.SelectionStart = 0
                    RTB.SelectionLength = x
                    ' The args carry four comma-separated numbers: x, y, width and height. The
                    ' frame border is added to x. For y, the caption and menu heights are also
                    ' added. For example, with args "10,20,320,240", Left 100 and a 4-pixel
                    ' border, shotX is 114.
                    Dim shotX As Integer = Me.Left + SystemInformation.FrameBorderSize.Width + Val(RTB.SelectedText)
                    ' Extending the selection by one takes in the comma, and replacing it with ""
                    ' deletes the number and its comma, so the next Find reaches the following
                    ' number.
                    RTB.SelectionLength += 1
                    RTB.SelectedText = ""
                    RTB.Find(",")
                    x = RTB.SelectionStart()
                    RTB.SelectionStart = 0
                    RTB.SelectionLength = x
                    ' For example, with Top 50, caption 23, border 4, menu 20 and a y of 20 from
                    ' "10,20,320,240", shotY is 117.
                    Dim shotY As Integer = Me.Top + SystemInformation.CaptionHeight + SystemInformation.FrameBorderSize.Height + SystemInformation.MenuHeight + Val(RTB.SelectedText)
                    RTB.SelectionLength += 1
                    RTB.SelectedText = ""
                    RTB.Find(",")
                    x = RTB.SelectionStart()
                    RTB.SelectionStart = 0
                    RTB.SelectionLength = x
                    Dim shotWidth As Integer = Val(RTB.SelectedText)
                    RTB.SelectionLength += 1
                    RTB.SelectedText = ""
                    ' Only the height is left by now. A selection from 0 past the end covers all
                    ' of it, for example "240".
                    RTB.SelectionLength = RTB.TextLength + 1
                    Dim shotHeight As Integer = Val(RTB.SelectedText)
                    ' With "10,20,320,240" the bitmap is 320 by 240 and is filled from the screen
                    ' starting at (shotX, shotY).
                    Dim shot As New Bitmap(shotWidth, shotHeight)
                    Dim shotGraphics As Graphics = Graphics.FromImage(shot)
                    shotGraphics.CopyFromScreen(shotX, shotY, 0, 0, shot.Size)
                    ' ScreenshotCount numbers the files, so each capture is saved as "<count>.jpeg" in the
                    ' Screenshots folder under the parent of the application folder. The new count
                    ' is then written to SCH4.PXD.
                    ScreenshotCount = ScreenshotCount + 1
                    ' The count goes up before the name is built, so with a count of 4 this
                    ' capture is saved as 5.jpeg.
                    shot.Save(IO.Path.Combine(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath), "Screenshots", ScreenshotCount.ToString & ".jpeg"), Imaging.ImageFormat.Jpeg)
                    shotGraphics.Dispose()
                    shot.Dispose()
                    ' SCH4.PXD is overwritten with the new count only after the image has been
                    ' saved.
                    FileIO.FileSystem.WriteAllText(AP & "\SCH4.PXD", ScreenshotCount.ToString(), False)
                End If
            End If
        End If
        If e.command = "lo20sk493" Then
            If PlayAsSequence = True Then
                ' This advance runs only while AdvancePending is 0. Setting it to 1 blocks repeats.
                If AdvancePending = 0 Then
                    AdvancePending = 1
                    Try
                        ' Moves to the item after the first selected one and wraps to the top.
                        ' With 3 items and index 2 selected, target 3 is not below 3, so index 0
                        ' is selected. If nothing is selected, SelectedItems(0) throws, the
                        ' exception is ignored and AdvancePending stays 1.
                        Dim target As Integer = ListView1.SelectedItems(0).Index + 1
                        If target < ListView1.Items.Count Then
                            ListView1.SelectedIndices.Clear()
                            ListView1.SelectedIndices.Add(target)
                        Else
                            ListView1.SelectedIndices.Clear()
                            ListView1.SelectedIndices.Add(0)
                        End If
                    Catch ex As Exception
                    End Try
                End If
            End If
        End If
        If e.command = "lo20sk497" Then
            If e.args = "Shoot" Then
                ' This capture runs only in borderless mode. It copies a block the size of
                ' FLASHOCX from the screen origin (0,0).
                If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                    If ShotTaken = 0 Then
                        ShotTaken = 1
                        Dim shot As New Bitmap(FLASHOCX.Width, FLASHOCX.Height)
                        Dim shotGraphics As Graphics = Graphics.FromImage(shot)
                        shotGraphics.CopyFromScreen(0, 0, 0, 0, FLASHOCX.Size)
                        ScreenshotCount = ScreenshotCount + 1
                        shot.Save(IO.Path.Combine(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath), "Screenshots", ScreenshotCount.ToString & ".jpeg"), Imaging.ImageFormat.Jpeg)
                        shotGraphics.Dispose()
                        shot.Dispose()
                        FileIO.FileSystem.WriteAllText(AP & "\SCH4.PXD", ScreenshotCount.ToString(), False)
                        ' Unlike the region capture, this branch also starts Timer3 after saving.
                        Timer3.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Timer2 starts on every click, before the check mark is flipped and its new state is written
    ''' to SCH.PXD.
    ''' </summary>
    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        Timer2.Enabled = True
        If MenuItem33.Checked = False Then
            FileIO.FileSystem.WriteAllText(AP & "\SCH.PXD", "true", False)
            MenuItem33.Checked = True
        Else
            FileIO.FileSystem.WriteAllText(AP & "\SCH.PXD", "false", False)
            MenuItem33.Checked = False
        End If
    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FLASHOCX.ScaleMode = 0
    End Sub

    Private Sub ToolStripDropDownButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Button5_Click()
    End Sub

    Private Sub CreatePlaylistItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreatePlaylistItem.Click
        AboutBox2.Close()
        AboutBox2.Show()
    End Sub

    Private Sub PlaylistsButton_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles PlaylistsButton.DropDownItemClicked
        ' The empty entry and the two command entries are not playlists. Any other caption is a
        ' playlist name, which PlaylistName keeps for building the file path. A missing file leaves the
        ' list empty.
        If e.ClickedItem.Text <> "" And e.ClickedItem.Text <> "Create a new playlist..." And e.ClickedItem.Text <> "Delete a playlist..." Then
            ' The list is cleared and PlaylistName is set even when the .PLXD file is missing.
            ListView1.Items.Clear()
            PlaylistName = e.ClickedItem.Text
            PlaylistsButton.Text = PlaylistName
            If FileIO.FileSystem.FileExists(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & e.ClickedItem.Text & ".PLXD") = True Then
                Dim SR As New StreamReader(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & e.ClickedItem.Text & ".PLXD")
                Dim i As Double
                ' The loop bound is read once from the first line. Val gives 0 for an empty or
                ' non-numeric line, so no entries are read.
                For i = 0 To Val(SR.ReadLine()) - 1 Step 1
                    Dim RTB As New RichTextBox
                    RTB.Text = SR.ReadLine
                    Dim x As Integer
                    ' For example, with "intro \ C:\movies\intro.swf", Find sets x to 5.
                    ' Characters 0 to 4 give "intro" as the Text, and everything from x+3 gives
                    ' the path as the Tag.
                    RTB.Find(" \ ")
                    x = RTB.SelectionStart()
                    RTB.SelectionStart = 0
                    RTB.SelectionLength = x
                    Dim item As New ListViewItem
                    item.Text = RTB.SelectedText
                    RTB.SelectionStart = x + 3
                    RTB.SelectionLength = RTB.TextLength
                    item.Tag = RTB.SelectedText
                    ' The extension column is recomputed from the stored path, as it was when the
                    ' item was first added.
                    item.SubItems.Add(FileIO.FileSystem.GetFileInfo(RTB.SelectedText).Extension)
                    ListView1.Items.Add(item)
                Next
                SR.Close()
            End If
        End If
    End Sub

    Public Sub ReloadPlaylist(ByVal changedPlaylist As String)
        ' Reloads only when changedPlaylist is the playlist currently shown.
        If PlaylistsButton.Text = changedPlaylist Then
            ListView1.Items.Clear()
            ' Unlike the drop-down handler, this opens the file without first checking that it
            ' exists.
            Dim SR As New StreamReader(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & changedPlaylist & ".PLXD")
            Dim i As Double
            For i = 0 To Val(SR.ReadLine()) - 1 Step 1
                Dim RTB As New RichTextBox
                RTB.Text = SR.ReadLine
                Dim x As Integer
                RTB.Find(" \ ")
                x = RTB.SelectionStart()
                RTB.SelectionStart = 0
                RTB.SelectionLength = x
                Dim item As New ListViewItem
                item.Text = RTB.SelectedText
                RTB.SelectionStart = x + 3
                RTB.SelectionLength = RTB.TextLength
                item.Tag = RTB.SelectedText
                item.SubItems.Add(FileIO.FileSystem.GetFileInfo(RTB.SelectedText).Extension)
                ListView1.Items.Add(item)
            Next
            SR.Close()
        End If
    End Sub

    Public Sub AppendOpenPlaylist()
        ' This does not clear the list first, so items are added after any already present. The
        ' file for PlaylistsButton.Text must exist, or the StreamReader throws.
        Dim SR As New StreamReader(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & PlaylistsButton.Text & ".PLXD")
        Dim i As Double
        ' Uses the same count-then-"name \ path" parsing as the drop-down handler and
        ' ReloadPlaylist.
        For i = 0 To Val(SR.ReadLine()) - 1 Step 1
            Dim RTB As New RichTextBox
            RTB.Text = SR.ReadLine
            Dim x As Integer
            RTB.Find(" \ ")
            x = RTB.SelectionStart()
            RTB.SelectionStart = 0
            RTB.SelectionLength = x
            Dim item As New ListViewItem
            item.Text = RTB.SelectedText
            RTB.SelectionStart = x + 3
            RTB.SelectionLength = RTB.TextLength
            item.Tag = RTB.SelectedText
            item.SubItems.Add(FileIO.FileSystem.GetFileInfo(RTB.SelectedText).Extension)
            ListView1.Items.Add(item)
        Next
        SR.Close()
    End Sub

    Private Sub DeletePlaylistItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeletePlaylistItem.Click
        AboutBox15.Close()
        AboutBox15.Show()
    End Sub

End Class
