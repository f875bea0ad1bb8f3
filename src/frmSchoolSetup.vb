''' <summary>
''' Asks for the school name at the first start; a blank name is refused, and Cancel leaves the
''' name unset so the start ends.
''' </summary>
Public Class frmSchoolSetup

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If String.IsNullOrWhiteSpace(TextBox1.Text) Then
            MsgBox("Please enter the school name.")
            Exit Sub
        End If
        My.Settings.SchoolName = TextBox1.Text.Trim()
        My.Settings.Save()
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
