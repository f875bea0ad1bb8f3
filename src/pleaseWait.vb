''' <summary>
''' Shows a two-line wait message about checking teachers and rooms, sized to its label and placed
''' just above Maittools.
''' </summary>
Public Class pleaseWait

    Private Sub pleaseWait_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Label1.Text = "Please wait checking all cells........" & vbCrLf & "Teachers and rooms"
        Me.Width = Me.Label1.Width
        ' Subtracting the form's own height and 10 leaves its bottom edge 10 pixels above
        ' Maittools' top.
        Me.Top = Maittools.Top - Me.Height - 10
        Me.Left = Maittools.Left
    End Sub
End Class
