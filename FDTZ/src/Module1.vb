' Takes a page address and a scan mode from the command line, loads the page in a hidden
' WebBrowser, and pulls out absolute links to .swf, .flv and .f4v files. The links are written one
' per line to FDTZ2.PXD beside the executable. Main parses the argument, sets ScanMode, starts
' navigation and runs a message loop. The DocumentCompleted handler does the scanning and ends the
' process. The handler reads its search markers, escape pairs and quote text from the lists and
' labels of ScanData, and uses module-level RichTextBox and ListBox controls as its text buffer
' and de-duplicated result list.
Imports System
Imports System.IO
Imports System.Windows.Forms

Module Module1

    ''' <summary>
    ''' Working copy of the page text. Each matched link span is cut out of it, so the search loops
    ''' in the handler move on to the next occurrence.
    ''' </summary>
    Dim PageText As New RichTextBox
    WithEvents Webbrowser1 As New WebBrowser
    ''' <summary>
    ''' Result list. Items.Contains checks keep each link once, in the order it was first found.
    ''' </summary>
    Dim FoundLinks As New System.Windows.Forms.ListBox
    ''' <summary>
    ''' Used only as a source of settings. ListBox3, ListBox4 and ListBox5 hold the markers searched
    ''' for each file type. ListBox1 and ListBox2 hold escape strings and their replacements, paired
    ''' by index. The texts of Label2 and Label4 are inserted into the scanned text.
    ''' </summary>
    Dim ScanData As New AboutBox1
    ''' <summary>
    ''' 0 scans DocumentText alone; any other value also scans Body.InnerHtml. It is set from the
    ''' part of the argument after "|".
    ''' </summary>
    Dim ScanMode As Integer = 0
    Dim argument As String = ""


    Sub Main()

        ' Removing the old output first means that when no usable argument is given, or the run
        ' fails, no list from an earlier run is left behind.
        Try
            Kill(My.Application.Info.DirectoryPath + "\FDTZ2.PXD")
        Catch ex As Exception
        End Try

        ' Only the first non-empty argument is used. If every argument is empty, the jump to
        ' Finish ends the program without navigating.
        For Each target In My.Application.CommandLineArgs

            If target = "" Then
            Else
                argument = target
                GoTo ArgumentFound
            End If


        Next

        GoTo Finish
ArgumentFound:


        Try
            If argument.Contains("|") Then

                Dim parts As New RichTextBox()

                parts.Text = argument

                parts.Find("|")

                Dim index As Integer = parts.SelectionStart()

                ' Deleting the pipe and then the text before it leaves only the mode text in
                ' parts. "0" gives mode 0; anything else, including nothing, gives 1.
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

                ' Reset before navigating, so the first DocumentCompleted is the one that scans.
                scanned = 0

                ' The new browser is assigned to the WithEvents field, so the Handles clause on
                ' the handler binds to it.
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
            ' Failures in parsing or navigation are shown in a message box, after which the
            ' program ends at Finish.
            MsgBox(ex.Message)
        End Try

