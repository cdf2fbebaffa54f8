''' <summary>
''' Screen Saver Maker: FGE.exe packs the listed files (added from a playlist through
''' AboutBox11) into a .scr.
''' </summary>
Public Class Dialog5

    Dim packer As New Process()

    Private Sub Dialog5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Form1.Icon
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        AboutBox11.Close()
        AboutBox11.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "Screen Saver (*.scr)|*.scr"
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
        ' FGE reads "file>|file>|...|target"; SubItems(4) holds each file's path.
        Dim files As String = ""
        For Each it As ListViewItem In ListView1.Items
            files &= it.SubItems(4).Text & ">|"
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
        MsgBox("Use this tool to make a screen saver (*.scr) that plays flash files of your playlists.", MsgBoxStyle.Information, "Flash Manager")
    End Sub
End Class
