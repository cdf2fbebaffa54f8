''' <summary>
''' Appends the items selected in Form1.ListView1 to another playlist by rewriting that playlist's
''' file.
''' </summary>
Public NotInheritable Class AboutBox4
    Dim RI As New ListBox
    Dim RI2 As New ListBox
    Dim r As Integer = 0
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub
    Private Sub AboutBox4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each t As String In System.IO.Directory.GetFiles(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists")
            ' The playlist named in Form1.PlaylistsButton is left out, so the open playlist is not offered as
            ' a target.
            If IO.Path.GetFileNameWithoutExtension(t) <> Form1.PlaylistsButton.Text And FileIO.FileSystem.GetFileInfo(t).Extension = ".PLXD" Then
                ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(t))
            End If
        Next
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ListBox1.SelectedItem Is Nothing Then
            MsgBox("Please select a playlist.", MsgBoxStyle.Information, "Flash Manager")
            Exit Sub
        End If
        ' RI holds item texts and RI2 their tags at matching indices; copied items go in first, so
        ' they come before the existing entries in the rewritten file.
        For Each index As Object In Form1.ListView1.SelectedIndices
            r = r + 1
            RI2.Items.Add(Form1.ListView1.Items.Item(index).tag)
            RI.Items.Add(Form1.ListView1.Items.Item(index).text)
        Next
        Dim t As String = FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + ListBox1.SelectedItem + ".PLXD"
        Dim FR As New IO.StreamReader(t)
        ' The file is a count line followed by one "text \ tag" line per item.
        Dim i As Integer = Val(FR.ReadLine)
        If i.ToString <> "" Then
            For x As Integer = 1 To i
                Dim rtb As New RichTextBox
                rtb.Text = FR.ReadLine
                rtb.Find(" \")
                Dim y As Integer
                y = rtb.SelectionStart
                rtb.SelectionStart = 0
                rtb.SelectionLength = y
                RI.Items.Add(rtb.SelectedText)
                ' Skips the three-character " \ " separator, so "Intro \ clip1.swf" splits into
                ' "Intro" and "clip1.swf".
                rtb.SelectionStart = y + 3
                rtb.SelectionLength = rtb.TextLength
                RI2.Items.Add(rtb.SelectedText)
                rtb.Dispose()
            Next
        End If
        ' Closed before Kill so the file is not held open while it is deleted.
        FR.Close()
        Try
            Kill(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + ListBox1.SelectedItem + ".PLXD")
        Catch ex As Exception
            MsgBox(ex.Message, CType(MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, MsgBoxStyle), "Flash Manager")
            ' The old file is kept as it was; nothing is copied.
            Close()
            Exit Sub
        End Try
        ' The count line is written first and the entries appended after it, keeping the layout
        ' read above.
        FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + ListBox1.SelectedItem + ".PLXD", OpenMode.Append)
        PrintLine(1, RI.Items.Count.ToString)
        FileClose(1)
        FileOpen(1, FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Playlists\" + ListBox1.SelectedItem + ".PLXD", OpenMode.Append)
        For p As Integer = 0 To RI.Items.Count - 1
            PrintLine(1, RI.Items(p) + " \ " + RI2.Items(p))
        Next
        FileClose(1)
        If r = 1 Then
            MsgBox(r.ToString + " Item is copied.", MsgBoxStyle.Information, "Flash Manager")
        End If
        If r > 1 Then
            MsgBox(r.ToString + " Items are copied.", MsgBoxStyle.Information, "Flash Manager")
        End If
        ' Form1's Move waits for this OK before it takes the items out of the open playlist.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub
End Class
