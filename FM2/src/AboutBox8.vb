Public NotInheritable Class AboutBox8
    ''' <summary>
    ''' HH picks the source list: 1 reads Dialog1.ListView1, 2 reads Dialog4.ListView1; any other
    ''' value adds nothing new.
    ''' </summary>
    Public HH As Integer = 0
    ''' <summary>
    ''' RI holds names and RI2 full paths; entries at the same index belong together, so both are
    ''' always added in step.
    ''' </summary>
    Dim RI As New ListBox
    Dim RI2 As New ListBox
    Dim r As Integer = 0
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub AboutBox4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        For Each f In IO.Directory.GetFiles(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists")
            If FileIO.FileSystem.GetFileInfo(f).Extension = ".PLXD" Then
                ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(f))
            End If
        Next

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If ListBox1.SelectedItem Is Nothing Then
            Exit Sub
        End If

        If HH = 1 Then
            ' SubItems(4) holds the file path; the name drops the extension, e.g. "C:\x\game.swf"
            ' gives "game".
            For Each f As ListViewItem In Dialog1.ListView1.SelectedItems
                r += 1
                RI2.Items.Add(f.SubItems(4).Text)
                RI.Items.Add(IO.Path.GetFileNameWithoutExtension(f.SubItems(4).Text))
            Next
        End If

        If HH = 2 Then
            For Each f As ListViewItem In Dialog4.ListView1.SelectedItems
                r += 1
                RI2.Items.Add(f.SubItems(4).Text)
                RI.Items.Add(IO.Path.GetFileNameWithoutExtension(f.SubItems(4).Text))
            Next
        End If

        ' Playlist format: the first line is the item count, then one "name \ path" line per item.
        ' New items go before the existing ones.
        Dim SR As String = (FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\") + ListBox1.SelectedItem + ".PLXD"
        Dim m As New System.IO.StreamReader(SR)

        Dim div2 As Integer = Val(m.ReadLine)
        If div2.ToString <> "" Then
            For d As Integer = 1 To div2

                Dim j As New RichTextBox
                j.Text = m.ReadLine
                Dim val1 As Integer
                ' For "game \ C:\g.swf" the separator starts at 4, so the name is "game" and the
                ' path starts at 7, after the three-character " \ ".
                j.Find(" \")
                val1 = j.SelectionStart


                j.SelectionStart = 0
                j.SelectionLength = val1
                RI.Items.Add(j.SelectedText)

                j.SelectionStart = val1 + 3
                j.SelectionLength = j.TextLength

                RI2.Items.Add(j.SelectedText)
                j.Dispose()




            Next
        End If
        ' The reader is closed before the file is deleted and rewritten.
        m.Close()

        Try
            Kill((FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\") + ListBox1.SelectedItem + ".PLXD")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Flash Manager")
            ' The old file is kept as it was; nothing is added.
            Me.Close()
            Exit Sub
        End Try

        FileOpen(1, (FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\") + ListBox1.SelectedItem + ".PLXD", OpenMode.Append)
        ' The count line must come before the entries for the read loop above.
        PrintLine(1, RI.Items.Count.ToString)
        FileClose(1)

        FileOpen(1, (FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\") + ListBox1.SelectedItem + ".PLXD", OpenMode.Append)

        For k = 0 To RI.Items.Count - 1
            PrintLine(1, RI.Items(k) + " \ " + RI2.Items(k))
        Next
        FileClose(1)
        Form1.ReloadPlaylist(ListBox1.SelectedItem)

        RI.Items.Clear()
        RI2.Items.Clear()

        ' Only new items are counted; nothing is shown when none were added.
        If r = 1 Then
            MsgBox(r.ToString + " Item is added.", MsgBoxStyle.Information, "Flash Manager")
        End If

        If r > 1 Then

            MsgBox(r.ToString + " Items are added.", MsgBoxStyle.Information, "Flash Manager")

        End If
        Me.Close()
    End Sub
End Class
