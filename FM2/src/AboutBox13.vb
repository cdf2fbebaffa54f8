' Builds a picker for saved playlists and hands chosen tracks to Dialog6. On load, ListBox1 is
' filled with the .PLXD file names found in the Playlists folder under the parent of the
' application directory. Picking a name parses that file into ListView1, storing each track's path
' in the item's Tag. Button2 reads those Tags to build rows for Dialog6.ListView1, and gives each
' row its own hidden ListBox on Dialog6.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Public NotInheritable Class AboutBox13

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub AboutBox13_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim playlistFile As String
        For Each playlistFile In Directory.GetFiles(GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists")
            ' The string comparison is case-sensitive, so only files whose extension is exactly
            ' ".PLXD" are listed.
            If GetFileInfo(playlistFile).Extension = ".PLXD" Then
                ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(playlistFile))
            End If
        Next

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            If ListView1.SelectedIndices.Count <> 0 Then
                Dim index As Object
                For Each index In ListView1.SelectedIndices
                    Dim filePath As String = ListView1.Items.Item(index).Tag
                    ' The path comes from the Tag set when the playlist was loaded. If the file is
                    ' gone, FileLen throws and the Catch shows the message, but rows already added
                    ' for earlier selections stay in Dialog6.
                    Dim length As Long = FileLen(filePath)
                    Dim size As String = length.ToString
                    Dim sizeText As String = ""
                    If length < 1024 Then
                        sizeText = length.ToString & " Bytes"
                    ElseIf length >= 1024 And length < 1048576 Then
                        ' The division gives a Double, which is stored back as text in the current
                        ' culture, so the decimal separator searched for next matches it.
                        size = Val(size) / 1024
                        Dim kilobytes As New RichTextBox
                        kilobytes.Text = size
                        If kilobytes.Find(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) >= 0 Then
                            ' This keeps the separator and two digits, truncating rather than
                            ' rounding. For example, 2000 bytes gives 1.953125, the separator is
                            ' found at index 1, deletion starts at index 4, and the size shows as
                            ' "1.95 KB".
                            kilobytes.SelectionStart = kilobytes.SelectionStart + 3
                            kilobytes.SelectionLength = kilobytes.TextLength
                            kilobytes.SelectedText = ""
                        End If
                        sizeText = kilobytes.Text & " KB"

                    ElseIf length >= 1048576 Then
                        ' The megabyte case is cut the same way. For example, 5,000,000 bytes
                        ' gives 4.768..., which shows as "4.76 MB".
                        size = Val(size) / 1048576
                        Dim megabytes As New RichTextBox
                        megabytes.Text = size
                        If megabytes.Find(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) >= 0 Then
                            megabytes.SelectionStart = megabytes.SelectionStart + 3
                            megabytes.SelectionLength = megabytes.TextLength
                            megabytes.SelectedText = ""
                        End If
                        sizeText = megabytes.Text & " MB"
                    End If
                    Dim selectedfileitem As New ListViewItem
                    Dim selectedfilesubitems() As String
                    selectedfileitem.Text = My.Computer.FileSystem.GetName(filePath)
                    ' The subitems hold, in order, the extension, the formatted size, the creation
                    ' time as text, and the full path.
                    selectedfilesubitems = New String() {My.Computer.FileSystem.GetFileInfo(filePath).Extension, sizeText, My.Computer.FileSystem.GetFileInfo(filePath).CreationTime, filePath}
                    selectedfileitem.SubItems.AddRange(selectedfilesubitems)
                    Dim extraList As New ListBox
                    ' ListNumber is read before it is incremented, so each hidden list gets a distinct
                    ' name. The item's Tag keeps that name so Dialog6 can find its list.
                    extraList.Name = "list" & Dialog6.ListNumber.ToString
                    selectedfileitem.Tag = extraList.Name
                    extraList.Visible = False
                    Dialog6.Controls.Add(extraList)
                    Dialog6.ListView1.Items.Add(selectedfileitem)
                    Dialog6.ListNumber += 1
                Next
            Else
                MsgBox("No file(s) selected in the playlist.", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            ' The list is cleared first, so a missing playlist file leaves the view empty.
            ListView1.Items.Clear()
            If FileExists(GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & ListBox1.SelectedItem.ToString & ".PLXD") Then
                ' Using closes the file also when a line can't be read.
                Using myfile As New StreamReader(GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & ListBox1.SelectedItem.ToString & ".PLXD")
                Dim entryIndex As Double
                ' The first line holds the entry count, and Val turns text that isn't a number
                ' into 0, which means no entries are read. Each later line has the form "name \
                ' path".
                For entryIndex = 0 To (Val(myfile.ReadLine)) - 1
                    Dim entry As New RichTextBox
                    entry.Text = myfile.ReadLine
                    Dim separatorAt As Integer = 0
                    entry.Find(" \ ")
                    ' Find moves SelectionStart to the start of the " \ " match. For the line
                    ' "Song \ C:\a.mp3", the match is at index 4, so the name is "Song" and the
                    ' path starts at index 7.
                    separatorAt = entry.SelectionStart
                    entry.SelectionStart = 0
                    entry.SelectionLength = separatorAt
                    Dim item As New ListViewItem
                    item.Text = entry.SelectedText
                    entry.SelectionStart = (separatorAt + 3)
                    entry.SelectionLength = entry.TextLength
                    item.Tag = entry.SelectedText
                    ' The extension is taken from the path part, not from the displayed name.
                    item.SubItems.Add(GetFileInfo(entry.SelectedText).Extension)
                    entry.Dispose()
                    ListView1.Items.Add(item)
                Next
                myfile.Close()
                End Using
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
