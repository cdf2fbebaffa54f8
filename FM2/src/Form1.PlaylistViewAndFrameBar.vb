' Manages the playlist list view and the Flash player's frame bar on the main form. Selecting a
' list item loads the path kept in its Tag into the Flash control and starts playback. SWF files
' load directly, while FLV and F4V files go through a player movie in the application folder.
' Timer1 then copies the current frame into TrackBar1 and Label2 unless Seeking is set. Adding or
' removing items rewrites the playlist file named by PlaylistName in a Playlists folder beside the
' application folder. Key handling on the list view takes screenshots with F2 and leaves
' borderless full screen with Escape, recording state in small .PXD files.
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set True by TrackBar1_MouseDown; while it is True, Timer1_Tick skips its frame updates.
    ''' </summary>
    Private Seeking As Boolean
    ''' <summary>
    ''' Number of the last screenshot saved; F2 in the SWF case raises it by one and names the JPEG
    ''' after it.
    ''' </summary>
    Public ScreenshotCount As Integer
    ''' <summary>
    ''' Application folder. The .PXD state files and ef3.swf use this folder, while playlists and
    ''' screenshots go under its parent folder.
    ''' </summary>
    Private AP As String = My.Application.Info.DirectoryPath
    ''' <summary>
    ''' Base name of the current playlist; every writer builds &lt;parent of app
    ''' folder&gt;\Playlists\&lt;PlaylistName&gt;.PLXD from it.
    ''' </summary>
    Private PlaylistName As String
    ''' <summary>
    ''' True when the loaded item is .flv or .f4v. It decides whether F2 captures the screen,
    ''' whether Downp shows and where TrackBar1 sends focus.
    ''' </summary>
    Private IsFLV As Boolean
    ''' <summary>
    ''' Path of the item now loaded in the Flash control, compared with the selected item's Tag
    ''' before reloading.
    ''' </summary>
    Private LoadedPath As String
    ''' <summary>
    ''' Index of the last selected item, used by ListView1_MouseUp to restore the selection.
    ''' </summary>
    Private PlayedIndex As Integer
    ''' <summary>
    ''' Set to 0 when Escape leaves borderless mode.
    ''' </summary>
    Private FullScreen As Integer
    Private pa As Integer
    ''' <summary>
    ''' Reset to 0 by F2 when a video item is loaded.
    ''' </summary>
    Private ShotTaken As Integer
    ''' <summary>
    ''' -1 means no alignment has been chosen; any other value is applied as FLASHOCX.AlignMode
    ''' after each SWF load.
    ''' </summary>
    Private ChosenAlign As Integer = -1
    ''' <summary>
    ''' Kept as a string; any value other than "-1" is assigned to FLASHOCX.CtlScale after each SWF
    ''' load.
    ''' </summary>
    Private ChosenScale As String = "-1"

    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents RightP As System.Windows.Forms.Panel
    Friend WithEvents Downp As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents FLASHOCX As AxShockwaveFlashObjects.AxShockwaveFlash
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents PlaylistsButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem37 As System.Windows.Forms.MenuItem