Finish:

        End

    End Sub

    ''' <summary>
    ''' Guard so only the first completed document is scanned. Later completions, such as those from
    ''' about:blank, are ignored.
    ''' </summary>
    Dim scanned As Integer = 0


    ''' <summary>
    ''' Builds the text to scan, extracts links for each marker list, writes the file and ends the
    ''' process. It runs on the message loop started by Application.Run in Main.
    ''' </summary>
    Private Sub Webbrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles Webbrowser1.DocumentCompleted

        If scanned = 0 Then

            scanned = 1


            ' Authority and the full page Uri are read before navigating away. They are used below
            ' to make root-relative and relative links absolute.
            Dim authority As String = Webbrowser1.Document.Url.Authority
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
            ' The text has already been copied, so the browser is sent to a blank page.
            ' Completions from these navigations are skipped by the scanned check.
            Webbrowser1.Navigate("about:blank")
            Webbrowser1.Navigate("about:blank")
            Webbrowser1.Navigate("about:blank")

            If FoundLinks.Items.Count > 0 Then
                FoundLinks.Items.Clear()

            End If


            ' First pass: markers from ListBox3, keeping links that contain ".swf". The two passes
            ' below repeat these steps with their own marker list and extension.
            For Each marker As String In ScanData.ListBox3.Items

                ' Each iteration cuts one matched span out of PageText, so the loop ends once no
                ' occurrence of the marker remains.
                Do While PageText.Text.Contains(marker)

                    PageText.Find(marker, RichTextBoxFinds.None)
                    Dim link As New RichTextBox()
                    ' The span ends four characters after the marker start. For marker ".swf"
                    ' found at 100, the end is 104, so the link stops right after the extension.
                    Dim endIndex As Integer = PageText.SelectionStart() + 4
                    ' Walks left one character at a time until the selected character is the
                    ' Label2 text or a single quote, or until the text up to and including it ends
                    ' in %22 or %27 (URL-encoded quotes).
                    Do Until PageText.SelectedText = ScanData.Label2.Text _
            Or PageText.SelectedText = "'" _
            Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%22") _
            Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%27")
                        PageText.SelectionStart -= 1
                        PageText.SelectionLength = 1
                    Loop
                    ' Steps past the delimiter so the link starts at its own first character.
                    PageText.SelectionStart += 1

                    PageText.SelectionLength = endIndex - PageText.SelectionStart
                    link.Text = PageText.SelectedText


                    ' Each ListBox1 string is replaced everywhere by the ListBox2 item at the same
                    ' index, in list order.
                    For k = 0 To ScanData.ListBox1.Items.Count() - 1

                        Dim escape As String = ScanData.ListBox1.Items(k)

                        Do Until link.Text.Contains(escape) = False

                            link.Find(escape, RichTextBoxFinds.None)

                            link.SelectedText = ScanData.ListBox2.Items(k)

                        Loop


                    Next
                    Do
                        link.SelectionStart = 0
                        link.SelectionLength = 1

                        If link.SelectedText = "/" Then
                            link.SelectedText = ""
                            link.Text = If(link.Text.StartsWith("/"), "http:/", "http://" + authority + "/") + link.Text
                            Exit Do

                        Else

                            link.SelectionLength = 7

                            ' Links that are already absolute are left unchanged.
                            If link.SelectedText = "http://" Or link.Text.StartsWith("https://") Then
                                Exit Do
                            End If

                            If link.Text.Contains("=") Then
                                link.Find("=")
                                link.SelectionStart += 1
                                link.SelectionLength = link.TextLength
                                link.Text = link.SelectedText
                            Else

                                link.SelectionLength = 3
                                ' A leading "../" is joined to the page folder's parent, any
                                ' other relative link to the page folder.
                                If link.SelectedText = "../" Then
                                    link.SelectedText = ""
                                    link.Text = New Uri(page, "..").AbsoluteUri + link.Text

                                Else
                                    link.Text = New Uri(page, ".").AbsoluteUri + link.Text
                                End If

                                Exit Do

                            End If
                        End If

                    Loop


                    link.Text = link.Text + "http://"


                    link.SelectionStart = 0


                    ' HTML entities in the attribute text are decoded; &quot; is replaced by
                    ' Label4's text.
                    Do While link.Text.Contains("&quot;")
                        link.Find("&quot;")
                        link.SelectedText = ScanData.Label4.Text
                    Loop

                    Do While link.Text.Contains("&amp;")
                        link.Find("&amp;")
                        link.SelectedText = "&"
                    Loop


                    ' Commas and backslashes are dropped from anywhere in the link.
                    Do While link.Text.Contains(",")
                        link.Find(",")
                        link.SelectedText = ""
                    Loop


                    Do While link.Text.Contains("\")
                        link.Find("\")
                        link.SelectedText = ""
                    Loop

                    Do While link.Text.Contains("http://")

                        link.Find("http://", 4, RichTextBoxFinds.None)
                        Dim index As Integer = link.SelectionStart()
                        link.SelectionStart = 0
                        link.SelectionLength = index

                        If link.Text.Length = 7 Then
                            link.Text = ""
                        Else
                            ' A candidate is kept only if it contains this pass's extension and is
                            ' not already listed.
                            If FoundLinks.Items.Contains(link.SelectedText) = False And link.SelectedText.Contains(".swf") Then
                                FoundLinks.Items.Add(link.SelectedText)


                            End If
                            link.SelectedText = ""


                        End If


                    Loop
                    ' Removes the selected span from PageText, including the marker's first four
                    ' characters, so this occurrence is not found again.
                    PageText.SelectedText = ""
                Loop
            Next


            ' Second pass: markers from ListBox4, keeping links that contain ".flv".
            For Each marker As String In ScanData.ListBox4.Items

                Do While PageText.Text.Contains(marker)

                    PageText.Find(marker, RichTextBoxFinds.None)
                    Dim link As New RichTextBox()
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
                    link.Text = PageText.SelectedText

                    For k = 0 To ScanData.ListBox1.Items.Count() - 1

                        Dim escape As String = ScanData.ListBox1.Items(k)

                        Do Until link.Text.Contains(escape) = False

                            link.Find(escape, RichTextBoxFinds.None)

                            link.SelectedText = ScanData.ListBox2.Items(k)


                        Loop

                    Next
                    Do
                        link.SelectionStart = 0
                        link.SelectionLength = 1

                        If link.SelectedText = "/" Then


                            link.SelectedText = ""
                            link.Text = If(link.Text.StartsWith("/"), "http:/", "http://" + authority + "/") + link.Text
                            Exit Do

                        Else

                            link.SelectionLength = 7

                            If link.SelectedText = "http://" Or link.Text.StartsWith("https://") Then
                                Exit Do
                            End If

                            If link.Text.Contains("=") Then
                                link.Find("=")
                                link.SelectionStart += 1
                                link.SelectionLength = link.TextLength
                                link.Text = link.SelectedText
                            Else

                                link.SelectionLength = 3
                                If link.SelectedText = "../" Then
                                    link.SelectedText = ""
                                    link.Text = New Uri(page, "..").AbsoluteUri + link.Text

                                Else
                                    link.Text = New Uri(page, ".").AbsoluteUri + link.Text
                                End If

                                Exit Do

                            End If
                        End If

                    Loop


                    link.Text = link.Text + "http://"


                    link.SelectionStart = 0

                    Do While link.Text.Contains("&quot;")
                        link.Find("&quot;")
                        link.SelectedText = ScanData.Label4.Text
                    Loop

                    Do While link.Text.Contains("&amp;")
                        link.Find("&amp;")
                        link.SelectedText = "&"
                    Loop


                    Do While link.Text.Contains(",")
                        link.Find(",")
                        link.SelectedText = ""
                    Loop


                    Do While link.Text.Contains("\")
                        link.Find("\")
                        link.SelectedText = ""
                    Loop

                    Do While link.Text.Contains("http://")

                        link.Find("http://", 4, RichTextBoxFinds.None)
                        Dim index As Integer = link.SelectionStart()
                        link.SelectionStart = 0
                        link.SelectionLength = index

                        If link.Text.Length = 7 Then
                            link.Text = ""
                        Else
                            If FoundLinks.Items.Contains(link.SelectedText) = False And link.SelectedText.Contains(".flv") Then
                                FoundLinks.Items.Add(link.SelectedText)


                            End If

                            link.SelectedText = ""


                        End If
                    Loop
                    PageText.SelectedText = ""
                Loop
            Next


            ' Third pass: markers from ListBox5, keeping links that contain ".f4v".
            For Each marker As String In ScanData.ListBox5.Items

                Do While PageText.Text.Contains(marker)

                    PageText.Find(marker, RichTextBoxFinds.None)
                    Dim link As New RichTextBox()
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
                    link.Text = PageText.SelectedText

                    For k = 0 To ScanData.ListBox1.Items.Count() - 1

                        Dim escape As String = ScanData.ListBox1.Items(k)

                        Do Until link.Text.Contains(escape) = False

                            link.Find(escape, RichTextBoxFinds.None)

                            link.SelectedText = ScanData.ListBox2.Items(k)


                        Loop

                    Next
                    Do
                        link.SelectionStart = 0
                        link.SelectionLength = 1

                        If link.SelectedText = "/" Then


                            link.SelectedText = ""
                            link.Text = If(link.Text.StartsWith("/"), "http:/", "http://" + authority + "/") + link.Text
                            Exit Do

                        Else

                            link.SelectionLength = 7

                            If link.SelectedText = "http://" Or link.Text.StartsWith("https://") Then
                                Exit Do
                            End If

                            If link.Text.Contains("=") Then
                                link.Find("=")
                                link.SelectionStart += 1
                                link.SelectionLength = link.TextLength
                                link.Text = link.SelectedText
                            Else

                                link.SelectionLength = 3
                                If link.SelectedText = "../" Then
                                    link.SelectedText = ""
                                    link.Text = New Uri(page, "..").AbsoluteUri + link.Text

                                Else
                                    link.Text = New Uri(page, ".").AbsoluteUri + link.Text
                                End If

                                Exit Do

                            End If
                        End If

                    Loop


                    link.Text = link.Text + "http://"


                    link.SelectionStart = 0

                    Do While link.Text.Contains("&quot;")
                        link.Find("&quot;")
                        link.SelectedText = ScanData.Label4.Text
                    Loop

                    Do While link.Text.Contains("&amp;")
                        link.Find("&amp;")
                        link.SelectedText = "&"
                    Loop


                    Do While link.Text.Contains(",")
                        link.Find(",")
                        link.SelectedText = ""
                    Loop


                    Do While link.Text.Contains("\")
                        link.Find("\")
                        link.SelectedText = ""
                    Loop

                    Do While link.Text.Contains("http://")

                        link.Find("http://", 4, RichTextBoxFinds.None)
                        Dim index As Integer = link.SelectionStart()
                        link.SelectionStart = 0
                        link.SelectionLength = index

                        If link.Text.Length = 7 Then
                            link.Text = ""
                        Else
                            If FoundLinks.Items.Contains(link.SelectedText) = False And link.SelectedText.Contains(".f4v") Then
                                FoundLinks.Items.Add(link.SelectedText)


                            End If

                            link.SelectedText = ""


                        End If
                    Loop
                    PageText.SelectedText = ""
                Loop
            Next

            PageText.Text = ""


            ' A new StreamWriter replaces any existing file. The links are written one per line in
            ' the order found, and End then stops the process together with its message loop.
            Dim sw As StreamWriter = New StreamWriter(My.Application.Info.DirectoryPath + "\FDTZ2.PXD")

            For Each item As Object In FoundLinks.Items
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
