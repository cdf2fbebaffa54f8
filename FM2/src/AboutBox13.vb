Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Public NotInheritable Class AboutBox13

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub AboutBox13_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim filez As String
        ' Playlists live in the parent of the program's folder.
        For Each filez In Directory.GetFiles(GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists")
            ' This match is case-sensitive, so only files ending in the exact ".PLXD" are listed.
            If GetFileInfo(filez).Extension = ".PLXD" Then
                ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(filez))
            End If
        Next

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            If ListView1.SelectedIndices.Count <> 0 Then
                Dim t As Object
                For Each t In ListView1.SelectedIndices
                    Dim p As String = ListView1.Items.Item(t).Tag
                    Dim CFSE As Long = FileLen(p)
                    Dim SizeF As String = CFSE.ToString
                    Dim SizeParsed As String = ""
                    If CFSE < 1024 Then
                        SizeParsed = CFSE.ToString & " Bytes"
                    ElseIf CFSE >= 1024 And CFSE < 1048576 Then
                        ' Truncates rather than rounds to two decimals after the '.', e.g. 2000 /
                        ' 1024 = 1.953125 becomes "1.95 KB".
                        SizeF = Val(SizeF) / 1024
                        Dim SizeFbox As New RichTextBox
                        SizeFbox.Text = SizeF
                        If SizeFbox.Find(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) >= 0 Then
                            SizeFbox.SelectionStart = SizeFbox.SelectionStart + 3
                            SizeFbox.SelectionLength = SizeFbox.TextLength
                            SizeFbox.SelectedText = ""
                        End If
                        SizeParsed = SizeFbox.Text & " KB"

                    ElseIf CFSE >= 1048576 Then
                        SizeF = Val(SizeF) / 1048576
                        Dim SizeFbox As New RichTextBox
                        SizeFbox.Text = SizeF
                        If SizeFbox.Find(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) >= 0 Then
                            SizeFbox.SelectionStart = SizeFbox.SelectionStart + 3
                            SizeFbox.SelectionLength = SizeFbox.TextLength
                            SizeFbox.SelectedText = ""
                        End If
                        SizeParsed = SizeFbox.Text & " MB"
                    End If
                    Dim selectedfileitem As New ListViewItem
                    Dim selectedfilesubitems() As String
                    selectedfileitem.Text = My.Computer.FileSystem.GetName(p)
                    selectedfilesubitems = New String() {My.Computer.FileSystem.GetFileInfo(p).Extension, SizeParsed, My.Computer.FileSystem.GetFileInfo(p).CreationTime, p}
                    selectedfileitem.SubItems.AddRange(selectedfilesubitems)
                    Dim Vlc As New ListBox
                    ' ExtraListCount is read before it is incremented, so each hidden list gets a distinct
                    ' name. The item's Tag keeps that name so Dialog6 can find its list.
                    Vlc.Name = "list" & Dialog6.ExtraListCount.ToString
                    selectedfileitem.Tag = Vlc.Name
                    Vlc.Visible = False
                    Dialog6.Controls.Add(Vlc)
                    Dialog6.ListView1.Items.Add(selectedfileitem)
                    Dialog6.ExtraListCount += 1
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
            ' The list is cleared first so that picking another playlist never mixes its entries
            ' with the previous one.
            ListView1.Items.Clear()
            If FileExists(GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & ListBox1.SelectedItem.ToString & ".PLXD") Then
                ' Using closes the file also when a line can't be read.
                Using myfile As New StreamReader(GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & ListBox1.SelectedItem.ToString & ".PLXD")
                Dim tota1 As Double
                ' The first line of a playlist holds the entry count, and each following line is
                ' "name \ path". Val gives 0 for a non-numeric count, so no entries are read.
                For tota1 = 0 To (Val(myfile.ReadLine)) - 1
                    Dim status1 As New RichTextBox
                    status1.Text = myfile.ReadLine
                    Dim VLCf As Integer = 0
                    status1.Find(" \ ")
                    VLCf = status1.SelectionStart
                    status1.SelectionStart = 0
                    status1.SelectionLength = VLCf
                    Dim fltweener As New ListViewItem
                    fltweener.Text = status1.SelectedText
                    ' The separator " \ " is three characters long, so skipping 3 leaves only the
                    ' full path, which is kept in Tag for Button2_Click.
                    status1.SelectionStart = (VLCf + 3)
                    status1.SelectionLength = status1.TextLength
                    fltweener.Tag = status1.SelectedText
                    fltweener.SubItems.Add(GetFileInfo(status1.SelectedText).Extension)
                    status1.Dispose()
                    ListView1.Items.Add(fltweener)
                Next
                myfile.Close()
                End Using
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
