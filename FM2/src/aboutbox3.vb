''' <summary>
''' Exports playlists by copying them from the application's Playlists folder to a folder the user
''' picks. Load fills ListBox1 with the name of each .PLXD file found there. Button2 copies every
''' selected name under the same file name. It asks before replacing an existing file and then
''' reports how many files were copied. Button1 only closes the form.
''' </summary>
Public NotInheritable Class aboutbox3
    Dim exported As Integer = 0
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        exported = 0
        ' With nothing selected, only the prompt is shown and no folder dialog opens.
        If ListBox1.SelectedIndices.Count <> 0 Then
            Dim folderBrowser As New FolderBrowserDialog
            folderBrowser.ShowNewFolderButton = True
            ' Cancelling the folder dialog copies nothing and shows no message.
            If folderBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then
                For Each playlist As Object In ListBox1.SelectedItems
                    ' Counted before the overwrite prompt and taken back when the replacement is
                    ' declined.
                    exported += 1
                    ' The destination name is the listed name plus ".PLXD", the same name the
                    ' source has in the Playlists folder.
                    If FileIO.FileSystem.FileExists(folderBrowser.SelectedPath + "\" + playlist + ".PLXD") = False Then
                        FileCopy(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + playlist + ".PLXD", folderBrowser.SelectedPath + "\" + playlist + ".PLXD")
                    Else
                        If MsgBox("Another playlist with the name ' " + playlist + ".PLXD" + " ' already exists." & vbNewLine & "Do you want to replace it with this one ? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Flash Manager") = MsgBoxResult.Yes Then
                            FileCopy(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + playlist + ".PLXD", folderBrowser.SelectedPath + "\" + playlist + ".PLXD")
                        Else
                            exported -= 1
                        End If
                    End If
                Next
                ' For example, with three playlists selected and one replacement declined,
                ' exported ends at 2 and the plural message is shown. If every replacement is
                ' declined, it reports "0 playlists".
                If exported = 1 Then
                    MsgBox("One playlist was exported.", MsgBoxStyle.Information, "Flash Manager")
                Else
                    MsgBox(exported.ToString + " playlists were exported.", MsgBoxStyle.Information, "Flash Manager")
                End If

            End If
        Else
            MsgBox("Please select a playlist.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    Private Sub AboutBox3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        For Each playlistFile As String In System.IO.Directory.GetFiles(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists")
            ' Only files whose extension matches ".PLXD" are listed, and they are shown without
            ' the extension.
            If FileIO.FileSystem.GetFileInfo(playlistFile).Extension = ".PLXD" Then
                ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(playlistFile))
            End If
        Next
    End Sub

End Class
