''' <summary>
''' Flash Files Downloader: FDTZ.exe lists the flash links of a page, the selected ones are
''' downloaded to a folder, and AboutBox9 hands a playlist name to AddDownloadsToPlaylist to add them.
''' </summary>
Public Class Dialog2

    Dim detector As New Process()
    ''' <summary>
    ''' The files downloaded in this window: downloadedPaths holds the full paths, downloadedNames the names without
    ''' extension at the same index.
    ''' </summary>
    Dim downloadedPaths As New ListBox
    Dim downloadedNames As New ListBox

    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Form1.Icon
    End Sub

    Private Sub Dialog2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Timer1.Enabled = False
            detector.Kill()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then
            MsgBox("Please enter the page address.", MsgBoxStyle.Information, "Flash Manager")
            Exit Sub
        End If
        ListBox1.Items.Clear()
        Button1.Enabled = False
        Label9.Visible = True
        Label9.BringToFront()
        ' FDTZ reads "address|flag": 0 scans the page source only, 1 the loaded page too. It
        ' writes the links, one a line, to FDTZ2.PXD beside itself.
        detector.StartInfo.FileName = My.Application.Info.DirectoryPath & "\FDTZ.exe"
        If RadioButton1.Checked = True Then
            detector.StartInfo.Arguments = ControlChars.Quote & TextBox1.Text & "|0" & ControlChars.Quote
        Else
            detector.StartInfo.Arguments = ControlChars.Quote & TextBox1.Text & "|1" & ControlChars.Quote
        End If
        detector.StartInfo.CreateNoWindow = True
        detector.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        detector.Start()
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If detector.HasExited = True Then
            Timer1.Enabled = False
            ' FDTZ deletes the old file first, so a page it could not read leaves none.
            If FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\FDTZ2.PXD") Then
                For Each link As String In IO.File.ReadAllLines(My.Application.Info.DirectoryPath & "\FDTZ2.PXD")
                    If link <> "" Then ListBox1.Items.Add(link)
                Next
            End If
            Button1.Enabled = True
            Label9.Visible = False
            MsgBox(ListBox1.Items.Count.ToString & " File(s) is found.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim folderBrowser As New FolderBrowserDialog
        folderBrowser.ShowNewFolderButton = True
        If folderBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBox2.Text = folderBrowser.SelectedPath
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ListBox1.SelectedItems.Count = 0 Then
            MsgBox("No file(s) is selected.", MsgBoxStyle.Information, "Flash Manager")
            Exit Sub
        End If
        If TextBox2.Text = "" Then
            MsgBox("Please select a folder.", MsgBoxStyle.Information, "Flash Manager")
            Exit Sub
        End If
        Dim downloaded As Integer = 0
        Dim wc As New Net.WebClient
        For Each link As String In ListBox1.SelectedItems
            Try
                ' The file keeps the name of the link's last part, without its query.
                Dim fileName As String = IO.Path.GetFileName(New Uri(link).LocalPath)
                wc.DownloadFile(link, TextBox2.Text & "\" & fileName)
                downloadedPaths.Items.Add(TextBox2.Text & "\" & fileName)
                downloadedNames.Items.Add(IO.Path.GetFileNameWithoutExtension(fileName))
                downloaded += 1
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Flash Manager")
            End Try
        Next
        MsgBox(downloaded.ToString & " File(s) is downloaded.", MsgBoxStyle.Information, "Flash Manager")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If downloadedPaths.Items.Count <> 0 Then
            AboutBox9.Close()
            AboutBox9.Show()
        Else
            MsgBox("No file(s) is downloaded.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    ''' <summary>
    ''' Adds the downloaded files to the playlist named playlistName (Nothing when none was chosen: then nothing
    ''' changes), before its items as AboutBox8 does, and reloads it if Form1 shows it.
    ''' </summary>
    Public Sub AddDownloadsToPlaylist(ByVal playlistName As String)
        If playlistName = "" Then Exit Sub
        Dim playlistPath As String = FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & playlistName & ".PLXD"
        Dim old As New ListBox
        Dim SR As New IO.StreamReader(playlistPath)
        For i As Integer = 1 To Val(SR.ReadLine)
            Dim entry As String = SR.ReadLine
            If entry IsNot Nothing Then old.Items.Add(entry)
        Next
        SR.Close()
        ' First line: the item count; then one "name \ path" line per item.
        Dim SW As New IO.StreamWriter(playlistPath, False)
        SW.WriteLine((downloadedPaths.Items.Count + old.Items.Count).ToString)
        For k As Integer = 0 To downloadedPaths.Items.Count - 1
            SW.WriteLine(downloadedNames.Items(k) & " \ " & downloadedPaths.Items(k))
        Next
        For Each entry As String In old.Items
            SW.WriteLine(entry)
        Next
        SW.Close()
        Form1.ReloadPlaylist(playlistName)
        MsgBox(downloadedPaths.Items.Count.ToString & " Item(s) is added.", MsgBoxStyle.Information, "Flash Manager")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MsgBox("Use this tool to find the flash files (*.swf , *.flv , *.f4v) of a web page and download them.", MsgBoxStyle.Information, "Flash Manager")
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub
End Class
