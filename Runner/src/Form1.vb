''' <summary>
''' On load, checks that every file listed in ListBox1 exists under the application directory, and
''' exits after an error box if any is missing. It then makes sure a fixed folder exists under the
''' temp path. If an FM2 process is already running, the last non-empty command-line argument is
''' written to pch.pxd in that folder and the program ends without launching anything. Otherwise it
''' clears pch.pxd, starts Data\FM2.exe with the argument prefixed by "|z", and ends.
''' </summary>
Public Class Form1
    Dim AP As String = My.Application.Info.DirectoryPath
    Dim TempPath As String = System.IO.Path.GetTempPath
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim MissingFiles As String = ""
            For Each i In ListBox1.Items
                Try
                    ' The item is appended straight to AP with no separator added, so each item
                    ' must carry its own leading separator.
                    If (My.Computer.FileSystem.FileExists(AP + i) = False) Then
                        MissingFiles += i & vbNewLine
                    End If
                Catch ex As Exception
                    ' A failed existence check counts the file as missing.
                    MissingFiles += i & vbNewLine
                End Try
            Next
            If Not MissingFiles = "" Then
                MsgBox("The following files are missing : " + vbNewLine + MissingFiles + vbNewLine + "Please reinstall the program.", MsgBoxStyle.Critical, "Flash Manager")
                End
            End If
            If Not FileIO.FileSystem.DirectoryExists(TempPath + "FKZL2ZVASRRQWX") Then
                FileIO.FileSystem.CreateDirectory(TempPath + "FKZL2ZVASRRQWX")
            End If
            For Each p In System.Diagnostics.Process.GetProcesses
                Try
                    ' The match is exact and case-sensitive. If reading a process fails, the
                    ' message is shown and the scan continues.
                    If p.ProcessName + ".exe" = "FM2.exe" Then
                        Dim LastArg As String = ""
                        For Each s As String In My.Application.CommandLineArgs
                            If Not s = "" Then
                                LastArg = s
                            End If
                        Next
                        ' Overwrites the handoff file with the argument, which is empty when none
                        ' was given, then jumps to End.
                        FileIO.FileSystem.WriteAllText(TempPath + "FKZL2ZVASRRQWX\pch.pxd", LastArg, False)
                        GoTo 2
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Next
            Dim ARG As String = ""
            For Each s As String In My.Application.CommandLineArgs
                If Not s = "" Then
                    ARG = s
                End If
            Next
            ' For example, C:\a b.swf becomes "|zC:\a b.swf" in quotes, so the spaces stay inside
            ' one argument. With no argument, only |z is passed.
            If ARG = "" Then
                ARG = "|z"
            Else
                ARG = ControlChars.Quote + "|z" + ARG + ControlChars.Quote
            End If
            Dim pc As Process = New Process()
            pc.StartInfo.FileName = IO.Path.Combine(AP, "Data", "FM2.exe")
            pc.StartInfo.Arguments = ARG
            ' Empties the handoff file before the launch so that it holds no argument from an
            ' earlier run.
            FileIO.FileSystem.WriteAllText(TempPath + "FKZL2ZVASRRQWX\pch.pxd", "", False)
            pc.Start()
2:          End
        Catch ex As Exception
            End
        End Try
    End Sub
End Class
