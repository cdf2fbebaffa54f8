' Runs an external searcher program over chosen drives or a folder, lists the files it reports,
' and lets the user preview, copy or open them. Button1_Click builds the arguments and starts the
' shared searcher process, then Timer1 polls it. Once the process has exited, Timer1_Tick reads
' CLZA2.PXD line by line into ListView1, giving each row a name, extension, size, creation time
' and full path. Menu items and buttons act on the selected rows through the path in subitem 4,
' and the preview panel plays .flv and .f4v files through a player movie and other files directly.
' The fullScreen flag, mirrored to VFILE\SCH2.PXD, tracks whether the preview fills the form, and
' the FSCommand and Escape handlers switch it.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Diagnostics
Public Class Dialog1


    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Long) As Integer

    Public Ch As Integer = 0
    Dim o As New ListBox
    ''' <summary>
    ''' One Process object serves every search. Its StartInfo is rewritten before each Start, and
    ''' every Kill call sits in a Try block because Kill throws when the process was never started
    ''' or has already exited.
    ''' </summary>
    Dim searcher As New Process()
    ''' <summary>
    ''' 0 while the preview is windowed and 1 while it fills the form; only the FSCommand and Escape
    ''' handlers change it.
    ''' </summary>
    Dim fullScreen As Integer = 0
    ''' <summary>
    ''' Reader over the searcher's result file. Timer1_Tick opens it and closes it before deleting
    ''' that file.
    ''' </summary>
    Dim results As StreamReader

    Private Sub Dialog1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Stops polling and ends a search that is still running, so the searcher does not keep
        ' running after the dialog is gone.
        Try
            Timer1.Enabled = False

            searcher.Kill()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Does the same as FormClosed, which runs after it. The second Kill then finds an exited
    ''' process and its exception falls into the empty Catch.
    ''' </summary>
    Private Sub Dialog1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Timer1.Enabled = False

            searcher.Kill()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with one entry per drive, in the order of My.Computer.FileSystem.Drives.
    ''' Button1_Click relies on that order when it maps an entry back to a drive by index.
    ''' </summary>
    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.Icon = Form1.Icon
        ListView1.ContextMenu = ContextMenu1

        ListView1.ContextMenu = ContextMenu1


        For Each drive As DriveInfo In My.Computer.FileSystem.Drives

            ' VolumeLabel throws for a drive that is not ready. That drive is still listed, marked
            ' as not ready, so every later entry stays aligned with its drive index.
            Try
                If drive.VolumeLabel = "" Then
                    ComboBox1.Items.Add("Local Disk" & " " & "(" & drive.Name & ")")
                Else
                    ComboBox1.Items.Add(drive.VolumeLabel & " " & "(" & drive.Name & ")")
                End If
            Catch ex As Exception
                ComboBox1.Items.Add("'Not Ready.'" & " " & "(" & drive.Name & ")")
            End Try



        Next
        ComboBox1.Text = "All drives"

    End Sub

    ''' <summary>
    ''' Starts a search: it resets the list, shows the busy label and launches the searcher with
    ''' drive roots or a folder as arguments. Timer1_Tick finishes the work when the process exits.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Entry 0 is the all-drives choice, and there the list keeps the order the searcher wrote.
        ' A single-drive search is sorted by name.
        If ComboBox1.SelectedIndex <> 0 Then
            ListView1.Sorting = Windows.Forms.SortOrder.Ascending
        Else
            ListView1.Sorting = Windows.Forms.SortOrder.None

        End If


        ' Button10 stays disabled until the search ends, either at notReady below or in
        ' Timer1_Tick.
        Button10.Enabled = False
        Try
            ' Ends a previous search that is still running before StartInfo is reused.
            searcher.Kill()
        Catch ex As Exception

        End Try
        Panel3.Visible = False
        Button10.Visible = True

        AxShockwaveFlash1.CtlScale = "ShowAll"
        AxShockwaveFlash1.Movie = "d"

        Label9.Visible = True
        Label9.BringToFront()

        ListView1.Items.Clear()
        o.Items.Clear()

        ' Arguments is cleared because the all-drives branch appends to it.
        searcher.StartInfo.Arguments = ""

        'hide all windows.
        searcher.StartInfo.CreateNoWindow = True
        searcher.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        searcher.StartInfo.FileName = My.Application.Info.DirectoryPath & "\CLZA2.exe"

        If RadioButton1.Checked = True Then
            If ComboBox1.SelectedIndex = 0 Then
                Dim drive As DriveInfo
                ' Each ready drive root is followed by a bar, so ready drives C:\ and D:\ give
                ' C:\|D:\|. Drives that are not ready are skipped.
                For Each drive In My.Computer.FileSystem.Drives
                    If drive.IsReady = True Then

                        searcher.StartInfo.Arguments &= drive.Name & "|"

                    End If

                Next
                searcher.Start()
                Timer1.Enabled = True
            Else

                ' The drive root is the name of the drive the entry was made from, such as "C:\".
                Dim root As String = My.Computer.FileSystem.Drives(ComboBox1.SelectedIndex - 1).Name

                ' Entry n maps to drive n - 1 because entry 0 is the all-drives choice; for
                ' example, entry 2 is the second drive.
                If My.Computer.FileSystem.Drives(ComboBox1.SelectedIndex - 1).IsReady = True Then
                    searcher.StartInfo.Arguments = root
                    searcher.Start()
                    Timer1.Enabled = True

                Else
                    MsgBox(ComboBox1.Items.Item(ComboBox1.SelectedIndex).ToString & " " & "Device is not ready, so we couldn't get data from it.", MsgBoxStyle.Information, "Flash Manager")
                    ' No process is started on this path, so the UI is restored at notReady
                    ' instead of waiting for Timer1.
                    GoTo notReady


                End If
            End If
        Else

            ' The quotes keep a path with spaces as one argument; a trailing backslash is doubled
            ' so that it does not escape the closing quote, as in "C:\\".
            searcher.StartInfo.Arguments = ControlChars.Quote & TextBox1.Text & If(TextBox1.Text.EndsWith("\"), "\", "") & ControlChars.Quote

            searcher.Start()
            Timer1.Enabled = True

        End If

        ' Skips notReady. After a started search, Timer1_Tick re-enables Button10 and hides
        ' Label9.
        GoTo last

notReady:
        Button10.Enabled = True
        Label9.Visible = False


last:
    End Sub

    ''' <summary>
    ''' Opens the preview panel and plays the focused row's file; with several rows selected, only
    ''' the focused one plays. Subitem 4 holds the full path written by Timer1_Tick.
    ''' </summary>
    Private Sub MenuItem1_Click() Handles MenuItem1.Click
        If ListView1.SelectedIndices.Count <> 0 Then

            Panel1.Visible = True

            ' The extension comparison ignores case, so ".FLV" plays through the video player too.
            If FileIO.FileSystem.GetFileInfo(ListView1.FocusedItem.SubItems.Item(4).Text).Extension.ToLower() = ".flv" Or FileIO.FileSystem.GetFileInfo(ListView1.FocusedItem.SubItems.Item(4).Text).Extension.ToLower() = ".f4v" Then
                AxShockwaveFlash1.Movie = "A"
                AxShockwaveFlash1.ScaleMode = 0
                AxShockwaveFlash1.AlignMode = 0

                Dim urlPath As New RichTextBox
                urlPath.Text = ListView1.FocusedItem.SubItems.Item(4).Text

                ' Each pass replaces the first remaining colon, and the backslash loop below turns
                ' separators into slashes. For example, C:\v\a.flv becomes C%3A/v/a.flv for the
                ' VURL value.
                Do While urlPath.Text.Contains(":")

                    urlPath.Find(":")

                    urlPath.SelectedText = "%3A"

                Loop
                Do While urlPath.Text.Contains("\")

                    urlPath.Find("\")

                    urlPath.SelectedText = "/"

                Loop


                AxShockwaveFlash1.BGColor = -1


                ' The video plays inside the player movie in VFILE, which receives the file
                ' through its VURL parameter. Other files are loaded as the movie itself.
                AxShockwaveFlash1.Movie = My.Application.Info.DirectoryPath & "\VFILE\EXLPA.swf?VURL=" & urlPath.Text

            Else
                AxShockwaveFlash1.Movie = "X"
                AxShockwaveFlash1.ScaleMode = 0
                AxShockwaveFlash1.AlignMode = 0
                AxShockwaveFlash1.Movie = ListView1.FocusedItem.SubItems.Item(4).Text
                AxShockwaveFlash1.BGColor = -1

            End If
            ' Play errors are ignored, so a file the control cannot play leaves the panel open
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
        Panel1.Visible = False
        AxShockwaveFlash1.Movie = "\\/xfdf"
    End Sub

    ''' <summary>
    ''' Opens the folder of each selected file in the shell. Two selected files in one folder open
    ''' that folder twice.
    ''' </summary>
    Private Sub MenuItem3_Click() Handles MenuItem3.Click

        If ListView1.SelectedIndices.Count <> 0 Then
            For Each i As Object In ListView1.SelectedIndices
                Process.Start(My.Computer.FileSystem.GetFileInfo(ListView1.Items(i).SubItems(4).Text).Directory.FullName)
            Next
        Else
            MsgBox("No file(s) is selected.", MsgBoxStyle.Information, "Flash Manager")
        End If


    End Sub
    Private Sub ListBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub
    Private Sub MenuItem6_Click() Handles MenuItem6.Click
        If ListView1.SelectedIndices.Count <> 0 Then

            ' Copies every selected file into the chosen folder under its own file name.
            Dim folderBrowser As New FolderBrowserDialog
            folderBrowser.ShowNewFolderButton = True

            Dim copied As Integer = 0

            If folderBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' A failed copy ends the loop; its error is shown, then the files copied so far.
                Try
                    For Each i As Object In ListView1.SelectedIndices
                        Dim source As String = ListView1.Items(i).subitems(4).text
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

            ' Closing the default instance first means Show opens a new one that sees Source set
            ' before it loads.
            AboutBox8.Close()
            AboutBox8.Source = 1
            AboutBox8.Show()

        Else
            MsgBox("No file(s) is selected.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ListView1.Sorting = Windows.Forms.SortOrder.Descending

    End Sub

    ''' <summary>
    ''' While the preview panel is open and exactly one row is selected, the preview follows the
    ''' selection. It uses the same path encoding as MenuItem1_Click, and it also turns the
    ''' control's menu off for the video player and on for a movie loaded directly.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged


        If ListView1.SelectedIndices.Count = 1 Then
            If Panel1.Visible = True Then
                If FileIO.FileSystem.GetFileInfo(ListView1.FocusedItem.SubItems.Item(4).Text).Extension.ToLower() = ".flv" Or FileIO.FileSystem.GetFileInfo(ListView1.FocusedItem.SubItems.Item(4).Text).Extension.ToLower() = ".f4v" Then
                    AxShockwaveFlash1.Movie = "A"
                    AxShockwaveFlash1.ScaleMode = 0
                    AxShockwaveFlash1.AlignMode = 0

                    Dim urlPath As New RichTextBox
                    urlPath.Text = ListView1.FocusedItem.SubItems.Item(4).Text

                    Do While urlPath.Text.Contains(":")

                        urlPath.Find(":")

                        urlPath.SelectedText = "%3A"

                    Loop
                    Do While urlPath.Text.Contains("\")

                        urlPath.Find("\")

                        urlPath.SelectedText = "/"

                    Loop


                    AxShockwaveFlash1.BGColor = -1


                    AxShockwaveFlash1.Movie = My.Application.Info.DirectoryPath & "\VFILE\EXLPA.swf?VURL=" & urlPath.Text
                    AxShockwaveFlash1.Menu = False

                Else
                    AxShockwaveFlash1.Movie = "X"
                    AxShockwaveFlash1.ScaleMode = 0
                    AxShockwaveFlash1.AlignMode = 0
                    AxShockwaveFlash1.Movie = ListView1.FocusedItem.SubItems.Item(4).Text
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

    Private Sub AxShockwaveFlash1_FSCommand(ByVal sender As Object, ByVal e As AxShockwaveFlashObjects._IShockwaveFlashEvents_FSCommandEvent) Handles AxShockwaveFlash1.FSCommand
        ' fullScreen holds the display state, 0 for windowed and 1 for full screen. Each matching command
        ' toggles it and writes the same 1 or 0 to SCH2.PXD.
        If e.command = "lo20sk49" AndAlso e.args = "fullScreen" Then
            If fullScreen = 0 Then

                FileIO.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\VFILE\SCH2.PXD", "1", False)

                fullScreen = 1
                Me.Focus()
                Button5.Visible = False
                Panel1.Dock = DockStyle.Fill
                Panel1.BorderStyle = BorderStyle.None
                AxShockwaveFlash1.Dock = DockStyle.Fill
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                Me.WindowState = FormWindowState.Normal
                Me.WindowState = FormWindowState.Maximized
                Button10.Visible = False
                Button5.Visible = False

            ElseIf fullScreen = 1 Then

                FileIO.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\VFILE\SCH2.PXD", "0", False)

                fullScreen = 0
                Me.Focus()
                Button5.Visible = True

                Panel1.Dock = DockStyle.None

                Panel1.BorderStyle = BorderStyle.FixedSingle
                AxShockwaveFlash1.Dock = DockStyle.None
                AxShockwaveFlash1.Height = 302
                Panel1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                ' Puts the panel's right edge 18 pixels inside ListView1's right edge. For
                ' example, a Left of 12, a Width of 600 and a panel width of 400 give 194.
                Panel1.Left = ListView1.Left + ListView1.Width - 18 - Panel1.Width
                Button10.Visible = True
                Button5.Visible = True
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                Me.WindowState = FormWindowState.Normal
                ' Timer2 runs once to resize the control after the layout change.
                Timer2.Enabled = True
            End If

        End If

    End Sub


    Private Sub AxShockwaveFlash1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxShockwaveFlash1.Enter

    End Sub

    ''' <summary>
    ''' Stops the search and the timer before closing, as the closing handlers also do.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            searcher.Kill()
        Catch ex As Exception

        End Try
        Timer1.Enabled = False
        Me.Close()

    End Sub

    ''' <summary>
    ''' Buttons 3, 4, 8 and 7 run the same handlers as the matching context menu items.
    ''' </summary>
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

    ''' <summary>
    ''' Widens the control by one pixel and back, which puts it through two resizes after the
    ''' docking change. It then disables itself, so it runs once each time it is started.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        AxShockwaveFlash1.Width += 1
        AxShockwaveFlash1.Width -= 1
        Timer2.Enabled = False

    End Sub

    ''' <summary>
    ''' Escape leaves full screen the same way FSCommand does and also sets the scale mode. It
    ''' writes 0 and resets the layout even when the preview is already windowed.
    ''' </summary>
    Private Sub AxShockwaveFlash1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles AxShockwaveFlash1.PreviewKeyDown
        If e.KeyCode = Keys.Escape Then

            FileIO.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\VFILE\SCH2.PXD", "0", False)

            fullScreen = 0
            Button10.Visible = True
            Button5.Visible = True
            Me.Focus()

            Panel1.Dock = DockStyle.None

            Panel1.BorderStyle = BorderStyle.FixedSingle
            AxShockwaveFlash1.Dock = DockStyle.None
            AxShockwaveFlash1.Height = 302
            Panel1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            Panel1.Left = ListView1.Left + ListView1.Width - 18 - Panel1.Width
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.WindowState = FormWindowState.Normal
            AxShockwaveFlash1.CtlScale = "NoScale"
            Timer2.Enabled = True

        End If
    End Sub


    ''' <summary>
    ''' Polls the searcher on each tick and does nothing until the process has exited. Then it stops
    ''' polling and reads the result file.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If searcher.HasExited = True Then
            Timer1.Enabled = False

            results = New StreamReader(My.Application.Info.DirectoryPath & "\CLZA2.PXD")


            Do

                ' At end of file ReadLine returns Nothing, and VB's = treats Nothing as equal to
                ' "", so either a blank line or the end of the file ends the read.
                Dim found As String = results.ReadLine()

                If found = "" Then


                    GoTo listRead

                ElseIf Not IO.File.Exists(found) Then
                    ' A file deleted since the search is left out.
                Else

                    ' Sizes under 1024 bytes show in bytes, sizes up to 1048575 show in KB, and
                    ' sizes from 1048576 on show in MB.
                    Dim length As Long = FileLen(found)
                    Dim size As String = length.ToString
                    Dim sizeText As String = ""
                    If length < 1024 Then


                        sizeText = length.ToString & " " & "Bytes"

                    ElseIf length >= 1024 And length < 1048576 Then


                        size = Val(size) / 1024

                        Dim kilobytes As New RichTextBox
                        kilobytes.Text = size
                        ' The text comes from the current culture, so its decimal separator is found.
                        If kilobytes.Find(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) >= 0 Then
                            ' After Find, the selection starts at the separator. Moving it three
                            ' places on and deleting the rest keeps two decimals, so 2000 bytes
                            ' give 1.953125 and show as 1.95 KB. A value with fewer decimals, such
                            ' as 1.5, is left whole.
                            kilobytes.SelectionStart += 3
                            kilobytes.SelectionLength = kilobytes.TextLength
                            kilobytes.SelectedText = ""
                        End If

                        sizeText = kilobytes.Text & " " & "KB"
                        kilobytes.Dispose()


                    ElseIf length >= 1048576 Then

                        ' Applies the same two-decimal cut. For example, 5242880 bytes give 5,
                        ' which has no separator and shows as 5 MB.
                        size = Val(size) / 1048576

                        Dim megabytes As New RichTextBox
                        megabytes.Text = size
                        If megabytes.Find(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) >= 0 Then
                            megabytes.SelectionStart += 3
                            megabytes.SelectionLength = megabytes.TextLength
                            megabytes.SelectedText = ""
                        End If

                        sizeText = megabytes.Text & " " & "MB"
                        megabytes.Dispose()

                    End If


                    ' Files of 1073741824 bytes or more are shown in MB too.

                    Dim details(3) As String

                    ' The file name is the item text, subitem 0, so these four values land at
                    ' subitems 1 to 4. The other handlers read the path from subitem 4.
                    details(0) = My.Computer.FileSystem.GetFileInfo(found).Extension

                    details(1) = sizeText

                    ' The DateTime becomes text in the current culture's format.
                    details(2) = My.Computer.FileSystem.GetFileInfo(found).CreationTime

                    details(3) = found

                    Me.ListView1.Items.Add(My.Computer.FileSystem.GetName(found)).SubItems.AddRange(details)


                End If
            Loop

listRead:
            ' The reader is closed first, so the result file can be deleted.
            results.Close()

            ' Each delete has its own Try, so a missing CLZA2.PXD does not stop CLZA.PXD from
            ' being removed.
            Try
                Kill(My.Application.Info.DirectoryPath & "\CLZA2.PXD")

            Catch exx As Exception

            End Try
            Try
                Kill(My.Application.Info.DirectoryPath & "\CLZA.PXD")
            Catch exxx As Exception

            End Try

            Button10.Enabled = True
            Label9.Visible = False
            MsgBox("Search Completed.", MsgBoxStyle.Information, "Flash Manager")

        End If


    End Sub

    Private Sub Dialog1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub


    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        Dim folderBrowser As New FolderBrowserDialog
        ' Starts the folder dialog at the typed path when there is one. If setting that path
        ' fails, the error is ignored.
        If TextBox1.Text <> "" Then
            Try
                folderBrowser.SelectedPath = TextBox1.Text
            Catch ex As Exception

            End Try
        End If


        folderBrowser.ShowNewFolderButton = True

        If folderBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = folderBrowser.SelectedPath
        End If

    End Sub

    Private Sub Button10_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Shows Panel3 again, which Button1_Click hides when a search starts.
        Panel3.Visible = True
        Button10.Visible = False
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Drive mode enables the drive list, while folder mode enables the path box and the browse
        ' button. Button1_Click reads RadioButton1 to choose which input to use.
        If RadioButton1.Checked = True Then


            ComboBox1.Enabled = True

            TextBox1.Enabled = False
            Button9.Enabled = False

        Else

            ComboBox1.Enabled = False

            TextBox1.Enabled = True
            Button9.Enabled = True

        End If
    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MsgBox("Use this tool to search the drives of the computer for flash files (*.swf , *.flv , *.f4v).", MsgBoxStyle.Information, "Flash Manager")
    End Sub
End Class
