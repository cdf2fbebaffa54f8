' Creates a new, empty playlist file named from TextBox1 in the Playlists folder beside the
' application's folder. The name is first checked against the forbidden characters held in
' ListBox1, then against a few fixed interface texts. If the file already exists, the user is
' asked before it is emptied. Form1's playlist menu is then rebuilt from disk, and the dialog
' closes; on any error message it stays open.
Imports System.IO

Public NotInheritable Class AboutBox2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Each ListBox1 entry is checked as a substring of the name. For example, if "\" is
        ' listed, the name "a\b" shows the message and leaves before any file is touched.
        For Each i As Object In ListBox1.Items
            If TextBox1.Text.Contains(i) Then
                MsgBox("A file name can't contain any of the following characters : " & vbCrLf & Label2.Text, MsgBoxStyle.Critical, "Flash Manager")
                Exit Sub
            End If
        Next
        ' An empty name is refused, and so are the three fixed texts shown by Form1's playlist
        ' button and menu entries; those three reach the last Else branch.
        If TextBox1.Text <> "" And TextBox1.Text <> "Create a new playlist..." And TextBox1.Text <> "Select A Playlist" And TextBox1.Text <> "Delete a playlist..." Then
            If FileIO.FileSystem.FileExists(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + TextBox1.Text + ".PLXD") Then
                Dim reply As MsgBoxResult = MsgBox("This playlist already exists , do you want to overwrites it ?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Flash Manager")
                ' Answering No keeps the old contents, but the menu is still rebuilt and the
                ' dialog still closes below.
                If reply = MsgBoxResult.Yes Then
                    ' Writing "" with append set to False truncates the file, so the existing
                    ' playlist's contents are erased.
                    FileIO.FileSystem.WriteAllText(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + TextBox1.Text + ".PLXD", "", False)
                End If
            Else
                ' The new playlist starts as an empty file.
                FileIO.FileSystem.WriteAllText(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + TextBox1.Text + ".PLXD", "", False)
            End If
            ' This is the same rebuild as in the delete dialog: playlists from disk, then a
            ' separator, CreatePlaylistItem, a separator and DeletePlaylistItem.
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
            Form1.PlaylistsButton.DropDownItems.Add(Form1.CreatePlaylistItem)
            Dim additionnalsep As New ToolStripSeparator()
            Form1.PlaylistsButton.DropDownItems.Add(additionnalsep)
            Form1.PlaylistsButton.DropDownItems.Add(Form1.DeletePlaylistItem)
            ' Only a successful pass reaches Close.
            Me.Close()
        ElseIf TextBox1.Text = "" Then
            MsgBox("Please enter a name.", MsgBoxStyle.Information, "Flash Manager")
        Else
            MsgBox("This name is used by the program , please choose another name.", MsgBoxStyle.Information, "Flash Manager")
        End If
    End Sub

    Private Sub AboutBox2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Focus goes to the name box so the user can type at once.
        TextBox1.Focus()
    End Sub

End Class
