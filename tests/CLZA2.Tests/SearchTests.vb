Public Class SearchTests

    Shared Function Run(ByVal argument As String) As String()
        Dim data As String = Application.StartupPath
        Dim p As Process = Process.Start(data & "\CLZA2.exe", argument)
        Check(p.WaitForExit(60000), "CLZA2 ends")
        Dim found As String() = File.ReadAllLines(data & "\CLZA2.PXD")
        File.Delete(data & "\CLZA2.PXD")
        Array.Sort(found)
        Return found
    End Function

    Shared Function Tree() As String
        Dim root As String = Path.Combine(Path.GetTempPath(), "clza2 " & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(root & "\a b\c")
        Directory.CreateDirectory(root & "\d")
        For Each f In {"a b\One.SWF", "a b\c\two.flv", "d\three.F4v", "d\x.swf", "d\no.txt", "d\swf", "a b\c\clip.flv.bak"}
            File.WriteAllText(root & "\" & f, "x")
        Next
        Return root
    End Function

    Public Sub TestFolderListsExactlyFlashFiles()
        Dim root As String = Tree()
        Dim found As String() = Run(Chr(34) & root & Chr(34))
        Dim want As String() = {"a b/One.SWF", "a b/c/two.flv", "d/three.F4v", "d/x.swf"}.Select(Function(f) Path.Combine(root, f)).ToArray()
        Array.Sort(want)
        Check(found.SequenceEqual(want), "found: " & String.Join(", ", found))
        Directory.Delete(root, True)
    End Sub

    Public Sub TestRootListSearchesEachRoot()
        Dim root As String = Tree()
        Dim found As String() = Run(Path.Combine(root, "a b") & "|" & Path.Combine(root, "d") & "|")
        Check(found.Length = 4 AndAlso found.All(Function(f) f.StartsWith(root)), "found: " & String.Join(", ", found))
        Directory.Delete(root, True)
    End Sub
End Class
