''' <summary>
''' Single Flash File Packager: FGE.exe packs one flash file into an .exe.
''' </summary>
Public Class Dialog3

    Dim packer As New Process()

    Private Sub Dialog3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = Form1.Icon
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ofd As New OpenFileDialog()
        ofd.Filter = "Flash Movies (*.swf)|*.swf"
        If ofd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextBox1.Text = ofd.FileName
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "Application (*.exe)|*.exe"
        If sfd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextBox2.Text = sfd.FileName
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If TextBox1.Text = "" Or TextBox2.Text = "" Then
            MsgBox("Please select the flash file and the file to make.", MsgBoxStyle.Information, "Flash Manager")
            Exit Sub
        End If
        ' The old file goes first, so the report below only follows a new one.
        Try
            Kill(TextBox2.Text)
        Catch ex As Exception
        End Try
        Button3.Enabled = False
        ' FGE reads "file>extras|...|target"; the one file here has no extras.
        packer.StartInfo.FileName = My.Application.Info.DirectoryPath & "\FGE.exe"
        packer.StartInfo.Arguments = ControlChars.Quote & TextBox1.Text & ">|" & TextBox2.Text & ControlChars.Quote
        packer.Start()
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If packer.HasExited = True Then
            Timer1.Enabled = False
            Button3.Enabled = True
            If FileIO.FileSystem.FileExists(TextBox2.Text) Then
                MsgBox("' " & TextBox2.Text & " ' is made.", MsgBoxStyle.Information, "Flash Manager")
            End If
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MsgBox("Use this tool to make an application (*.exe) that plays a flash file (*.swf).", MsgBoxStyle.Information, "Flash Manager")
    End Sub
End Class
