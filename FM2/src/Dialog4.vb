Public Class Dialog4
    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Long) As Integer
    Public Ch As Integer = 0
    Private o As New ListBox
    Private r As Integer = 0
    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Form1.Icon
        ListView1.ContextMenu = Me.ContextMenu1
        ListView1.ContextMenu = Me.ContextMenu1
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        AxShockwaveFlash1.CtlScale = "ShowAll"
        AxShockwaveFlash1.Movie = "d"

        ' The search runs on the UI thread and paints nothing until it ends, so the wait label has
        ' to be drawn before it starts.
        Label9.Visible = True
        Label9.Refresh()
        Label9.Refresh()
        Label9.Refresh()
        Label9.Refresh()
        Label9.Refresh()
        Label9.Refresh()
        ListView1.Items.Clear()
        o.Items.Clear()


        ' This local r hides the field r, so inside this method r is a folder list, not the
        ' full-screen flag.
        Dim r As New ListBox
        Dim m As New ListBox
        Dim mb As New ListBox

        ' The trailing backslash makes the root entry in mb a directory path, not a file name.
        Dim p2 As String = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache) & "\"
        ' Mono has no Temporary Internet Files folder (it gives ""), which would search from the
        ' drive root; the user's cache folder ($XDG_CACHE_HOME, else ~/.cache) stands for it.
        If p2 = "\" Then p2 = If(Environment.GetEnvironmentVariable("XDG_CACHE_HOME"), Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\.cache") & "\"

        mb.Items.Add(p2)
        For Each path In IO.Directory.GetDirectories(p2)
            r.Items.Add(path)
            mb.Items.Add(path)
        Next

        ' Breadth-first walk of the cache tree: r and m take turns holding one depth level, the
        ' children of each level go into the other list, and the loop ends at the first level with
        ' no subfolders. mb gathers every folder found, root included.
        While True
7:          For Each path As String In r.Items
                Try
                    For Each pat In IO.Directory.GetDirectories(path)
                        m.Items.Add(pat)
                        mb.Items.Add(pat)
                    Next
                Catch ex As Exception
                    ' A folder that cannot be listed is dropped from mb, so no files are read from
                    ' it later.
                    mb.Items.Remove(path)
                End Try
            Next
            If m.Items.Count = 0 Then Exit While
            r.Items.Clear()
            For Each path As String In m.Items
                Try
                    For Each pat In IO.Directory.GetDirectories(path)
                        r.Items.Add(pat)
                        mb.Items.Add(pat)
                    Next
                Catch ex As Exception
                    mb.Items.Remove(path)
                End Try
            Next
            If r.Items.Count = 0 Then Exit While
            m.Items.Clear()

        End While
        ' Each match becomes a row of Name, Type, Size, Date created, Location. The handlers below
        ' read SubItems(4) as the full file path.
        Dim size As String
        Dim sb As String
        Dim Q As String
8:      For Each pat As String In mb.Items
            For Each file In IO.Directory.GetFiles(pat, "*.*", IO.SearchOption.TopDirectoryOnly)
                ' The last four characters of the full path, lowercased, so ".SWF" also matches.
                Q = file.Substring(file.Length - 4).ToLower
                If Q = ".swf" Or Q = ".flv" Or Q = ".f4v" Then

                    Dim n As Long = FileLen(file)
                    size = n.ToString
                    sb = ""
                    ' Files of 1,073,741,824 bytes or more are shown in MB too.
                    If n < 1024 Then
                        sb = n.ToString & " Bytes"
                    ElseIf n >= 1024 And n < 1048576 Then
                        ' Cut to two decimals, not rounded, by deleting everything after the dot
                        ' plus two digits. For example, 2500 bytes gives 2500 / 1024 = 2.44140625,
                        ' shown as "2.44 KB".
                        size = Val(size) / 1024
                        Dim rt As New RichTextBox
                        rt.Text = size
                        If rt.Find(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) >= 0 Then
                            rt.SelectionStart += 3
                            rt.SelectionLength = rt.TextLength
                            rt.SelectedText = ""
                        End If
                        sb = rt.Text & " KB"
                        rt.Dispose()
                    ElseIf n >= 1048576 Then
                        size = Val(size) / 1048576
                        Dim rt As New RichTextBox
                        rt.Text = size
                        If rt.Find(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) >= 0 Then
                            rt.SelectionStart += 3
                            rt.SelectionLength = rt.TextLength
                            rt.SelectedText = ""
                        End If
                        sb = rt.Text & " MB"
                        rt.Dispose()

                    End If
