' Test runner shared by the VB test programs: runs every Public Sub named Test* of the
' program's classes (each under its own message loop), answers message boxes as told, and
' prints "N passed, N failed".
Imports System.Reflection
Imports System.Windows.Forms

Public Module TestRunner
    ''' <summary>The texts of the message boxes that the runner closed, in order.</summary>
    Public Shown As New List(Of String)
    ''' <summary>The answer the runner gives to the next message boxes.</summary>
    Public Answer As DialogResult = DialogResult.OK

    Public Function Main(ByVal args() As String) As Integer
        Dim probe As String = Environment.GetEnvironmentVariable("FM_PROBE")
        If Not String.IsNullOrEmpty(probe) Then
            ' Started in place of another program: tell the test what it was started with.
            IO.File.WriteAllText(probe, AppDomain.CurrentDomain.BaseDirectory & vbLf & String.Join(" ", args))
            Return 0
        End If
        Dim passed As Integer = 0, failed As Integer = 0
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub() CloseMessageBoxes()
        closer.Start()
        For Each t As Type In Assembly.GetExecutingAssembly().GetTypes()
            For Each m As MethodInfo In t.GetMethods(BindingFlags.Public Or BindingFlags.Static Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                If Not m.Name.StartsWith("Test") OrElse m.GetParameters().Length > 0 Then Continue For
                If args.Length > 1 AndAlso Not m.Name.Contains(args(1)) Then Continue For
                Shown.Clear()
                Answer = DialogResult.OK
                Try
                    m.Invoke(If(m.IsStatic, Nothing, Activator.CreateInstance(t)), Nothing)
                    passed += 1
                    Console.WriteLine("PASS " & t.Name & "." & m.Name)
                Catch ex As TargetInvocationException
                    failed += 1
                    Console.WriteLine("FAIL " & t.Name & "." & m.Name & ": " & ex.InnerException.ToString())
                End Try
            Next
        Next
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return failed
    End Function

    ''' <summary>Processes window messages until the condition holds or the seconds run out.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Public Sub Check(ByVal condition As Boolean, ByVal what As String)
        If Not condition Then Throw New Exception("check failed: " & what)
    End Sub

    ''' <summary>Answers the next file or folder picker with a path (the picker blocks otherwise).</summary>
    Public Sub Pick(ByVal path As String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                For Each fm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If fm.GetType().Name <> "DialogForm" Then Continue For
                    t.Stop()
                    Dim field = Function(ty As Type, name As String) ty.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
                    Dim d As Object = field(fm.GetType(), "owner").GetValue(fm)
                    If TypeOf d Is FolderBrowserDialog Then
                        CType(d, FolderBrowserDialog).SelectedPath = path
                        fm.DialogResult = DialogResult.OK
                    Else
                        CType(field(GetType(FileDialog), "fileNameComboBox").GetValue(d), ComboBox).Text = path
                        CType(field(GetType(FileDialog), "openSaveButton").GetValue(d), Button).PerformClick()
                    End If
                Next
            End Sub
        t.Start()
    End Sub

    Private Sub CloseMessageBoxes()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim text As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Shown.Add(f.Text & ": " & If(text Is Nothing, "", CStr(text.GetValue(f))))
                f.DialogResult = Answer
            End If
        Next
    End Sub
End Module
