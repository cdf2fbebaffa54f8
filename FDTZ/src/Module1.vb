Imports System
Imports System.IO
Imports System.Windows.Forms

Module Module1

    Dim PageText As New RichTextBox
    WithEvents Webbrowser1 As New WebBrowser
    Dim FoundLinks As New System.Windows.Forms.ListBox
    Dim ScanData As New AboutBox1
    ''' <summary>
    ''' 0 = raw page source only; 1 = rendered body plus source.
    ''' </summary>
    Dim ScanMode As Integer = 0
    Dim argument As String = ""


    Sub Main()

        Try
            ' An old result file is removed first, so a failed run leaves no stale links behind;
            ' the error raised when no file exists is ignored.
            Kill(My.Application.Info.DirectoryPath + "\FDTZ2.PXD")
        Catch ex As Exception
        End Try

        ' Empty arguments are skipped; only the first non-empty one is used.
        For Each target In My.Application.CommandLineArgs

            If target = "" Then
            Else
                argument = target
                GoTo 2
            End If


        Next

        GoTo 9
2:


        Try
            ' An argument with no "|" is ignored and the program ends without output.
            If argument.Contains("|") Then

                Dim parts As New RichTextBox()

                parts.Text = argument

                parts.Find("|")

                Dim index As Integer = parts.SelectionStart()

                parts.SelectedText = ""

                parts.SelectionStart = 0

                parts.SelectionLength = index

                Dim address As String = parts.SelectedText()

                parts.SelectedText = ""

                If parts.Text = "0" Then

                    ScanMode = 0
                Else
                    ScanMode = 1
                End If

                scanned = 0

                ' Assigning a WithEvents field moves the Handles binding to the new instance, so
                ' DocumentCompleted follows it.
                Webbrowser1 = New Windows.Forms.WebBrowser
                Webbrowser1.ScriptErrorsSuppressed = True
                Webbrowser1.IsWebBrowserContextMenuEnabled = False
                Webbrowser1.WebBrowserShortcutsEnabled = False
                Webbrowser1.AllowWebBrowserDrop = False


                Webbrowser1.Navigate(address)
                ' DocumentCompleted comes through the message loop and ends the program.
                Application.Run()

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

9:

        End

    End Sub

    Dim scanned As Integer = 0


    Private Sub Webbrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles Webbrowser1.DocumentCompleted

        ' Navigating to about:blank below raises DocumentCompleted again; this flag limits the
        ' work to the first completion.
        If scanned = 0 Then

            scanned = 1


            ' The host is read before the page is replaced by about:blank, since Document.Url
            ' changes with the new page.
            Dim hostname As String = Webbrowser1.Document.Url.Authority
            Dim page As Uri = Webbrowser1.Document.Url

            ' ScanMode 0 scans the raw source only; otherwise the rendered body is scanned together
            ' with the source.
            If ScanMode = 0 Then
                PageText.Text = Webbrowser1.DocumentText

            Else
                PageText.Text = Webbrowser1.Document.Body.InnerHtml() + Webbrowser1.DocumentText

            End If
            ' A quote in front ends the walk back below at the start of the text.
            PageText.Text = ScanData.Label2.Text + PageText.Text
            Webbrowser1.Navigate("about:blank")
            Webbrowser1.Navigate("about:blank")
            Webbrowser1.Navigate("about:blank")

            ' Holds the unique links for this run only.
            If FoundLinks.Items.Count > 0 Then
                FoundLinks.Items.Clear()

            End If


            For Each keyword As String In ScanData.ListBox3.Items

                Do While PageText.Text.Contains(keyword)

                    PageText.Find(keyword, RichTextBoxFinds.None)
                    Dim operations1 As New RichTextBox()
                    ' The segment ends four characters past the start of the match, so a
                    ' four-character marker such as an extension ends the link exactly; longer
                    ' markers are cut after their fourth character.
                    Dim endIndex As Integer = PageText.SelectionStart() + 4
                    Do Until PageText.SelectedText = ScanData.Label2.Text _
            Or PageText.SelectedText = "'" _
            Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%22") _
            Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%27")
                        PageText.SelectionStart -= 1
                        PageText.SelectionLength = 1
                    Loop
                    PageText.SelectionStart += 1

                    PageText.SelectionLength = endIndex - PageText.SelectionStart
                    operations1.Text = PageText.SelectedText


                    For k = 0 To ScanData.ListBox1.Items.Count() - 1

                        Dim a1 As String = ScanData.ListBox1.Items(k)

                        ' ListBox1 and ListBox2 are parallel lists: item k of ListBox2 replaces
                        ' item k of ListBox1, so ListBox2 needs at least as many items. A
                        ' replacement that still contains its search text would make this loop
                        ' endless.
                        Do Until operations1.Text.Contains(a1) = False

                            operations1.Find(a1, RichTextBoxFinds.None)

                            operations1.SelectedText = ScanData.ListBox2.Items(k)

                        Loop


                    Next
                    Do While 4 > 3
                        operations1.SelectionStart = 0
                        operations1.SelectionLength = 1

                        If operations1.SelectedText = "/" Then
                            operations1.SelectedText = ""
                            operations1.Text = If(operations1.Text.StartsWith("/"), "http:/", "http://" + hostname + "/") + operations1.Text
                            Exit Do

                        Else

                            operations1.SelectionLength = 7

                            If operations1.SelectedText = "http://" Or operations1.Text.StartsWith("https://") Then
                                Exit Do
                            End If

                            If operations1.Text.Contains("=") Then
                                operations1.Find("=")
                                operations1.SelectionStart += 1
                                operations1.SelectionLength = operations1.TextLength
                                operations1.Text = operations1.SelectedText
                            Else

                                operations1.SelectionLength = 3
                                ' A leading "../" is joined to the page folder's parent, any
                                ' other relative link to the page folder.
                                If operations1.SelectedText = "../" Then
                                    operations1.SelectedText = ""
                                    operations1.Text = New Uri(page, "..").AbsoluteUri + operations1.Text

                                Else
                                    operations1.Text = New Uri(page, ".").AbsoluteUri + operations1.Text
                                End If

                                Exit Do

                            End If
                        End If

                    Loop


                    operations1.Text = operations1.Text + "http://"


                    operations1.SelectionStart = 0


                    ' HTML entities in the attribute text are decoded; &quot; is replaced by
                    ' Label4's text.
                    Do While operations1.Text.Contains("&quot;")
                        operations1.Find("&quot;")
                        operations1.SelectedText = ScanData.Label4.Text
                    Loop

                    Do While operations1.Text.Contains("&amp;")
                        operations1.Find("&amp;")
                        operations1.SelectedText = "&"
                    Loop


                    Do While operations1.Text.Contains(",")
                        operations1.Find(",")
                        operations1.SelectedText = ""
                    Loop


                    ' Backslashes are removed before the split, so an escaped "http:\/\/" inside
                    ' the segment becomes a separator too.
                    Do While operations1.Text.Contains("\")
                        operations1.Find("\")
                        operations1.SelectedText = ""
                    Loop

                    Do While operations1.Text.Contains("http://")

                        operations1.Find("http://", 4, RichTextBoxFinds.None)
                        Dim index As Integer = operations1.SelectionStart()
                        operations1.SelectionStart = 0
                        operations1.SelectionLength = index

                        ' Seven characters means only the sentinel is left.
                        If operations1.Text.Length = 7 Then
                            operations1.Text = ""
                        Else
                            If FoundLinks.Items.Contains(operations1.SelectedText) = False And operations1.SelectedText.Contains(".swf") Then
                                FoundLinks.Items.Add(operations1.SelectedText)


                            End If
                            operations1.SelectedText = ""


                        End If


                    Loop
                    ' Deleting the segment removes at least the first four characters of the
                    ' match, which is what lets the enclosing Contains loop finish.
                    PageText.SelectedText = ""
                Loop
            Next


            ' Video markers use the same extraction as the .swf pass, but only links containing
            ' ".flv" are kept.
            For Each keyword As String In ScanData.ListBox4.Items

                Do While PageText.Text.Contains(keyword)

                    PageText.Find(keyword, RichTextBoxFinds.None)
                    Dim operations2 As New RichTextBox()
                    Dim endIndex As Integer = PageText.SelectionStart() + 4
                    Do Until PageText.SelectedText = ScanData.Label2.Text _
     Or PageText.SelectedText = "'" _
     Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%22") _
     Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%27")
                        PageText.SelectionStart -= 1
                        PageText.SelectionLength = 1
                    Loop
                    PageText.SelectionStart += 1

                    PageText.SelectionLength = endIndex - PageText.SelectionStart
                    operations2.Text = PageText.SelectedText

                    For k = 0 To ScanData.ListBox1.Items.Count() - 1

                        Dim a1 As String = ScanData.ListBox1.Items(k)

                        Do Until operations2.Text.Contains(a1) = False

                            operations2.Find(a1, RichTextBoxFinds.None)

                            operations2.SelectedText = ScanData.ListBox2.Items(k)


                        Loop

                    Next
                    Do While 4 > 3
                        operations2.SelectionStart = 0
                        operations2.SelectionLength = 1

                        If operations2.SelectedText = "/" Then


                            operations2.SelectedText = ""
                            operations2.Text = If(operations2.Text.StartsWith("/"), "http:/", "http://" + hostname + "/") + operations2.Text
                            Exit Do

                        Else

                            operations2.SelectionLength = 7

                            If operations2.SelectedText = "http://" Or operations2.Text.StartsWith("https://") Then
                                Exit Do
                            End If

                            If operations2.Text.Contains("=") Then
                                operations2.Find("=")
                                operations2.SelectionStart += 1
                                operations2.SelectionLength = operations2.TextLength
                                operations2.Text = operations2.SelectedText
                            Else

                                operations2.SelectionLength = 3
                                If operations2.SelectedText = "../" Then
                                    operations2.SelectedText = ""
                                    operations2.Text = New Uri(page, "..").AbsoluteUri + operations2.Text

                                Else
                                    operations2.Text = New Uri(page, ".").AbsoluteUri + operations2.Text
                                End If

                                Exit Do

                            End If
                        End If

                    Loop


                    operations2.Text = operations2.Text + "http://"


                    operations2.SelectionStart = 0

                    Do While operations2.Text.Contains("&quot;")
                        operations2.Find("&quot;")
                        operations2.SelectedText = ScanData.Label4.Text
                    Loop

                    Do While operations2.Text.Contains("&amp;")
                        operations2.Find("&amp;")
                        operations2.SelectedText = "&"
                    Loop


                    Do While operations2.Text.Contains(",")
                        operations2.Find(",")
                        operations2.SelectedText = ""
                    Loop


                    Do While operations2.Text.Contains("\")
                        operations2.Find("\")
                        operations2.SelectedText = ""
                    Loop

                    Do While operations2.Text.Contains("http://")

                        operations2.Find("http://", 4, RichTextBoxFinds.None)
                        Dim index As Integer = operations2.SelectionStart()
                        operations2.SelectionStart = 0
                        operations2.SelectionLength = index

                        If operations2.Text.Length = 7 Then
                            operations2.Text = ""
                        Else
                            If FoundLinks.Items.Contains(operations2.SelectedText) = False And operations2.SelectedText.Contains(".flv") Then
                                FoundLinks.Items.Add(operations2.SelectedText)


                            End If

                            operations2.SelectedText = ""


                        End If
                    Loop
                    PageText.SelectedText = ""
                Loop
            Next


            For Each keyword As String In ScanData.ListBox5.Items

                Do While PageText.Text.Contains(keyword)

                    PageText.Find(keyword, RichTextBoxFinds.None)
                    Dim operations3 As New RichTextBox()
                    Dim endIndex As Integer = PageText.SelectionStart() + 4
                    Do Until PageText.SelectedText = ScanData.Label2.Text _
     Or PageText.SelectedText = "'" _
     Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%22") _
     Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%27")
                        PageText.SelectionStart -= 1
                        PageText.SelectionLength = 1
                    Loop
                    PageText.SelectionStart += 1

                    PageText.SelectionLength = endIndex - PageText.SelectionStart
                    operations3.Text = PageText.SelectedText

                    For k = 0 To ScanData.ListBox1.Items.Count() - 1

                        Dim a1 As String = ScanData.ListBox1.Items(k)

                        Do Until operations3.Text.Contains(a1) = False

                            operations3.Find(a1, RichTextBoxFinds.None)

                            operations3.SelectedText = ScanData.ListBox2.Items(k)


                        Loop

                    Next
                    Do While 4 > 3
                        operations3.SelectionStart = 0
                        operations3.SelectionLength = 1

                        If operations3.SelectedText = "/" Then


                            operations3.SelectedText = ""
                            operations3.Text = If(operations3.Text.StartsWith("/"), "http:/", "http://" + hostname + "/") + operations3.Text
                            Exit Do

                        Else

                            operations3.SelectionLength = 7

                            If operations3.SelectedText = "http://" Or operations3.Text.StartsWith("https://") Then
                                Exit Do
                            End If

                            If operations3.Text.Contains("=") Then
                                operations3.Find("=")
                                operations3.SelectionStart += 1
                                operations3.SelectionLength = operations3.TextLength
                                operations3.Text = operations3.SelectedText
                            Else

                                operations3.SelectionLength = 3
                                If operations3.SelectedText = "../" Then
                                    operations3.SelectedText = ""
                                    operations3.Text = New Uri(page, "..").AbsoluteUri + operations3.Text

                                Else
                                    operations3.Text = New Uri(page, ".").AbsoluteUri + operations3.Text
                                End If

                                Exit Do

                            End If
                        End If

                    Loop


                    operations3.Text = operations3.Text + "http://"


                    operations3.SelectionStart = 0

                    Do While operations3.Text.Contains("&quot;")
                        operations3.Find("&quot;")
                        operations3.SelectedText = ScanData.Label4.Text
                    Loop

                    Do While operations3.Text.Contains("&amp;")
                        operations3.Find("&amp;")
                        operations3.SelectedText = "&"
                    Loop


                    Do While operations3.Text.Contains(",")
                        operations3.Find(",")
                        operations3.SelectedText = ""
                    Loop


                    Do While operations3.Text.Contains("\")
                        operations3.Find("\")
                        operations3.SelectedText = ""
                    Loop

                    Do While operations3.Text.Contains("http://")

                        operations3.Find("http://", 4, RichTextBoxFinds.None)
                        Dim index As Integer = operations3.SelectionStart()
                        operations3.SelectionStart = 0
                        operations3.SelectionLength = index

                        If operations3.Text.Length = 7 Then
                            operations3.Text = ""
                        Else
                            ' Only links containing ".f4v" are kept in this pass.
                            If FoundLinks.Items.Contains(operations3.SelectedText) = False And operations3.SelectedText.Contains(".f4v") Then
                                FoundLinks.Items.Add(operations3.SelectedText)


                            End If

                            operations3.SelectedText = ""


                        End If
                    Loop
                    PageText.SelectedText = ""
                Loop
            Next

            PageText.Text = ""


            ' Creating the writer overwrites the result file; each link goes on its own line.
            Dim sw As StreamWriter = New StreamWriter(My.Application.Info.DirectoryPath + "\FDTZ2.PXD")

            For Each item As Object In FoundLinks.Items
                ' A failure on one item is ignored so the other links are still written.
                Try
                    sw.WriteLine(item)
                Catch ex As Exception

                End Try
            Next

            sw.Close()


            End

        End If
    End Sub


End Module