#Region "Button5_Click, ListView1_KeyDown, ListView1_SelectedIndexChanged, SavePlaylist, RemoveSelectedItems, AddFiles"


    ''' <summary>
    ''' Asks for confirmation, removes the selected items, then rewrites the playlist file in the
    ''' same format as SavePlaylist.
    ''' </summary>
    Private Sub Button5_Click() Handles Button5.Click
        If ListView1.SelectedIndices.Count <> 0 Then
            If MsgBox("Are you sure you want to delete the selected item(s) ?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "Flash Manager") = MsgBoxResult.Ok Then
                Dim i As Integer
                ' Walking from the last index to the first means a removal never shifts the index
                ' of an item still to be checked lower down.
                For i = (ListView1.Items.Count - 1) To 0 Step -1
                    Dim j As Object
                    For Each j In ListView1.SelectedIndices
                        If j = i Then
                            ListView1.Items.RemoveAt(j)
                        End If
                    Next
                Next
                ' The old file is deleted first because the writes below open it in Append mode,
                ' which would otherwise add the new contents after the old ones.
                If FileIO.FileSystem.FileExists(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + PlaylistName + ".PLXD") Then
                    Kill(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + PlaylistName + ".PLXD")
                End If
                FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & PlaylistName & ".PLXD", OpenMode.Append)
                ' The first line holds the item count and each following line is "name \ full
                ' path". Two items give "2", "intro \ D:\clips\intro.swf" and "song \
                ' D:\clips\song.flv".
                PrintLine(1, ListView1.Items.Count.ToString)
                FileClose(1)
                FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & PlaylistName & ".PLXD", OpenMode.Append)
                Dim x As Integer
                For x = 0 To ListView1.Items.Count - 1
                    PrintLine(1, ListView1.Items(x).Text & " \ " & ListView1.Items(x).Tag)
                Next
                FileClose(1)
            End If
        Else
            MsgBox("No file(s) is selected.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub


    ''' <summary>
    ''' Does the same removal and rewrite as Button5_Click but asks for no confirmation; with
    ''' nothing selected it just writes the current list again.
    ''' </summary>
    Public Sub RemoveSelectedItems()

        Dim i As Integer
        For i = (ListView1.Items.Count - 1) To 0 Step -1
            Dim j As Object
            For Each j In ListView1.SelectedIndices
                If j = i Then
                    ListView1.Items.RemoveAt(j)
                End If
            Next
        Next
        If FileIO.FileSystem.FileExists(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + PlaylistName + ".PLXD") Then
            Kill(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + PlaylistName + ".PLXD")
        End If
        FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & PlaylistName & ".PLXD", OpenMode.Append)
        PrintLine(1, ListView1.Items.Count.ToString)
        FileClose(1)
        Dim x As Integer
        For x = 0 To ListView1.Items.Count - 1
            ' Each line reopens the file in Append mode, so the lines land in list order after the
            ' count line.
            FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & PlaylistName & ".PLXD", OpenMode.Append)
            PrintLine(1, ListView1.Items(x).Text & " \ " & ListView1.Items(x).Tag)
            FileClose(1)
        Next

    End Sub


    ''' <summary>
    ''' Lets the user pick one or more Flash files, appends them to the list and then rewrites the
    ''' playlist file.
    ''' </summary>
    Public Sub AddFiles() 'ADD BUTTON
        Dim ofd As New OpenFileDialog()
        ' The first filter entry covers all three extensions, and the other two split SWF from
        ' video.
        ofd.Filter = "Flash Files (*.swf;*.flv;*.f4v) | *.swf;*.flv;*.f4v" + "|ShockWave Flash file (*.swf)|*.swf" + "|Flash Video (*.flv;*.f4v)|*.flv;*.f4v"
        ofd.Multiselect = True

        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim fileName As System.String

            For Each fileName In ofd.FileNames
                Dim item As New ListViewItem()

                ' The text is the name without extension. The first sub-item is the extension with
                ' its dot (".swf"), which the load error message appends. The Tag keeps the full
                ' path used for loading and saving.
                item.Text = IO.Path.GetFileNameWithoutExtension(fileName)
                item.SubItems.Add(FileIO.FileSystem.GetFileInfo(fileName).Extension)
                item.Tag = fileName
                ListView1.Items.Add(item)


            Next
        End If

        ' This rewrite also runs when the dialog is cancelled, and then it simply writes the
        ' unchanged list again.
        If FileIO.FileSystem.FileExists(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + PlaylistName + ".PLXD") Then
            Kill(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + PlaylistName + ".PLXD")
        End If
        FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & PlaylistName & ".PLXD", OpenMode.Append)
        PrintLine(1, ListView1.Items.Count.ToString)
        FileClose(1)
        FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & PlaylistName & ".PLXD", OpenMode.Append)
        Dim x As Integer
        For x = 0 To ListView1.Items.Count - 1
            PrintLine(1, ListView1.Items(x).Text & " \ " & ListView1.Items(x).Tag)
        Next
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Overwrites the current playlist file with the list contents, first the count and then one
    ''' "name \ path" line per item.
    ''' </summary>
    Public Sub SavePlaylist()
        If FileIO.FileSystem.FileExists(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + PlaylistName + ".PLXD") Then
            Kill(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + PlaylistName + ".PLXD")
        End If
        FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & PlaylistName & ".PLXD", OpenMode.Append)
        PrintLine(1, ListView1.Items.Count.ToString)
        FileClose(1)
        FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & PlaylistName & ".PLXD", OpenMode.Append)
        Dim x As Integer
        For x = 0 To ListView1.Items.Count - 1
            PrintLine(1, ListView1.Items(x).Text & " \ " & ListView1.Items(x).Tag)
        Next
        FileClose(1)
    End Sub

    ''' <summary>
    ''' List navigation needs focus and a selection, but the F2 and Escape handling below runs
    ''' regardless.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If ListView1.Focused And ListView1.SelectedItems.Count > 0 Then
            If e.KeyCode = Keys.Down Then
                ' Only with an item selected; Down on the last item wraps to the first.
                Dim index As Integer = ListView1.SelectedItems(0).Index + 1

                If index < ListView1.Items.Count Then
                    ListView1.SelectedIndices.Clear()
                    ListView1.SelectedIndices.Add(index)

                Else
                    ListView1.SelectedIndices.Clear()
                    ListView1.SelectedIndices.Add(0)
                End If
            End If
            If e.KeyCode = Keys.Up Then
                ' Up on the first item gives -1, which wraps round to the last item.
                Dim index As Integer = ListView1.SelectedItems(0).Index - 1

                If index = -1 Then
                    Dim y As Integer
                    y = ListView1.Items.Count - 1
                    ListView1.SelectedIndices.Clear()
                    ListView1.SelectedIndices.Add(y)

                Else
                    ListView1.SelectedIndices.Clear()
                    ListView1.SelectedIndices.Add(index)
                End If
            End If

        End If
        If e.KeyCode = Keys.F2 Then
            ' For video items the screen is not captured here. ShotTaken is reset, and in
            ' borderless mode "1" is written to SCH3.PXD.
            If IsFLV Then
                ShotTaken = 0
                If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                    FileIO.FileSystem.WriteAllText(AP + "\SCH3.PXD", "1", False)
                End If
            Else

                ' Offsets the form's screen position past the border, caption and menu bar. Left
                ' 100, Top 50, border 4×4, caption 23 and menu 20 give a capture origin of (104,
                ' 97).
                Dim shotX As Integer = Me.Left + SystemInformation.FrameBorderSize.Width
                Dim shotY As Integer = Me.Top + SystemInformation.CaptionHeight + _
                                   SystemInformation.FrameBorderSize.Height + _
                                   SystemInformation.MenuHeight

                ' The bitmap is sized to the Flash control, so the capture covers that many pixels
                ' from the origin.
                Dim screenshot As Bitmap = _
                New Bitmap(FLASHOCX.Width, FLASHOCX.Height)
                Dim gr1 As Graphics = Graphics.FromImage(screenshot)

                If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable Then
                    gr1.CopyFromScreen(shotX, shotY, 0, 0, screenshot.Size)
                End If
                If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                    ' In borderless mode the capture starts at the screen origin.
                    gr1.CopyFromScreen(0, 0, 0, 0, screenshot.Size)
                End If


                ' ScreenshotCount is increased before saving, so the first capture is 1.jpeg, and the new count
                ' is stored in SCH4.PXD.
                ScreenshotCount = ScreenshotCount + 1
                ' Saved as <parent of app folder>\Screenshots\<count>.jpeg; the graphics object
                ' and bitmap are disposed only after the save.
                screenshot.Save(IO.Path.Combine(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath), "Screenshots", ScreenshotCount.ToString & ".jpeg"), System.Drawing.Imaging.ImageFormat.Jpeg)
                gr1.Dispose()
                screenshot.Dispose()

                FileIO.FileSystem.WriteAllText(AP + "\SCH4.PXD", ScreenshotCount.ToString, False)
            End If
        End If

        Dim g As Integer

        ' Escape only acts in full screen (borderless): it writes "0" to SCH2.PXD and brings back
        ' menus, panels and the window border.
        If e.KeyCode = Keys.Escape Then
            If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                FileIO.FileSystem.WriteAllText(AP + "\SCH2.PXD", "0", False)
                FullScreen = 0
                Me.Focus()
                ' Makes every main menu item visible again.
                For g = 0 To MainMenu1.MenuItems.Count - 1
                    MainMenu1.MenuItems.Item(g).Visible = True
                Next
                ' Docking RightP to the right and bringing it and the Flash control to the front
                ' restores the windowed layout. Downp is shown only for SWF items, matching the
                ' selection handler.
                RightP.Dock = DockStyle.Right
                RightP.BringToFront()
                FLASHOCX.BringToFront()
                If IsFLV Then
                    Downp.Visible = False
                Else
                    Downp.Visible = True
                End If
                Panel2.Visible = True
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                Me.WindowState = Windows.Forms.FormWindowState.Normal
                Timer2.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Focuses the list so that key events reach ListView1_KeyDown. A right click enables
    ''' MenuItem34, 35, 29 and 58 only when something is selected, and MenuItem37 only when the list
    ''' has any items.
    ''' </summary>
    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown
        Me.ListView1.Focus()
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ListView1.SelectedIndices.Count <> 0 Then
                MenuItem34.Enabled = True
                MenuItem35.Enabled = True
                MenuItem29.Enabled = True
                MenuItem58.Enabled = True
            Else
                MenuItem34.Enabled = False
                MenuItem35.Enabled = False
                MenuItem29.Enabled = False
                MenuItem58.Enabled = False
            End If
            If ListView1.Items.Count <> 0 Then
                MenuItem37.Enabled = True
            Else
                MenuItem37.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any exception while restoring the selection is ignored.
    ''' </summary>
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        Try
            If ListView1.SelectedIndices.Count = 0 Then
                ' A click on empty space clears the selection, so the last played index PlayedIndex is
                ' selected again; -1 means there is none.
                If PlayedIndex <> -1 Then
                    ListView1.SelectedIndices.Clear()
                    ListView1.SelectedIndices.Add(PlayedIndex)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected item into the Flash control and plays it. Errors from loading are shown
    ''' in a message box, and errors from Play are ignored.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged() Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedIndices.Count <> 0 Then

            Try
                ' A file is reloaded only when its path differs from LoadedPath, so selecting the same
                ' item again just calls Play below.
                If LoadedPath <> ListView1.SelectedItems(0).Tag Then
                    pa = 0

                    LoadedPath = ListView1.SelectedItems(0).Tag
                    ' An item with empty text skips loading, but it is still recorded and played
                    ' below.
                    If ListView1.SelectedItems(0).Text <> "" Then
                        If FileIO.FileSystem.FileExists(ListView1.SelectedItems(0).Tag) Then
                            ' The extension is compared in lower case, so ".FLV" also counts as
                            ' video.
                            If FileIO.FileSystem.GetFileInfo(ListView1.SelectedItems(0).Tag).Extension.ToLower() = ".flv" Or FileIO.FileSystem.GetFileInfo(ListView1.SelectedItems(0).Tag).Extension.ToLower() = ".f4v" Then
                                FLASHOCX.AllowFullScreen = "true"
                                IsFLV = True
                                ' The player movie is loaded only when it is not already loaded,
                                ' so switching between videos keeps it. The selected path is then
                                ' written to PCH.PXD in the application folder.
                                If FLASHOCX.Movie <> AP & "\ef3.swf" Then
                                    FLASHOCX.Movie = "A"
                                    FLASHOCX.BackgroundColor = 0
                                    FLASHOCX.Movie = AP + "\ef3.swf"
                                End If
                                ' MenuItem14 and MenuItem16 are disabled for video items and
                                ' enabled again for SWF items.
                                MenuItem14.Enabled = False
                                MenuItem16.Enabled = False
                                If FLASHOCX.Menu = True Then FLASHOCX.Menu = False
                                Downp.Visible = False
                                FileIO.FileSystem.WriteAllText(AP + "\PCH.PXD", ListView1.SelectedItems(0).Tag, False)
                            Else
                                ' For SWF files the background, scale and alignment are reset
                                ' before loading so that settings from the previous movie do not
                                ' carry over. The chosen align and scale then override them.
                                FLASHOCX.Movie = "X"
                                IsFLV = False
                                MenuItem14.Enabled = True
                                MenuItem16.Enabled = True
                                FLASHOCX.Menu = True
                                FLASHOCX.BGColor = -1
                                FLASHOCX.AllowFullScreen = "false"
                                FLASHOCX.ScaleMode = 0
                                FLASHOCX.AlignMode = 0
                                If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                                    Downp.Visible = False
                                Else
                                    Downp.Visible = True
                                End If

                                FLASHOCX.Movie = ListView1.SelectedItems(0).Tag

                                ' A ChosenAlign of -1 and a ChosenScale of "-1" keep the alignment and scale that
                                ' were set just above.
                                If ChosenAlign <> -1 Then
                                    FLASHOCX.AlignMode = ChosenAlign
                                End If
                                If ChosenScale = "-1" Then
                                Else
                                    FLASHOCX.CtlScale = ChosenScale
                                End If

                                ' The frame bar range follows the new movie, so a 240-frame movie
                                ' gives a maximum of 240.
                                TrackBar1.Maximum = FLASHOCX.TotalFrames
                                Label2.Text = FLASHOCX.CurrentFrame.ToString & " / " & FLASHOCX.TotalFrames.ToString
                            End If
                        Else
                            ' When the file is missing the control is cleared and an error names
                            ' the item as its text plus the extension sub-item.
                            FLASHOCX.BGColor = -1
                            FLASHOCX.ScaleMode = 0
                            FLASHOCX.AlignMode = 0
                            FLASHOCX.Movie = "a"
                            MsgBox("Error in loading ' " + ListView1.SelectedItems(0).Text + ListView1.SelectedItems(0).SubItems(1).Text + " ' ." & vbCrLf & "File location might be changed.", MsgBoxStyle.Critical, "Flash Manager")
                        End If
                    End If
                End If

                Try
                    ' PlayedIndex is recorded even when the file could not be loaded.
                    PlayedIndex = ListView1.SelectedItems(0).Index
                    FLASHOCX.Play()
                Catch ee As Exception

                End Try
            Catch bu As Exception
                MsgBox(bu.Message, MsgBoxStyle.OkOnly, "Flash Manager")
            End Try


        End If
        ' Timer4 is enabled after every selection change, including one that leaves nothing
        ' selected.
        Timer4.Enabled = True
    End Sub
