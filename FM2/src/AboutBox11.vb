Public NotInheritable Class AboutBox11

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.Close()

    End Sub

    Private Sub AboutBox11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Path As String

        Dim Ar() As String = IO.Directory.GetFiles(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists")

        For Each st In Ar
            Path = st

            ' The comparison is case-sensitive, so only files ending in upper-case ".PLXD" are
            ' listed.
            If FileIO.FileSystem.GetFileInfo(Path).Extension = ".PLXD" Then

                ListBox1.Items.Add(IO.Path.GetFileNameWithoutExtension(Path))

            End If

        Next

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim o As Object
        Dim MFile As String
        Dim g() As String
        Dim ContentSize As String
        Dim FileBytes As Long

        Try
            If ListView1.SelectedIndices.Count = 0 Then

                MsgBox("No file(s) selected in the playlist.", MsgBoxStyle.Information)

                Exit Sub
            End If

            For Each o In ListView1.SelectedIndices
                MFile = ListView1.Items.Item(o).tag
                FileBytes = FileSystem.FileLen(MFile)
                ContentSize = CStr(FileBytes)
                Dim ContUnit As String = ""

                If FileBytes < 1024 Then
                    ContUnit = CStr(FileBytes) & " Bytes"

                Else
                    If FileBytes >= 1024 And FileBytes < 1048576 Then ' 1 Mb
                        ContentSize = CDbl(Val(ContentSize) / 1024)

                        Dim b1 As New RichTextBox

                        b1.Text = ContentSize
                        ' Cuts the text two characters after the decimal point, without rounding:
                        ' 1500 bytes gives 1.46484375, shown as "1.46 KB".
                        If b1.Find(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) >= 0 Then
                            b1.SelectionStart += 3
                            b1.SelectionLength = b1.TextLength
                            b1.SelectedText = ""
                        End If
                        ContUnit = b1.Text & " KB"
                        b1.Dispose()

                    Else
                        ' Files of 1 GB or more are shown in MB too.
                        If FileBytes >= 1048576 Then  ' 1 MB and more

                            ContentSize = CDbl(Val(ContentSize) / 1048576)

                            Dim b2 As New RichTextBox

                            b2.Text = ContentSize
                            If b2.Find(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) >= 0 Then
                                b2.SelectionStart += 3
                                b2.SelectionLength = b2.TextLength
                                b2.SelectedText = ""
                            End If
                            ContUnit = b2.Text & " MB"
                            b2.Dispose()

                        End If
                    End If

                End If
                ' Four sub-items follow the name: extension, size, creation time and full path.
                ReDim g(3)

                g(0) = My.Computer.FileSystem.GetFileInfo(MFile).Extension
                g(1) = ContUnit
                g(2) = CStr(My.Computer.FileSystem.GetFileInfo(MFile).CreationTime)
                g(3) = MFile

                Dialog5.ListView1.Items.Add(My.Computer.FileSystem.GetName(MFile)).SubItems.AddRange(g)
            Next


        Catch ex As Exception

            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        Dim SR As IO.StreamReader
        Dim TmpInt As Integer

        Dim Tmplvw As ListViewItem
        Dim Tmprtb As RichTextBox
        Dim cnt As Double


        Try

            ' Cleared first so that a missing or unreadable playlist leaves the file list empty.
            ListView1.Items.Clear()

            If FileIO.FileSystem.FileExists(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & _
            ListBox1.SelectedItem.ToString & ".PLXD") = False Then Exit Sub

            SR = New IO.StreamReader(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) & "\Playlists\" & _
                  ListBox1.SelectedItem.ToString & ".PLXD")

            ' The playlist's first line holds the entry count; each following line is "name \ full
            ' path". A count that Val cannot read gives 0, so nothing is listed.
            For cnt = CDbl(0) To Val(SR.ReadLine) - 1
                Tmprtb = New RichTextBox
                Tmprtb.Text = SR.ReadLine
                TmpInt = 0
                ' Text before " \ " becomes the shown name; the text after it, skipping the three
                ' separator characters, is the path kept in Tag.
                Tmprtb.Find(" \ ")
                TmpInt = Tmprtb.SelectionStart
                Tmprtb.SelectionStart = 0
                Tmprtb.SelectionLength = TmpInt
                Tmplvw = New ListViewItem
                Tmplvw.Text = Tmprtb.SelectedText
                Tmprtb.SelectionStart = TmpInt + 3
                Tmprtb.SelectionLength = Tmprtb.TextLength
                Tmplvw.Tag = Tmprtb.SelectedText
                Tmplvw.SubItems.Add(FileIO.FileSystem.GetFileInfo(Tmprtb.SelectedText).Extension)
                ListView1.Items.Add(Tmplvw)

            Next

            SR.Close()

        Catch ex As Exception
            ' The playlist file is released and the error shown with what was listed.
            If SR IsNot Nothing Then SR.Close()
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
