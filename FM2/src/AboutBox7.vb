''' <summary>
''' Serves as a small dialog for screenshot tasks. Button1 closes it. Button2 opens the Screenshots
''' folder, which sits in the parent of the application directory. Button3 asks for confirmation and
''' then resets the screenshot counter, which is kept both in SCH4.PXD and in Form1.ScreenshotCount.
''' The load handler has no body.
''' </summary>
Public NotInheritable Class AboutBox7

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Process.Start on a folder path opens that folder in the shell; the folder is a sibling
        ' of the application directory, not inside it.
        Process.Start(FileIO.FileSystem.GetParentPath(My.Application.Info.DirectoryPath) + "\Screenshots")
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only a Yes answer resets; No leaves the stored number and Form1.ScreenshotCount unchanged.
        If MsgBox("Every new screenshot is named with a number (0.jpeg , 1.jpeg , 2.jpeg ,... and so the others)." + vbCrLf + "When you reset the counter it will count again from 0 ." + vbCrLf + "If the new screenshot's name does exist in the screenshots folder , then the old screenshoot will be overwritten without asking you." + vbCrLf + "Do you want to reset it ? ", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Flash Manager") = MsgBoxResult.Yes Then
            ' The file is overwritten with "0" (append is False), and Form1.ScreenshotCount is zeroed alongside
            ' it.
            FileIO.FileSystem.WriteAllText(My.Application.Info.DirectoryPath + "\SCH4.PXD", "0", False)
            Form1.ScreenshotCount = 0
        End If

    End Sub

    Private Sub AboutBox7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
