''' <summary>
''' Arranges the open playlist: the selected item moves up or down, and OK puts the new order
''' into Form1.ListView1 and rewrites the playlist file with Form1.SavePlaylist.
''' </summary>
Public NotInheritable Class AboutBox5

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub AboutBox5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each item As ListViewItem In Form1.ListView1.Items
            ListBox1.Items.Add(item)
        Next
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click, Button4.Click
        ' Up moves the selected item one place back, Down one place on; nothing moves past either end.
        Dim i As Integer = ListBox1.SelectedIndex
        Dim n As Integer = i + If(sender Is Button3, -1, 1)
        If i <> -1 And n >= 0 And n < ListBox1.Items.Count Then
            Dim item As Object = ListBox1.Items(i)
            ListBox1.Items.RemoveAt(i)
            ListBox1.Items.Insert(n, item)
            ListBox1.SelectedIndex = n
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim items(ListBox1.Items.Count - 1) As ListViewItem
        ListBox1.Items.CopyTo(items, 0)
        Form1.ListView1.Items.Clear()
        Form1.ListView1.Items.AddRange(items)
        Form1.SavePlaylist()
        Me.Close()
    End Sub
End Class