#End Region

#Region "Timer1_Tick, ToolBar1_ButtonClick, TrackBar1_GotFocus, TrackBar1_MouseDown, ToolBar2_ButtonClick "
    ''' <summary>
    ''' Copies the playback position into the frame bar and label on each tick; any exception is
    ''' ignored.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' While Seeking is True the tick leaves the track bar and label alone, so a drag is not
            ' overwritten by the playing position.
            If FLASHOCX.Movie <> "" And Not Seeking = True Then
                ' When CurrentFrame is -1, only the maximum and the label are updated and the
                ' bar's value is left where it is.
                If FLASHOCX.CurrentFrame <> -1 Then
                    TrackBar1.Maximum = FLASHOCX.TotalFrames
                    TrackBar1.Value = FLASHOCX.CurrentFrame
                    Label2.Text = FLASHOCX.CurrentFrame.ToString & " / " & FLASHOCX.TotalFrames.ToString
                Else
                    TrackBar1.Maximum = FLASHOCX.TotalFrames
                    Label2.Text = FLASHOCX.CurrentFrame & " / " & FLASHOCX.TotalFrames.ToString
                End If

            End If
        Catch bu As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Buttons are told apart by Name: ToolBarButton1 plays, ToolBarButton2 stops and
    ''' ToolBarButton3 returns to frame 0 and refreshes the label. Nothing happens when no movie is
    ''' set.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            If FLASHOCX.Movie <> "" Then
                If e.Button.Name = "ToolBarButton1" Then FLASHOCX.Play()
                If e.Button.Name = "ToolBarButton2" Then FLASHOCX.StopPlay()
                If e.Button.Name = "ToolBarButton3" Then
                    FLASHOCX.GotoFrame(0)
                    Label2.Text = FLASHOCX.CurrentFrame.ToString & " / " & FLASHOCX.TotalFrames.ToString
                End If

            End If
        Catch bu As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The track bar does not keep focus. It hands focus to the list view for video items, so that
    ''' F2 and Escape reach ListView1_KeyDown, and to the Flash control for SWF items.
    ''' </summary>
    Private Sub TrackBar1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.GotFocus
        If IsFLV = True Then
            If Me.ListView1.Focused = False Then Me.ListView1.Focus()
        Else
            If FLASHOCX.Focused = False Then FLASHOCX.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A left click sends the movie to TrackBar1's Value and shows the resulting frame.
    ''' </summary>
    Private Sub TrackBar1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrackBar1.MouseDown
        Try
            ' Setting Seeking stops Timer1 from moving the track bar while the user is seeking.
            Seeking = True
            If FLASHOCX.Movie <> "" Then
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    FLASHOCX.GotoFrame(TrackBar1.Value)
                    Label2.Text = FLASHOCX.CurrentFrame.ToString & " / " & FLASHOCX.TotalFrames.ToString
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Dispatches by button Name: ToolBarButton4 removes through Button5_Click and ToolBarButton7
    ''' adds through AddFiles.
    ''' </summary>
    Private Sub ToolBar2_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs)
        ' Both placeholder captions mean that no playlist has been chosen, and adding or removing
        ' needs one for the file name in PlaylistName.
        If PlaylistsButton.Text = "Select A Playlist" Or PlaylistsButton.Text = "Delete a playlist..." Then
            MsgBox("Please select a playlist.", MsgBoxStyle.Information, "Flash Manager")
        Else
            If e.Button.Name = "ToolBarButton4" Then Button5_Click() 'REMOVE
            If e.Button.Name = "ToolBarButton7" Then AddFiles() '  ADD
        End If
    End Sub

#End Region

End Class
