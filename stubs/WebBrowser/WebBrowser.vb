' Stand-in for System.Windows.Forms.WebBrowser, whose Mono engine never completes a navigation
' here. Compiled into the part that uses it under the same full name, so the given lines resolve
' to it unchanged. Navigate downloads the page (http or file address; about:blank and a page
' that can't be loaded are empty) and raises DocumentCompleted once Navigate has returned, as the
' real control does.
Namespace Global.System.Windows.Forms

    Public Class WebBrowser
        Public Property ScriptErrorsSuppressed As Boolean
        Public Property IsWebBrowserContextMenuEnabled As Boolean
        Public Property WebBrowserShortcutsEnabled As Boolean
        Public Property AllowWebBrowserDrop As Boolean
        Public Property DocumentText As String = ""
        Public ReadOnly Property Document As New HtmlDocument
        Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler

        Public Sub Navigate(ByVal urlString As String)
            Dim address As New Uri(urlString)
            Dim page As String = ""
            If address.IsFile Then
                page = IO.File.ReadAllText(address.LocalPath)
            ElseIf address.Scheme <> "about" Then
                ' A page that can't be loaded (connection, time-out, HTTP error) completes as an
                ' empty page, as the real control completes with its error page.
                Try
                    Using client As New Net.WebClient
                        page = client.DownloadString(address)
                    End Using
                Catch ex As Net.WebException
                End Try
            End If
            DocumentText = page
            Document.Url = address
            Dim body = Global.System.Text.RegularExpressions.Regex.Match(page, "<body[^>]*>(.*)</body>", Global.System.Text.RegularExpressions.RegexOptions.IgnoreCase Or Global.System.Text.RegularExpressions.RegexOptions.Singleline)
            Document.Body.InnerHtml = If(body.Success, body.Groups(1).Value, page)
            Dim later As New Timer With {.Interval = 1}
            AddHandler later.Tick, Sub()
                                       later.Dispose()
                                       RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(address))
                                   End Sub
            later.Start()
        End Sub

        Public Class HtmlDocument
            Public Property Url As Uri
            Public ReadOnly Property Body As New HtmlElement
        End Class

        Public Class HtmlElement
            Public Property InnerHtml As String = ""
        End Class
    End Class

End Namespace
