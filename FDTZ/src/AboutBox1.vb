' Reads a web address and a scan mode from the command line, loads that page in a hidden
' WebBrowser, and writes the .swf, .flv and .f4v links found in its markup to FDTZ2.PXD beside the
' executable. Load parses the argument and starts navigation. DocumentCompleted then runs a single
' time, guarded by scanned. It pulls each link out of the page text, turns it into an absolute
' URL, collects it without duplicates, writes the file and ends the program. RichTextBox and
' ListBox objects serve as in-memory text buffers and lists, so most editing is done through Find,
' SelectionStart and SelectedText.
Imports System.IO

Public NotInheritable Class AboutBox1
    ''' <summary>
    ''' Working copy of the page source; found links are deleted from it as they are extracted.
    ''' </summary>
    Dim PageText As New RichTextBox

    Dim WithEvents Webbrowser1 As New WebBrowser

    ''' <summary>
    ''' Holds unique absolute links in the order they were found; its items become the lines of the
    ''' output file.
    ''' </summary>
    Dim FoundLinks As New ListBox
    ''' <summary>
    ''' 0 scans only the downloaded source; any other value also scans the body's current HTML.
    ''' </summary>
    Dim ScanMode As Integer = 0
    Dim argument As String = ""
    ''' <summary>
    ''' Any stale output is deleted first so a later reader never sees a previous run's links; the
    ''' error when no file exists is ignored.
    ''' </summary>
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Kill(My.Application.Info.DirectoryPath & "\FDTZ2.PXD")
        Catch ex As Exception
        End Try

        ' Only the first non-empty argument is used; with none, the program ends at Finish.
        For Each target As String In My.Application.CommandLineArgs
            If Not target = "" Then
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
                ' The index of the first "|" is also the length of the address, because the
                ' address is cut from position 0 once the bar is removed.
                Dim i As Integer = parts.SelectionStart
                parts.SelectedText = ""
                parts.SelectionStart = 0
                parts.SelectionLength = i
                Dim address As String = parts.SelectedText
                parts.SelectedText = ""
                If parts.Text = "0" Then
                    ScanMode = 0
                Else
                    ScanMode = 1
                End If

                scanned = 0
                ' The event handler stays attached because the field is declared WithEvents.
                Webbrowser1 = New WebBrowser()
                Webbrowser1.ScriptErrorsSuppressed = True
                Webbrowser1.IsWebBrowserContextMenuEnabled = False
                Webbrowser1.WebBrowserShortcutsEnabled = False
                Webbrowser1.AllowWebBrowserDrop = False


                Webbrowser1.Navigate(address)
            End If
        Catch ex1 As Exception
            MsgBox(ex1.Message)
        End Try
        ' Skips the End at Finish so the form stays alive until DocumentCompleted fires.
        Exit Sub
