' Stand-in for System.Windows.Forms.RichTextBox as the programs use it: an off-screen text buffer
' cut with Find and SelectedText. Mono's RichTextBox.Find returns the index but never selects
' the text it finds (seen), so the given lines resolve to this class, compiled into the part
' under the same full name. Find selects what it finds, ignoring case unless MatchCase is set;
' as a Component it takes the callers' Dispose.
Namespace Global.System.Windows.Forms

    Public Class RichTextBox
        Inherits Global.System.ComponentModel.Component
        Private content As String = ""
        Private start, length As Integer

        Public Property Text As String
            Get
                Return content
            End Get
            Set(ByVal value As String)
                content = If(value, "")
                start = 0
                length = 0
            End Set
        End Property

        Public ReadOnly Property TextLength As Integer
            Get
                Return content.Length
            End Get
        End Property

        Public Property SelectionStart As Integer
            Get
                Return start
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("SelectionStart")
                start = Math.Min(value, content.Length)
                length = Math.Min(length, content.Length - start)
            End Set
        End Property

        Public Property SelectionLength As Integer
            Get
                Return length
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("SelectionLength")
                length = Math.Min(value, content.Length - start)
            End Set
        End Property

        Public Property SelectedText As String
            Get
                Return content.Substring(start, length)
            End Get
            Set(ByVal value As String)
                content = content.Remove(start, length).Insert(start, value)
                start += value.Length
                length = 0
            End Set
        End Property

        Public Function Find(ByVal str As String, Optional ByVal options As RichTextBoxFinds = RichTextBoxFinds.None) As Integer
            Return Find(str, 0, options)
        End Function

        Public Function Find(ByVal str As String, ByVal startAt As Integer, ByVal options As RichTextBoxFinds) As Integer
            Dim found As Integer = content.IndexOf(str, startAt, If((options And RichTextBoxFinds.MatchCase) <> 0, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase))
            If found >= 0 Then
                start = found
                length = str.Length
            End If
            Return found
        End Function
    End Class

End Namespace
