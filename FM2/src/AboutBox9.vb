''' <summary>
''' Lists the .PLXD playlists and hands the chosen name to Dialog2.AddDownloadsToPlaylist.
''' </summary>
Public NotInheritable Class AboutBox9


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub AboutBox9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Same listing as the other playlist picker: .PLXD files in the Playlists folder beside
        ' the application directory, without extension.
        For Each f In IO.Directory.GetFiles(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists")
            If FileIO.FileSystem.GetFileInfo(f).Extension = ".PLXD" Then
                ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(f))
            End If
        Next

    End Sub



    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        ' The selected name is passed as it stands; with nothing selected, Nothing is passed.
        Dialog2.AddDownloadsToPlaylist(ListBox1.SelectedItem)
    End Sub
End Class
