''' <summary>
''' Exports the chosen playlists by copying each .PLXD file from the Playlists folder to a folder
''' the user picks.
''' </summary>
Public NotInheritable Class aboutbox3
    Dim p As Integer = 0
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reset so a second export from the same dialog starts counting at zero.
        p = 0
        If ListBox1.SelectedIndices.Count <> 0 Then
            Dim F As New FolderBrowserDialog
            F.ShowNewFolderButton = True
            If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                For Each a As Object In ListBox1.SelectedItems
                    ' Counted before the overwrite prompt and taken back when the replacement is
                    ' declined.
                    p += 1
                    If FileIO.FileSystem.FileExists(F.SelectedPath + "\" + a + ".PLXD") = False Then
                        FileCopy(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + a + ".PLXD", F.SelectedPath + "\" + a + ".PLXD")
                    Else
                        If MsgBox("Another playlist with the name ' " + a + ".PLXD" + " ' already exists." & vbNewLine & "Do you want to replace it with this one ? ", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle), "Flash Manager") = MsgBoxResult.Yes Then
                            FileCopy(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + a + ".PLXD", F.SelectedPath + "\" + a + ".PLXD")
                        Else
                            p -= 1
                        End If
                    End If
                Next
                If p = 1 Then
                    MsgBox("One playlist was exported.", MsgBoxStyle.Information, "Flash Manager")
                Else
                    MsgBox(p.ToString + " playlists were exported.", MsgBoxStyle.Information, "Flash Manager")
                End If

            End If
        Else
            MsgBox("Please select a playlist.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    Private Sub AboutBox3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Playlists sit beside the application folder: an app in ...\App\bin reads
        ' ...\App\Playlists.
        For Each t As String In System.IO.Directory.GetFiles(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists")
            ' The match is case-sensitive, so a file ending in ".plxd" is not listed.
            If FileIO.FileSystem.GetFileInfo(t).Extension = ".PLXD" Then
                ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(t))
            End If
        Next
    End Sub

End Class
