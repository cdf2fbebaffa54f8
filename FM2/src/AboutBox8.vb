''' <summary>
''' Adds the items selected in Dialog1's or Dialog4's list view to an existing .PLXD playlist picked
''' from ListBox1. On load it lists the playlists. Button2 first puts the new entries into the
''' paired names/paths lists and then appends the playlist's existing entries read from its file. It
''' then deletes the file and rewrites it as a count line followed by "name \ path" lines, so new
''' entries come first. Finally it asks Form1 to reload the playlist. Source must be set before
''' Button2 is clicked.
''' </summary>
Public NotInheritable Class AboutBox8
    ''' <summary>
    ''' Source picks the source list: 1 reads Dialog1.ListView1, 2 reads Dialog4.ListView1; any other
    ''' value adds nothing new.
    ''' </summary>
    Public Source As Integer = 0
    ''' <summary>
    ''' names holds names and paths their full paths; entries at the same index belong together, so both are
    ''' always added in step.
    ''' </summary>
    Dim names As New ListBox
    Dim paths As New ListBox
    ''' <summary>
    ''' Counts only newly selected items, not entries read back from the file; it drives the closing
    ''' message.
    ''' </summary>
    Dim added As Integer = 0
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub AboutBox8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Lists only files whose extension is ".PLXD" in the Playlists folder beside the
        ' application directory, shown without extension.
        For Each f In IO.Directory.GetFiles(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists")
            If FileIO.FileSystem.GetFileInfo(f).Extension = ".PLXD" Then
                ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(f))
            End If
        Next

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' With no playlist chosen nothing is read, deleted or written.
        If ListBox1.SelectedItem Is Nothing Then
            Exit Sub
        End If

        If Source = 1 Then
            For Each item As ListViewItem In Dialog1.ListView1.SelectedItems
                added += 1
                ' Sub-item 4 holds the full path; the name is that path without folder or
                ' extension, e.g. "C:\a\song.swf" gives "song".
                paths.Items.Add(item.SubItems(4).Text)
                names.Items.Add(IO.Path.GetFileNameWithoutExtension(item.SubItems(4).Text))
            Next
        End If

        If Source = 2 Then
            For Each item As ListViewItem In Dialog4.ListView1.SelectedItems
                added += 1
                paths.Items.Add(item.SubItems(4).Text)
                names.Items.Add(IO.Path.GetFileNameWithoutExtension(item.SubItems(4).Text))
            Next
        End If

        Dim playlistPath As String = (FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\") + ListBox1.SelectedItem + ".PLXD"
        Dim reader As New System.IO.StreamReader(playlistPath)

        ' Val takes the leading number of the first line; an empty or non-numeric line gives 0, so
        ' no entries are read.
        Dim count As Integer = Val(reader.ReadLine)
        If count.ToString <> "" Then
            For d As Integer = 1 To count

                Dim entry As New RichTextBox
                entry.Text = reader.ReadLine
                Dim separatorAt As Integer
                ' Splits a "name \ path" line: for "song \ C:\x.swf" the match starts at 4, so the
                ' name is the first 4 characters and the path starts at 4+3=7, skipping " \ ".
                entry.Find(" \")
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
        ' The reader must be closed before the file is deleted below.
        reader.Close()

        Try
            Kill((FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\") + ListBox1.SelectedItem + ".PLXD")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Flash Manager")
            ' The old file is kept as it was; nothing is added.
            Me.Close()
            Exit Sub
        End Try

        ' Append mode recreates the deleted file; the first line is the total count of new plus
        ' existing entries.
        FileOpen(1, (FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\") + ListBox1.SelectedItem + ".PLXD", OpenMode.Append)
        PrintLine(1, names.Items.Count.ToString)
        FileClose(1)

        FileOpen(1, (FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\") + ListBox1.SelectedItem + ".PLXD", OpenMode.Append)

        For k = 0 To names.Items.Count - 1
            ' Writes the same "name \ path" format that the reader above splits.
            PrintLine(1, names.Items(k) + " \ " + paths.Items(k))
        Next
        FileClose(1)
        Form1.ReloadPlaylist(ListBox1.SelectedItem)

        names.Items.Clear()
        paths.Items.Clear()

        ' Zero added items show no message; one uses the singular wording.
        If added = 1 Then
            MsgBox(added.ToString + " Item is added.", MsgBoxStyle.Information, "Flash Manager")
        End If

        If added > 1 Then

            MsgBox(added.ToString + " Items are added.", MsgBoxStyle.Information, "Flash Manager")

        End If
        Me.Close()
    End Sub
End Class
