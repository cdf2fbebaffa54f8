Module Module1

    Dim o As StreamWriter

    ''' <summary>
    ''' Searches the roots in the argument ("C:\|D:\|", "C:\" or a quoted folder) and writes the
    ''' full path of every .swf, .flv and .f4v file, one a line, to CLZA2.PXD beside the program.
    ''' </summary>
    Sub Main()
        Dim a As String = String.Join(" ", My.Application.CommandLineArgs.ToArray())
        o = New StreamWriter(My.Application.Info.DirectoryPath & "\CLZA2.PXD", False)
        For Each root As String In a.Split("|"c)
            If root <> "" Then Search(root)
        Next
        o.Close()
    End Sub

    ' Folders that can't be read are skipped; linked folders are not followed, so no tree is
    ' walked twice or in a loop.
    Sub Search(ByVal folder As String)
        Try
            For Each f As String In Directory.GetFiles(folder)
                Dim q As String = Right(f, 4).ToLower
                If q = ".swf" Or q = ".flv" Or q = ".f4v" Then o.WriteLine(f)
            Next
            For Each d As String In Directory.GetDirectories(folder)
                If (File.GetAttributes(d) And FileAttributes.ReparsePoint) = 0 Then Search(d)
            Next
        Catch ex As Exception
        End Try
    End Sub
End Module