Finish:
        End


    End Sub
    ''' <summary>
    ''' Set to 1 before any other work, so later DocumentCompleted events, including those for the
    ''' blank pages, do nothing.
    ''' </summary>
    Dim scanned As Integer = 0
    Private Sub Webbrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles Webbrowser1.DocumentCompleted

        If scanned = 0 Then
            scanned = 1
            Dim authority As String = Webbrowser1.Document.Url.Authority
            Dim page As Uri = Webbrowser1.Document.Url
            If ScanMode = 0 Then
                ' Mode 1 concatenates the live DOM markup with the raw source, which also covers
                ' script-built content; the duplicate check removes any link found twice.
                PageText.Text = Webbrowser1.DocumentText
            Else
                PageText.Text = Webbrowser1.Document.Body.InnerHtml & Webbrowser1.DocumentText
            End If
            ' A quote in front ends the walk back below at the start of the text.
            PageText.Text = Label2.Text & PageText.Text
            Dim file As System.IO.StreamWriter
            ' Opened before the scan and closed just before End; the program exits there, so the
            ' close must come first.
            file = New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\FDTZ2.PXD")
            Webbrowser1.Navigate("about:blank")
            Webbrowser1.Navigate("about:blank")
            Webbrowser1.Navigate("about:blank")


            If FoundLinks.Items.Count > 0 Then
                FoundLinks.Items.Clear()
            End If

            ' Each entry is ".swf" followed by a character that ends a link. The extension is 4
            ' characters long, so endIndex is the index just past it, and the terminator is excluded.
            For Each marker As String In ListBox3.Items
                Do While PageText.Text.Contains(marker)

                    ' Find selects the first occurrence. The first loop test therefore compares
                    ' the whole marker, and the walk back starts one character to the left.
                    PageText.Find(marker, RichTextBoxFinds.None)
                    Dim link As New RichTextBox
                    Dim endIndex As Integer = PageText.SelectionStart + 4
                    ' Steps left one character at a time until it reaches a quote-like terminator
                    ' or the end of a %22 or %27 escape. For example, with a marker of ".swf'" in
                    ' x='/v/a.swf', the walk stops at the quote before "/", and the next two lines
                    ' select "/v/a.swf".
                    Do Until PageText.SelectedText = Label2.Text Or PageText.SelectedText = "'" Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%22") Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%27")
                        PageText.SelectionStart -= 1
                        PageText.SelectionLength = 1
                    Loop
                    ' Moves past the terminator, or past the final "2" or "7" of %22 or %27, so
                    ' neither becomes part of the link.
                    PageText.SelectionStart += 1
                    PageText.SelectionLength = endIndex - PageText.SelectionStart
                    link.Text = PageText.SelectedText
                    ' ListBox1 and ListBox2 are parallel lists: every occurrence of item i of
                    ' ListBox1 is replaced with item i of ListBox2. ListBox2 therefore needs at
                    ' least as many items as ListBox1.
                    For i As Integer = 0 To ListBox1.Items.Count - 1
                        Dim escape As String = ListBox1.Items.Item(i)
                        Do Until Not link.Text.Contains(escape)
                            link.Find(escape, RichTextBoxFinds.None)
                            link.SelectedText = ListBox2.Items.Item(i)
                        Loop
                    Next
                    Do
                        link.SelectionStart = 0
                        link.SelectionLength = 1
                        If link.SelectedText = "/" Then
                            link.SelectedText = ""
                            link.Text = If(link.Text.StartsWith("/"), "http:/", "http://" & authority & "/") & link.Text
                            Exit Do
                        End If

                        link.SelectionLength = 7
                        If Not link.SelectedText = "http://" And Not link.Text.StartsWith("https://") Then
                            If link.Text.Contains("=") Then
                                link.Find("=")
                                link.SelectionStart += 1
                                link.SelectionLength = link.TextLength
                                link.Text = link.SelectedText
                            Else
                                link.SelectionLength = 3
                                If link.SelectedText = "../" Then
                                    link.SelectedText = ""
                                    link.Text = New Uri(page, "..").AbsoluteUri & link.Text
                                Else
                                    link.Text = New Uri(page, ".").AbsoluteUri & link.Text
                                End If
                                Exit Do
                            End If
                        Else
                            Exit Do
                        End If

                    Loop

                    link.Text &= "http://"
                    link.SelectionStart = 0
                    ' Decodes HTML entities and strips commas and backslashes before the link is
                    ' split and stored.
                    Do Until link.Text.Contains("&quot;") = False
                        link.Find("&quot;")
                        link.SelectedText = Label4.Text
                    Loop
                    Do Until link.Text.Contains("&amp;") = False
                        link.Find("&amp;")
                        link.SelectedText = "&"
                    Loop
                    Do Until link.Text.Contains(",") = False
                        link.Find(",")
                        link.SelectedText = ""
                    Loop
                    Do Until link.Text.Contains("\") = False
                        link.Find("\")
                        link.SelectedText = ""
                    Loop

                    Do Until link.Text.Contains("http://") = False
                        link.Find("http://", 4, RichTextBoxFinds.None)
                        Dim index As Integer = link.SelectionStart
                        link.SelectionStart = 0
                        link.SelectionLength = index
                        If link.Text.Length = 7 Then
                            link.Text = ""
                        Else
                            ' Only pieces that contain the extension and are not already listed
                            ' are stored.
                            If Not FoundLinks.Items.Contains(link.SelectedText) And link.SelectedText.Contains(".swf") Then
                                FoundLinks.Items.Add(link.SelectedText)

                            End If

                            link.SelectedText = ""
                        End If

                    Loop
                    ' The selection still covers the extracted link up to the end of its
                    ' extension. Deleting it removes this occurrence of the marker, so the While
                    ' loop moves on to the next occurrence.
                    PageText.SelectedText = ""
                Loop
            Next

            ' Same extraction as the ListBox3 pass, but the markers come from ListBox4 and only
            ' pieces containing ".flv" are kept.
            For Each marker As String In ListBox4.Items
                Do While PageText.Text.Contains(marker)

                    ' The +4 again assumes each marker starts with a four-character extension.
                    PageText.Find(marker, RichTextBoxFinds.None)
                    Dim link As New RichTextBox
                    Dim endIndex As Integer = PageText.SelectionStart + 4
                    Do Until PageText.SelectedText = Label2.Text Or PageText.SelectedText = "'" Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%22") Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%27")
                        PageText.SelectionStart -= 1
                        PageText.SelectionLength = 1
                    Loop
                    PageText.SelectionStart += 1
                    PageText.SelectionLength = endIndex - PageText.SelectionStart
                    link.Text = PageText.SelectedText


                    For i As Integer = 0 To ListBox1.Items.Count - 1
                        Dim escape As String = ListBox1.Items.Item(i)
                        Do Until Not link.Text.Contains(escape)
                            link.Find(escape, RichTextBoxFinds.None)
                            link.SelectedText = ListBox2.Items.Item(i)
                        Loop
                    Next
                    Do
                        link.SelectionStart = 0
                        link.SelectionLength = 1
                        If link.SelectedText = "/" Then
                            link.SelectedText = ""
                            ' Same host-relative and scheme-relative handling as the .swf pass.
                            link.Text = If(link.Text.StartsWith("/"), "http:/", "http://" & authority & "/") & link.Text
                            Exit Do
                        End If

                        link.SelectionLength = 7
                        If Not link.SelectedText = "http://" And Not link.Text.StartsWith("https://") Then
                            If link.Text.Contains("=") Then
                                link.Find("=")
                                link.SelectionStart += 1
                                link.SelectionLength = link.TextLength
                                link.Text = link.SelectedText
                            Else
                                link.SelectionLength = 3
                                If link.SelectedText = "../" Then
                                    link.SelectedText = ""
                                    link.Text = New Uri(page, "..").AbsoluteUri & link.Text
                                Else
                                    link.Text = New Uri(page, ".").AbsoluteUri & link.Text
                                End If
                                Exit Do
                            End If
                        Else
                            Exit Do
                        End If

                    Loop
                    link.Text &= "http://"
                    link.SelectionStart = 0
                    Do Until link.Text.Contains("&quot;") = False
                        link.Find("&quot;")
                        link.SelectedText = Label4.Text
                    Loop
                    Do Until link.Text.Contains("&amp;") = False
                        link.Find("&amp;")
                        link.SelectedText = "&"
                    Loop
                    Do Until link.Text.Contains(",") = False
                        link.Find(",")
                        link.SelectedText = ""
                    Loop
                    Do Until link.Text.Contains("\") = False
                        link.Find("\")
                        link.SelectedText = ""
                    Loop
                    Do Until link.Text.Contains("http://") = False
                        link.Find("http://", 4, RichTextBoxFinds.None)
                        Dim index As Integer = link.SelectionStart
                        link.SelectionStart = 0
                        link.SelectionLength = index
                        If link.Text.Length = 7 Then
                            link.Text = ""
                        Else
                            If Not FoundLinks.Items.Contains(link.SelectedText) And link.SelectedText.Contains(".flv") Then
                                FoundLinks.Items.Add(link.SelectedText)
                            End If
                            link.SelectedText = ""
                        End If
                    Loop
                    PageText.SelectedText = ""
                Loop

            Next


            ' Same extraction again, with markers from ListBox5 and only pieces containing ".f4v"
            ' kept.
            For Each marker As String In ListBox5.Items
                Do While PageText.Text.Contains(marker)

                    PageText.Find(marker, RichTextBoxFinds.None)
                    Dim link As New RichTextBox
                    Dim endIndex As Integer = PageText.SelectionStart + 4
                    Do Until PageText.SelectedText = Label2.Text Or PageText.SelectedText = "'" Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%22") Or PageText.Text.Substring(0, PageText.SelectionStart + 1).EndsWith("%27")
                        PageText.SelectionStart -= 1
                        PageText.SelectionLength = 1
                    Loop
                    PageText.SelectionStart += 1
                    PageText.SelectionLength = endIndex - PageText.SelectionStart
                    link.Text = PageText.SelectedText


                    For i As Integer = 0 To ListBox1.Items.Count - 1
                        Dim escape As String = ListBox1.Items.Item(i)
                        Do Until Not link.Text.Contains(escape)
                            link.Find(escape, RichTextBoxFinds.None)
                            link.SelectedText = ListBox2.Items.Item(i)
                        Loop
                    Next
                    Do
                        link.SelectionStart = 0
                        link.SelectionLength = 1
                        If link.SelectedText = "/" Then
                            link.SelectedText = ""
                            ' The page authority and Uri, captured before the blank navigations,
                            ' are still the ones used for resolving links.
                            link.Text = If(link.Text.StartsWith("/"), "http:/", "http://" & authority & "/") & link.Text
                            Exit Do
                        End If

                        link.SelectionLength = 7
                        If Not link.SelectedText = "http://" And Not link.Text.StartsWith("https://") Then
                            If link.Text.Contains("=") Then
                                link.Find("=")
                                link.SelectionStart += 1
                                link.SelectionLength = link.TextLength
                                link.Text = link.SelectedText
                            Else
                                link.SelectionLength = 3
                                If link.SelectedText = "../" Then
                                    link.SelectedText = ""
                                    link.Text = New Uri(page, "..").AbsoluteUri & link.Text
                                Else
                                    link.Text = New Uri(page, ".").AbsoluteUri & link.Text
                                End If
                                Exit Do
                            End If
                        Else
                            Exit Do
                        End If

                    Loop
                    link.Text &= "http://"
                    link.SelectionStart = 0
                    Do Until link.Text.Contains("&quot;") = False
                        link.Find("&quot;")
                        link.SelectedText = Label4.Text
                    Loop
                    Do Until link.Text.Contains("&amp;") = False
                        link.Find("&amp;")
                        link.SelectedText = "&"
                    Loop
                    Do Until link.Text.Contains(",") = False
                        link.Find(",")
                        link.SelectedText = ""
                    Loop
                    Do Until link.Text.Contains("\") = False
                        link.Find("\")
                        link.SelectedText = ""
                    Loop
                    Do Until link.Text.Contains("http://") = False
                        link.Find("http://", 4, RichTextBoxFinds.None)
                        Dim index As Integer = link.SelectionStart
                        link.SelectionStart = 0
                        link.SelectionLength = index
                        If link.Text.Length = 7 Then
                            link.Text = ""
                        Else

                            If Not FoundLinks.Items.Contains(link.SelectedText) And link.SelectedText.Contains(".f4v") Then
                                FoundLinks.Items.Add(link.SelectedText)
                            End If
                            link.SelectedText = ""
                        End If
                    Loop
                    PageText.SelectedText = ""
                Loop

            Next

            ' The buffer is emptied once every pass has finished; only FoundLinks is needed from
            ' here on.
            PageText.Text = ""
            ' Writes one link per line in discovery order. A failed write skips that line, and the
            ' remaining lines are still written.
            For Each item As Object In FoundLinks.Items
                Try
                    file.WriteLine(item)
                Catch ex As Exception

                End Try
            Next
            file.Close()
            End
        End If

    End Sub

End Class
