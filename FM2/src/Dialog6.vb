''' <summary>
''' Flash Gallery Maker: FGE.exe packs the listed files (added from a playlist through
''' AboutBox13), each with its extra files, into an .exe.
''' </summary>
Public Class Dialog6

    ''' <summary>
    ''' Numbers the hidden lists that AboutBox13 adds: each item's Tag is the name of the
    ''' ListBox in Controls that holds its extra files.
    ''' </summary>
    Public ListNumber As Integer = 0
    Dim packer As New Process()

    Private Sub Dialog6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Form1.Icon
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        AboutBox13.Close()
        AboutBox13.Show()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox("Please select an item.", MsgBoxStyle.Information, "Flash Manager")
            Exit Sub
        End If
        Dim ofd As New OpenFileDialog()
        ofd.Multiselect = True
        ofd.Filter = "All Files (*.*)|*.*"
        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            For Each extraFile As String In ofd.FileNames
                CType(Me.Controls(ListView1.SelectedItems(0).Tag), ListBox).Items.Add(extraFile)
            Next
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "Application (*.exe)|*.exe"
        If sfd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextBox1.Text = sfd.FileName
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("No file(s) is added.", MsgBoxStyle.Information, "Flash Manager")
            Exit Sub
        End If
        If TextBox1.Text = "" Then
            MsgBox("Please select the file to make.", MsgBoxStyle.Information, "Flash Manager")
            Exit Sub
        End If
        Try
            Kill(TextBox1.Text)
        Catch ex As Exception
        End Try
        ' FGE reads "file>extra?extra?|...|target"; SubItems(4) holds each file's path.
        Dim files As String = ""
        For Each it As ListViewItem In ListView1.Items
            files &= it.SubItems(4).Text & ">"
            For Each extra As String In CType(Me.Controls(it.Tag), ListBox).Items
                files &= extra & "?"
            Next
            files &= "|"
        Next
        Button3.Enabled = False
        packer.StartInfo.FileName = My.Application.Info.DirectoryPath & "\FGE.exe"
        packer.StartInfo.Arguments = ControlChars.Quote & files & TextBox1.Text & ControlChars.Quote
        packer.Start()
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If packer.HasExited = True Then
            Timer1.Enabled = False
            Button3.Enabled = True
            If FileIO.FileSystem.FileExists(TextBox1.Text) Then
                MsgBox("' " & TextBox1.Text & " ' is made.", MsgBoxStyle.Information, "Flash Manager")
            End If
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MsgBox("Use this tool to make an application (*.exe) that shows flash files of your playlists as a gallery. Each file can take extra files with it.", MsgBoxStyle.Information, "Flash Manager")
    End Sub
End Class
