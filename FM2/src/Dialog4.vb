''' <summary>
''' Lists Flash and Flash video files (.swf, .flv, .f4v) found under the user's internet cache
''' folder, and lets the user play them, open their folders or copy them. Button1 walks the cache
''' tree and fills ListView1 with one row per match, keeping the full path in subitem 4. The play,
''' open-folder and copy handlers read that path back. Playback goes through AxShockwaveFlash1
''' inside Panel1: .swf files load directly, while video files are passed as a query value to a
''' player movie in the application's VFILE2 folder. That player can toggle full screen through an
''' FSCommand, and the fullScreen field, SCH2.PXD and the Escape handler keep the window layout in
''' step with it.
''' </summary>
Public Class Dialog4
    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Long) As Integer
    Public Ch As Integer = 0
    Private o As New ListBox
    Private fullScreen As Integer = 0
    Private Sub Dialog4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Form1.Icon
        ListView1.ContextMenu = Me.ContextMenu1
        ListView1.ContextMenu = Me.ContextMenu1
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        AxShockwaveFlash1.CtlScale = "ShowAll"
        AxShockwaveFlash1.Movie = "d"

        ' The search below runs on the UI thread and handles no paint messages until it ends, so
        ' Refresh paints the busy label now, before the window stops repainting.
        Label9.Visible = True
        Label9.Refresh()
        Label9.Refresh()
        Label9.Refresh()
        Label9.Refresh()
        Label9.Refresh()
        Label9.Refresh()
        ' Clearing first means each search replaces the earlier results rather than adding to
        ' them.
        ListView1.Items.Clear()
        o.Items.Clear()


        Dim oddLevel As New ListBox
        Dim evenLevel As New ListBox
        Dim folders As New ListBox

        ' The trailing backslash makes the root entry in folders a directory path, not a file name.
        Dim cacheRoot As String = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache) & "\"
        ' Mono has no Temporary Internet Files folder (it gives ""), which would search from the
        ' drive root; the user's cache folder ($XDG_CACHE_HOME, else ~/.cache) stands for it.
        If cacheRoot = "\" Then cacheRoot = If(Environment.GetEnvironmentVariable("XDG_CACHE_HOME"), Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\.cache") & "\"

        folders.Items.Add(cacheRoot)
        ' The root's direct subfolders become the first level of the walk below.
        For Each path In IO.Directory.GetDirectories(cacheRoot)
            oddLevel.Items.Add(path)
            folders.Items.Add(path)
        Next

        ' Breadth-first walk of the cache tree: oddLevel and evenLevel take turns holding one depth level, the
        ' children of each level go into the other list, and the loop ends at the first level with
        ' no subfolders. folders gathers every folder found, root included.
        While True
            For Each path As String In oddLevel.Items
                Try
                    For Each child In IO.Directory.GetDirectories(path)
                        evenLevel.Items.Add(child)
                        folders.Items.Add(child)
                    Next
                Catch ex As Exception
                    ' A folder that cannot be listed is dropped from folders, so no files are read from
                    ' it later.
                    folders.Items.Remove(path)
                End Try
            Next
            If evenLevel.Items.Count = 0 Then Exit While
            oddLevel.Items.Clear()
            For Each path As String In evenLevel.Items
                Try
                    For Each child In IO.Directory.GetDirectories(path)
                        oddLevel.Items.Add(child)
                        folders.Items.Add(child)
                    Next
                Catch ex As Exception
                    folders.Items.Remove(path)
                End Try
            Next
            If oddLevel.Items.Count = 0 Then Exit While
            evenLevel.Items.Clear()

        End While
        Dim size As String
        Dim sizeText As String
        Dim extension As String
        ' Every folder in the tree is its own entry here, so a top-directory-only listing of each
        ' still covers the whole tree exactly once.
        For Each folder As String In folders.Items
            For Each file In IO.Directory.GetFiles(folder, "*.*", IO.SearchOption.TopDirectoryOnly)
                ' The extension test uses the last four characters, lowercased, so ".SWF" and
                ' ".swf" both match.
                extension = file.Substring(file.Length - 4).ToLower
                If extension = ".swf" Or extension = ".flv" Or extension = ".f4v" Then

                    Dim length As Long = FileLen(file)
                    size = length.ToString
                    sizeText = ""
                    ' Files of 1,073,741,824 bytes or more are shown in MB too.
                    If length < 1024 Then
                        sizeText = length.ToString & " Bytes"
                    ElseIf length >= 1024 And length < 1048576 Then
                        ' Val reads the byte count back as a number. Assigning the quotient to the
                        ' String variable formats it in the current culture, which is why the
                        ' decimal separator is searched by culture below.
                        size = Val(size) / 1024
                        Dim kilobytes As New RichTextBox
                        kilobytes.Text = size
                        ' Find selects the separator, so SelectionStart moves three places to keep
                        ' the separator and two digits, and the rest is deleted. For example, 2000
                        ' bytes gives 1.953125, which becomes "1.95 KB". 1536 bytes gives "1.5",
                        ' which has nothing past that point and stays "1.5 KB".
                        If kilobytes.Find(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) >= 0 Then
                            kilobytes.SelectionStart += 3
                            kilobytes.SelectionLength = kilobytes.TextLength
                            kilobytes.SelectedText = ""
                        End If
                        sizeText = kilobytes.Text & " KB"
                        kilobytes.Dispose()
                    ElseIf length >= 1048576 Then
                        ' Trimmed the same way as kilobytes: 5,000,000 bytes gives
                        ' 4.76837158203125, shown as "4.76 MB".
                        size = Val(size) / 1048576
                        Dim megabytes As New RichTextBox
                        megabytes.Text = size
                        If megabytes.Find(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) >= 0 Then
                            megabytes.SelectionStart += 3
                            megabytes.SelectionLength = megabytes.TextLength
                            megabytes.SelectedText = ""
                        End If
                        sizeText = megabytes.Text & " MB"
                        megabytes.Dispose()

                    End If
                    ' Columns are name, extension, size text, creation time and full path. The
                    ' other handlers read subitem 4 as the file's full path, so that position must
                    ' stay last.
                    ListView1.Items.Add(My.Computer.FileSystem.GetName(file)).SubItems.AddRange(New String() {My.Computer.FileSystem.GetFileInfo(file).Extension, sizeText, My.Computer.FileSystem.GetFileInfo(file).CreationTime, file})

                End If
            Next
        Next


        MsgBox("Search Completed.", MsgBoxStyle.Information, "Flash Manager")

        Label9.Visible = False
    End Sub


    Private Sub MenuItem1_Click() Handles MenuItem1.Click
        If ListView1.SelectedIndices.Count <> 0 Then


            Panel1.Visible = True

            ' The focused item's path chooses the player: video files go through the player movie,
            ' and anything else loads as a movie itself.
            If FileIO.FileSystem.GetFileInfo(ListView1.FocusedItem.SubItems(4).Text).Extension.ToLower() = ".flv" Or FileIO.FileSystem.GetFileInfo(ListView1.FocusedItem.SubItems(4).Text).Extension.ToLower() = ".f4v" Then
                AxShockwaveFlash1.Movie = "A"
                AxShockwaveFlash1.ScaleMode = 0
                AxShockwaveFlash1.AlignMode = 0

                Dim urlPath As New RichTextBox
                urlPath.Text = ListView1.FocusedItem.SubItems(4).Text

                ' Each pass selects the first remaining match and replaces it, and the replacement
                ' contains neither character, so both loops end. For example, C:\cache\a.flv
                ' becomes C%3A/cache/a.flv before it is appended as VURL.
                While urlPath.Text.Contains(":")
                    urlPath.Find(":")
                    urlPath.SelectedText = "%3A"
                End While
                While urlPath.Text.Contains("\")
                    urlPath.Find("\")
                    urlPath.SelectedText = "/"
                End While
                AxShockwaveFlash1.BGColor = -1
                AxShockwaveFlash1.Movie = My.Application.Info.DirectoryPath & "\VFILE2\EXLPA.swf?VURL=" & urlPath.Text
            Else
                AxShockwaveFlash1.Movie = "X"
                AxShockwaveFlash1.ScaleMode = 0
                AxShockwaveFlash1.AlignMode = 0
                AxShockwaveFlash1.Movie = ListView1.FocusedItem.SubItems(4).Text
                AxShockwaveFlash1.BGColor = -1

            End If

            ' Errors from Play are swallowed, so a file that fails to start leaves the panel open
            ' with no message.
            Try
                AxShockwaveFlash1.Play()
            Catch ex As Exception

            End Try
        Else
            MsgBox("No file(s) is selected.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Hides the player and gives the control a different Movie value, replacing whatever was
        ' loaded.
        Panel1.Visible = False
        AxShockwaveFlash1.Movie = "\\/xfdf"
    End Sub

    Private Sub MenuItem3_Click() Handles MenuItem3.Click
        If ListView1.SelectedIndices.Count <> 0 Then

            ' One folder window opens per selected file, so several files from one folder open it
            ' several times.
            For Each p In ListView1.SelectedIndices
                Process.Start(My.Computer.FileSystem.GetFileInfo(ListView1.Items.Item(p).SubItems(4).Text).Directory.FullName)
            Next
        Else
            MsgBox("No file(s) is selected.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    Private Sub ListBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


    End Sub

    Private Sub MenuItem6_Click() Handles MenuItem6.Click
        If ListView1.SelectedIndices.Count <> 0 Then

            Dim folderBrowser As New FolderBrowserDialog
            Dim copied As Integer
            folderBrowser.ShowNewFolderButton = True
            copied = 0
            ' copied counts files copied so far. A failed FileCopy ends the loop; its error is shown,
            ' then the summary message.
            If folderBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    For Each p In ListView1.SelectedIndices
                        Dim source As String = ListView1.Items.Item(p).subitems(4).text
                        ' The copy keeps the source file name and lands directly in the chosen
                        ' folder.
                        FileCopy(source, folderBrowser.SelectedPath & "\" & My.Computer.FileSystem.GetName(source))
                        copied += 1
                    Next
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Flash Manager")
                End Try
                MsgBox(copied.ToString & " File(s) is copied.", MsgBoxStyle.Information, "Flash Manager")
            End If
        Else
            MsgBox("No file(s) is selected.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    Private Sub MenuItem7_Click() Handles MenuItem7.Click
        If ListView1.SelectedIndices.Count <> 0 Then
            ' Closing first means Show starts a fresh form that sees Source already set.
            AboutBox8.Close()
            ' This handler only checks that something is selected and passes no path itself.
            AboutBox8.Source = 2
            AboutBox8.Show()
        Else
            MsgBox("No file(s) is selected.", MsgBoxStyle.Information, "Flash Manager")
        End If

    End Sub
    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MsgBox("Use this tool to search the temporary internet files for flash files (*.swf , *.flv , *.f4v).", MsgBoxStyle.Information, "Flash Manager")
    End Sub

    Private Sub ListView1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Only a single selection reloads the player, and only while the panel is already open, so
        ' selecting rows with the player closed loads nothing.
        If ListView1.SelectedIndices.Count = 1 Then
            If Panel1.Visible = True Then

                ' Same loading steps as MenuItem1_Click, except that the Flash context menu is
                ' turned off for the video player and on for .swf files.
                If FileIO.FileSystem.GetFileInfo(ListView1.FocusedItem.SubItems(4).Text).Extension.ToLower() = ".flv" Or FileIO.FileSystem.GetFileInfo(ListView1.FocusedItem.SubItems(4).Text).Extension.ToLower() = ".f4v" Then
                    AxShockwaveFlash1.Movie = "A"
                    AxShockwaveFlash1.ScaleMode = 0
                    AxShockwaveFlash1.AlignMode = 0

                    Dim urlPath As New RichTextBox
                    urlPath.Text = ListView1.FocusedItem.SubItems(4).Text

                    While urlPath.Text.Contains(":")
                        urlPath.Find(":")
                        urlPath.SelectedText = "%3A"
                    End While
                    While urlPath.Text.Contains("\")
                        urlPath.Find("\")
                        urlPath.SelectedText = "/"
                    End While
                    AxShockwaveFlash1.BGColor = -1
                    AxShockwaveFlash1.Movie = My.Application.Info.DirectoryPath & "\VFILE2\EXLPA.swf?VURL=" & urlPath.Text
                    AxShockwaveFlash1.Menu = False
                Else
                    AxShockwaveFlash1.Movie = "X"
                    AxShockwaveFlash1.ScaleMode = 0
                    AxShockwaveFlash1.AlignMode = 0
                    AxShockwaveFlash1.Movie = ListView1.FocusedItem.SubItems(4).Text
                    AxShockwaveFlash1.BGColor = -1
                    AxShockwaveFlash1.Menu = True

                End If

                Try
                    AxShockwaveFlash1.Play()
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' The player movie sends this command to toggle full screen. fullScreen holds the state: 0 for
    ''' windowed, 1 for full screen. SCH2.PXD is rewritten to match on each switch.
    ''' </summary>
    Private Sub AxShockwaveFlash1_FSCommand(ByVal sender As Object, ByVal e As AxShockwaveFlashObjects._IShockwaveFlashEvents_FSCommandEvent) Handles AxShockwaveFlash1.FSCommand
        ' Both the command name and its argument must match exactly, so other commands from the
        ' movie are ignored.
        If e.command = "lo20sk49" Then
            If e.args = "fullScreen" Then
                If fullScreen = 0 Then
                    FileIO.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\VFILE2\SCH2.PXD", "1", False)
                    fullScreen = 1
                    Me.Focus()
                    Button5.Visible = False
                    Panel1.Dock = DockStyle.Fill
                    Panel1.BorderStyle = BorderStyle.None
                    AxShockwaveFlash1.Dock = DockStyle.Fill
                    FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    ' Going through Normal before Maximized makes the last assignment a real
                    ' change even when the window was already maximized, so the borderless window
                    ' fills the screen.
                    WindowState = Windows.Forms.FormWindowState.Normal
                    WindowState = Windows.Forms.FormWindowState.Maximized

                ElseIf fullScreen = 1 Then
                    FileIO.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\VFILE2\SCH2.PXD", "0", False)
                    fullScreen = 0
                    Me.Focus()
                    Button5.Visible = True
                    Panel1.Dock = DockStyle.None
                    Panel1.BorderStyle = BorderStyle.FixedSingle
                    AxShockwaveFlash1.Dock = DockStyle.None
                    ' Undocking leaves the old full-screen size, so the player gets back its fixed
                    ' height of 302.
                    AxShockwaveFlash1.Height = 302
                    Panel1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                    ' Places the panel's right edge 18 pixels inside ListView1's right edge. For
                    ' example, Left 12, width 600 and panel width 300 give 12 + 600 - 18 - 300 =
                    ' 294.
                    Panel1.Left = ListView1.Left + ListView1.Width - 18 - Panel1.Width
                    FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                    WindowState = Windows.Forms.FormWindowState.Normal
                    ' Timer2 fires once after the layout change; see Timer2_Tick.
                    Timer2.Enabled = True

                End If
            End If
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Buttons 3, 4, 7 and 8 call the matching context menu handlers, so button and menu act
        ' the same, including the no-selection message.
        MenuItem3_Click()

    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        MenuItem7_Click()

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        MenuItem6_Click()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        MenuItem1_Click()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Growing and shrinking the player by one pixel leaves its size unchanged but makes it go
        ' through a resize once the restored layout is in place. Disabling the timer keeps this to
        ' a single tick.
        AxShockwaveFlash1.Width += 1
        AxShockwaveFlash1.Width -= 1
        Timer2.Enabled = False
    End Sub

    Private Sub AxShockwaveFlash1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxShockwaveFlash1.Enter

    End Sub

    ''' <summary>
    ''' Escape always leaves full screen, whatever fullScreen holds. Resetting it to 0 makes the next
    ''' fullScreen command enter full screen again.
    ''' </summary>
    Private Sub AxShockwaveFlash1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles AxShockwaveFlash1.PreviewKeyDown
        If e.KeyCode = Keys.Escape Then

            FileIO.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\VFILE2\SCH2.PXD", "0", False)
            fullScreen = 0
            Me.Focus()
            Button5.Visible = True
            Panel1.Dock = DockStyle.None
            Panel1.BorderStyle = BorderStyle.FixedSingle
            AxShockwaveFlash1.Dock = DockStyle.None
            AxShockwaveFlash1.Height = 302

            Panel1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            Panel1.Left = ListView1.Left + ListView1.Width - 18 - Panel1.Width
            FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            WindowState = Windows.Forms.FormWindowState.Normal
            ' Unlike the FSCommand path, leaving full screen here also sets the player's scale
            ' mode to NoScale.
            AxShockwaveFlash1.CtlScale = "NoScale"

            Timer2.Enabled = True
        End If
    End Sub
End Class
