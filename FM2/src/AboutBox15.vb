' Lists the playlist files (.PLXD) in the Playlists folder beside the application's folder, and
' deletes the chosen one after the user confirms. Load fills ListBox1 from that folder. The delete
' handler removes the file and then syncs Form1: its playlist button is reset if it showed the
' deleted playlist, and its dropdown menu is rebuilt from the files left on disk.
Imports System.IO

Public NotInheritable Class AboutBox15

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' With nothing selected, the handler skips to the message at the end and deletes nothing.
        If ListBox1.SelectedIndices.Count <> 0 Then
            Dim result As MsgBoxResult = MsgBox("Are you sure you want to delete this playlist ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Flash Manager")
            If result = MsgBoxResult.Yes Then
                ' The path is rebuilt from the list entry plus ".PLXD", so entries must be bare
                ' file names exactly as Load adds them.
                Kill(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + ListBox1.SelectedItem + ".PLXD")
                ' If Form1 is showing the playlist just deleted, its label is reset and its list
                ' view is emptied, so no items from the removed file stay on screen.
                If Form1.PlaylistsButton.Text = ListBox1.SelectedItem Then
                    Form1.PlaylistsButton.Text = "Select A Playlist"
                    Form1.ListView1.Items.Clear()
                End If
                ' This comes after the check above, which still reads SelectedItem; after RemoveAt
                ' the selection no longer points to the deleted name.
                ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
                ' The menu is rebuilt from disk: one entry per playlist, then a separator,
                ' CreatePlaylistItem, another separator and DeletePlaylistItem.
                Form1.PlaylistsButton.DropDownItems.Clear()
                Dim File As String
                For Each File In Directory.GetFiles(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists")
                    If FileIO.FileSystem.GetFileInfo(File).Extension = ".PLXD" Then
                        Dim playlistItem As New ToolStripMenuItem()
                        playlistItem.Text = IO.Path.GetFileNameWithoutExtension(File)
                        playlistItem.Font = Me.Font
                        Form1.PlaylistsButton.DropDownItems.Add(playlistItem)
                    End If
                Next
                Dim playlistssep As New ToolStripSeparator()
                Form1.PlaylistsButton.DropDownItems.Add(playlistssep)
                ' These are Form1's own menu items put back after Clear, so they keep their
                ' existing handlers; only the separators are new on each rebuild.
                Form1.PlaylistsButton.DropDownItems.Add(Form1.CreatePlaylistItem)
                Dim additionnalsep As New ToolStripSeparator()
                Form1.PlaylistsButton.DropDownItems.Add(additionnalsep)
                Form1.PlaylistsButton.DropDownItems.Add(Form1.DeletePlaylistItem)
            End If
        Else
            MsgBox("Please select a playlist.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    Private Sub AboutBox15_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim File As String
        ' This uses the same ".PLXD" filter as the menu rebuild, so the dialog and Form1's menu
        ' list the same playlists.
        For Each File In Directory.GetFiles(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists")
            If FileIO.FileSystem.GetFileInfo(File).Extension = ".PLXD" Then
                ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(File))
            End If
        Next
    End Sub
End Class
