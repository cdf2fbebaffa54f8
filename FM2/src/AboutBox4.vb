''' <summary>
''' Copies the items selected in Form1.ListView1 into another playlist file chosen from ListBox1.
''' Load lists every .PLXD file in the Playlists folder, which sits beside the application's
''' directory under its parent. Button2 reads the target file's count line and its "name \ path"
''' lines into the hidden names and paths list boxes after the copied items. It then deletes the
''' file and writes it again with the new total, so the copied items come first.
''' </summary>
Public NotInheritable Class AboutBox4
    Dim names As New ListBox
    Dim paths As New ListBox
    Dim copied As Integer = 0
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub
    Private Sub AboutBox4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each playlistFile As String In System.IO.Directory.GetFiles(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists")
            ' The playlist named in Form1.PlaylistsButton is left out, so the open playlist is not offered as
            ' a target.
            If IO.Path.GetFileNameWithoutExtension(playlistFile) <> Form1.PlaylistsButton.Text And FileIO.FileSystem.GetFileInfo(playlistFile).Extension = ".PLXD" Then
                ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(playlistFile))
            End If
        Next
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox1.SelectedItem Is Nothing Then
            MsgBox("Please select a playlist.", MsgBoxStyle.Information, "Flash Manager")
            Exit Sub
        End If
        ' names holds item texts and paths their tags at matching indices; copied items go in first, so
        ' they come before the existing entries in the rewritten file.
        For Each index As Object In Form1.ListView1.SelectedIndices
            copied = copied + 1
            paths.Items.Add(Form1.ListView1.Items.Item(index).tag)
            names.Items.Add(Form1.ListView1.Items.Item(index).text)
        Next
        ' The target path is rebuilt from the selected name in the same way Load found it, so it
        ' points at one of the listed files.
        Dim playlistPath As String = FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + ListBox1.SelectedItem + ".PLXD"
        Dim reader As New IO.StreamReader(playlistPath)
        ' Val reads the leading number on the first line; a blank or non-numeric line gives 0, so
        ' no entries are read.
        Dim count As Integer = Val(reader.ReadLine)
        If count.ToString <> "" Then
            For x As Integer = 1 To count
                Dim entry As New RichTextBox
                entry.Text = reader.ReadLine
                ' Each entry is "name \ path". For "Song \ C:\a.swf", Find puts SelectionStart at
                ' 4, so the name is "Song" and the path starts at 4 + 3 = 7, giving "C:\a.swf".
                entry.Find(" \")
                Dim separatorAt As Integer
                separatorAt = entry.SelectionStart
                entry.SelectionStart = 0
                entry.SelectionLength = separatorAt
                names.Items.Add(entry.SelectedText)
                entry.SelectionStart = separatorAt + 3
                entry.SelectionLength = entry.TextLength
                paths.Items.Add(entry.SelectedText)
                entry.Dispose()
            Next
        End If
        reader.Close()
        Try
            ' The file is removed first because the Append mode below would otherwise add to the
            ' old content instead of replacing it.
            Kill(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + ListBox1.SelectedItem + ".PLXD")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Flash Manager")
            ' The old file is kept as it was; nothing is copied.
            Close()
            Exit Sub
        End Try
        ' Append on the now-missing file creates it, and file number 1 is closed before it is
        ' opened again.
        FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + ListBox1.SelectedItem + ".PLXD", OpenMode.Append)
        ' The count includes both the copied items and the existing entries, matching the number
        ' of lines written next.
        PrintLine(1, names.Items.Count.ToString)
        FileClose(1)
        FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + ListBox1.SelectedItem + ".PLXD", OpenMode.Append)
        For p As Integer = 0 To names.Items.Count - 1
            ' This writes the same "name \ path" layout that the parsing above expects.
            PrintLine(1, names.Items(p) + " \ " + paths.Items(p))
        Next
        FileClose(1)
        ' No count message is shown when copied is 0.
        If copied = 1 Then
            MsgBox(copied.ToString + " Item is copied.", MsgBoxStyle.Information, "Flash Manager")
        End If
        If copied > 1 Then
            MsgBox(copied.ToString + " Items are copied.", MsgBoxStyle.Information, "Flash Manager")
        End If
        ' Form1's Move waits for this OK before it takes the items out of the open playlist.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub
End Class
