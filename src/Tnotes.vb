''' <summary>
''' Notes kept in Globals\Notes.txt (FileAction cases 10, 125 and 124).
''' </summary>
Public Class Tnotes

    Private Sub Tnotes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Myfileaction(10)
        Myfileaction(125)
        TextBox1.Text = mynotes
    End Sub

    Private Sub Save_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' mynotes must hold the edited text before Myfileaction(124) runs, and closing without
        ' Save keeps nothing.
        mynotes = TextBox1.Text
        Myfileaction(124)
    End Sub

    Private Sub Close_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