5:                  ListView1.Items.Add(My.Computer.FileSystem.GetName(file)).SubItems.AddRange(New String() {My.Computer.FileSystem.GetFileInfo(file).Extension, sb, My.Computer.FileSystem.GetFileInfo(file).CreationTime, file})

                End If
            Next
        Next


        MsgBox("Search Completed.", MsgBoxStyle.Information, "Flash Manager")

        Label9.Visible = False
    End Sub


    Private Sub MenuItem1_Click() Handles MenuItem1.Click
        If ListView1.SelectedIndices.Count <> 0 Then


            Panel1.Visible = True

            ' FLV and F4V files play inside the bundled EXLPA.swf, which gets the path in its VURL
            ' query. Colons become %3A and backslashes become slashes, so C:\a\b.flv is passed as
            ' C%3A/a/b.flv.
            If FileIO.FileSystem.GetFileInfo(ListView1.FocusedItem.SubItems(4).Text).Extension.ToLower() = ".flv" Or FileIO.FileSystem.GetFileInfo(ListView1.FocusedItem.SubItems(4).Text).Extension.ToLower() = ".f4v" Then
                AxShockwaveFlash1.Movie = "A"
                AxShockwaveFlash1.ScaleMode = 0
                AxShockwaveFlash1.AlignMode = 0

                Dim spe As New RichTextBox
                spe.Text = ListView1.FocusedItem.SubItems(4).Text

                While spe.Text.Contains(":")
                    spe.Find(":")
                    spe.SelectedText = "%3A"
                End While
                While spe.Text.Contains("\")
                    spe.Find("\")
                    spe.SelectedText = "/"
                End While
                AxShockwaveFlash1.BGColor = -1
                AxShockwaveFlash1.Movie = My.Application.Info.DirectoryPath & "\VFILE2\EXLPA.swf?VURL=" & spe.Text
            Else
                AxShockwaveFlash1.Movie = "X"
                AxShockwaveFlash1.ScaleMode = 0
                AxShockwaveFlash1.AlignMode = 0
                AxShockwaveFlash1.Movie = ListView1.FocusedItem.SubItems(4).Text
                AxShockwaveFlash1.BGColor = -1

            End If

            Try
                AxShockwaveFlash1.Play()
            Catch ex As Exception

            End Try
        Else
            MsgBox("No file(s) is selected.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Panel1.Visible = False
        AxShockwaveFlash1.Movie = "\\/xfdf"
    End Sub

    Private Sub MenuItem3_Click() Handles MenuItem3.Click
        If ListView1.SelectedIndices.Count <> 0 Then

            ' One Explorer window opens per selected file, so a folder holding several selected
            ' files opens more than once.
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

            Dim FBD As New FolderBrowserDialog
            Dim n As Integer
            FBD.ShowNewFolderButton = True
            n = 0
            ' n counts files copied so far. A failed FileCopy ends the loop; its error is shown,
            ' then the summary message.
            If FBD.ShowDialog = Windows.Forms.DialogResult.OK Then
                Try
                    For Each p In ListView1.SelectedIndices
                        Dim wl As String = ListView1.Items.Item(p).subitems(4).text
                        FileCopy(wl, FBD.SelectedPath & "\" & My.Computer.FileSystem.GetName(wl))
                        n += 1
                    Next
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Flash Manager")
                End Try
                MsgBox(n.ToString & " File(s) is copied.", MsgBoxStyle.Information, "Flash Manager")
            End If
        Else
            MsgBox("No file(s) is selected.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    Private Sub MenuItem7_Click() Handles MenuItem7.Click
        If ListView1.SelectedIndices.Count <> 0 Then
            ' Closing first means Show starts a fresh form that sees HH already set.
            AboutBox8.Close()
            AboutBox8.HH = 2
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

    ''' <summary>
    ''' While the preview is open, a new single selection replaces what is playing. The context menu
    ''' is off for the bundled video player and on for a plain SWF.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        If ListView1.SelectedIndices.Count = 1 Then
            If Panel1.Visible = True Then

                If FileIO.FileSystem.GetFileInfo(ListView1.FocusedItem.SubItems(4).Text).Extension.ToLower() = ".flv" Or FileIO.FileSystem.GetFileInfo(ListView1.FocusedItem.SubItems(4).Text).Extension.ToLower() = ".f4v" Then
                    AxShockwaveFlash1.Movie = "A"
                    AxShockwaveFlash1.ScaleMode = 0
                    AxShockwaveFlash1.AlignMode = 0

                    Dim spe As New RichTextBox
                    spe.Text = ListView1.FocusedItem.SubItems(4).Text

                    While spe.Text.Contains(":")
                        spe.Find(":")
                        spe.SelectedText = "%3A"
                    End While
                    While spe.Text.Contains("\")
                        spe.Find("\")
                        spe.SelectedText = "/"
                    End While
                    AxShockwaveFlash1.BGColor = -1
                    AxShockwaveFlash1.Movie = My.Application.Info.DirectoryPath & "\VFILE2\EXLPA.swf?VURL=" & spe.Text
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
    ''' The player movie sends this command to toggle full screen. r holds the state: 0 for
    ''' windowed, 1 for full screen. SCH2.PXD is rewritten to match on each switch.
    ''' </summary>
    Private Sub AxShockwaveFlash1_FSCommand(ByVal sender As Object, ByVal e As AxShockwaveFlashObjects._IShockwaveFlashEvents_FSCommandEvent) Handles AxShockwaveFlash1.FSCommand
        If e.command = "lo20sk49" Then
            If e.args = "fullScreen" Then
                If r = 0 Then
                    FileIO.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\VFILE2\SCH2.PXD", "1", False)
                    r = 1
                    Me.Focus()
                    Button5.Visible = False
                    Panel1.Dock = DockStyle.Fill
                    Panel1.BorderStyle = BorderStyle.None
                    AxShockwaveFlash1.Dock = DockStyle.Fill
                    FormBorderStyle = Windows.Forms.FormBorderStyle.None
                    ' Going through Normal first makes Maximized a real state change, so it is
                    ' applied with the borderless style even if the form was already maximized.
                    WindowState = Windows.Forms.FormWindowState.Normal
                    WindowState = Windows.Forms.FormWindowState.Maximized

                ElseIf r = 1 Then
                    FileIO.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\VFILE2\SCH2.PXD", "0", False)
                    r = 0
                    Me.Focus()
                    Button5.Visible = True
                    Panel1.Dock = DockStyle.None
                    Panel1.BorderStyle = BorderStyle.FixedSingle
                    AxShockwaveFlash1.Dock = DockStyle.None
                    ' 302 is the designer height, which leaves room for the Close button at y 306
                    ' inside the panel.
                    AxShockwaveFlash1.Height = 302
                    Panel1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                    ' This puts the panel 18 px inside the list's right edge. At designer size
                    ' that is 12 + 600 - 18 - 386 = 208.
                    Panel1.Left = ListView1.Left + ListView1.Width - 18 - Panel1.Width
                    FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                    WindowState = Windows.Forms.FormWindowState.Normal
                    ' After 50 ms, Timer2_Tick changes the player width by one pixel and back, so
                    ' the control lays itself out again at the restored size.
                    Timer2.Enabled = True

                End If
            End If
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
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
        AxShockwaveFlash1.Width += 1
        AxShockwaveFlash1.Width -= 1
        Timer2.Enabled = False
    End Sub

    Private Sub AxShockwaveFlash1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxShockwaveFlash1.Enter

    End Sub

    ''' <summary>
    ''' Escape always leaves full screen, whatever r holds. Resetting r to 0 makes the next
    ''' fullScreen command enter full screen again.
    ''' </summary>
    Private Sub AxShockwaveFlash1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles AxShockwaveFlash1.PreviewKeyDown
        If e.KeyCode = Keys.Escape Then

            FileIO.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\VFILE2\SCH2.PXD", "0", False)
            r = 0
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
            AxShockwaveFlash1.CtlScale = "NoScale"

            Timer2.Enabled = True
        End If
    End Sub
End Class
