''' <summary>
''' Lists the .PLXD playlists found in a Playlists folder under the application directory's parent,
''' and shows the chosen playlist's entries as a name and an extension, with each entry's full path
''' kept in the item's Tag. Button2 reads those tags for the selected entries, measures each file,
''' and adds its name, extension, size, creation time and path as rows to Dialog5's list view.
''' Button1 closes the form.
''' </summary>
Public NotInheritable Class AboutBox11

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.Close()

    End Sub

    Private Sub AboutBox11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim playlistFiles() As String = IO.Directory.GetFiles(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists")

        For Each playlistFile In playlistFiles

            If FileIO.FileSystem.GetFileInfo(playlistFile).Extension = ".PLXD" Then

                ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(playlistFile))

            End If

        Next

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim index As Object
        Dim filePath As String
        Dim details() As String
        Dim size As String
        Dim FileBytes As Long

        Try
            ' With nothing selected, only a message is shown and Dialog5 gets no rows.
            If ListView1.SelectedIndices.Count = 0 Then

                MsgBox("No file(s) selected in the playlist.", MsgBoxStyle.Information)

                Exit Sub
            End If

            For Each index In ListView1.SelectedIndices
                ' The Tag holds the full path set when the playlist was loaded.
                filePath = ListView1.Items.Item(index).tag
                FileBytes = FileSystem.FileLen(filePath)
                size = CStr(FileBytes)
                Dim sizeText As String = ""

                If FileBytes < 1024 Then
                    sizeText = CStr(FileBytes) & " Bytes"

                Else
                    ' The size is divided as a Double, and assigning it to a String formats it in
                    ' the current culture. That is why the culture's own decimal separator is
                    ' searched for next.
                    If FileBytes >= 1024 And FileBytes < 1048576 Then ' 1 Mb
                        size = Val(size) / 1024

                        Dim kilobytes As New RichTextBox

                        kilobytes.Text = size
                        If kilobytes.Find(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) >= 0 Then
                            ' Find selects the separator, so moving three places keeps it and two
                            ' digits; the rest is deleted, truncating rather than rounding. For
                            ' example, 1000000 bytes gives 976.5625 and is shown as 976.56 KB.
                            kilobytes.SelectionStart += 3
                            kilobytes.SelectionLength = kilobytes.TextLength
                            kilobytes.SelectedText = ""
                        End If
                        sizeText = kilobytes.Text & " KB"
                        kilobytes.Dispose()

                    Else
                        ' Files of 1 GB or more are shown in MB too.
                        If FileBytes >= 1048576 Then  ' 1 MB and more

                            ' For example, 1500000 bytes gives 1.430511... and is shown as 1.43
                            ' MB, while 5242880 bytes gives 5 and has no separator to trim.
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
                    End If

                End If
                ' This makes four sub-items after the name column: extension, size text, creation
                ' time and full path.
                ReDim details(3)

                details(0) = My.Computer.FileSystem.GetFileInfo(filePath).Extension
                details(1) = sizeText
                details(2) = CStr(My.Computer.FileSystem.GetFileInfo(filePath).CreationTime)
                details(3) = filePath

                ' Rows are appended without clearing, so repeated clicks add the same files again.
                Dialog5.ListView1.Items.Add(My.Computer.FileSystem.GetName(filePath)).SubItems.AddRange(details)
            Next


        Catch ex As Exception

            ' An error stops the loop, but rows already added to Dialog5 stay there.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        Dim SR As IO.StreamReader
        Dim separatorAt As Integer

        Dim item As ListViewItem
        Dim entry As RichTextBox
        Dim cnt As Double


        Try

            ListView1.Items.Clear()

            If FileIO.FileSystem.FileExists(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & _
            ListBox1.SelectedItem.ToString & ".PLXD") = False Then Exit Sub

            SR = New IO.StreamReader(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & _
                  ListBox1.SelectedItem.ToString & ".PLXD")

            ' The first line of a playlist holds its entry count, and each following line holds
            ' one entry. A count line that is not numeric gives Val zero, so no entries are read.
            For cnt = 0 To Val(SR.ReadLine) - 1
                entry = New RichTextBox
                entry.Text = SR.ReadLine
                separatorAt = 0
                entry.Find(" \ ")
                ' After Find, SelectionStart is the index of " \ ". For example, "Song \
                ' C:\Music\Song.mp3" gives 4, so the name is "Song" and the path starts at index
                ' 7.
                separatorAt = entry.SelectionStart
                entry.SelectionStart = 0
                entry.SelectionLength = separatorAt
                item = New ListViewItem
                item.Text = entry.SelectedText
                entry.SelectionStart = separatorAt + 3
                entry.SelectionLength = entry.TextLength
                item.Tag = entry.SelectedText
                ' The second column shows the path's extension, for example .mp3.
                item.SubItems.Add(FileIO.FileSystem.GetFileInfo(entry.SelectedText).Extension)
                ListView1.Items.Add(item)

            Next

            SR.Close()

        Catch ex As Exception
            ' The playlist file is released and the error shown with what was listed.
            If SR IsNot Nothing Then SR.Close()
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
