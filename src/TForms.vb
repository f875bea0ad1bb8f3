''' <summary>
''' Forms.txt editor: one line of form names, each followed by a comma ("7A,7B,8A,").
''' </summary>
Public Class TForms

    Private Sub TForms_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Case 104 fills ListBox1 on load and again after every save.
        Myfileaction(104)
    End Sub

    ''' <summary>Writes the list as Forms.txt and reads it back.</summary>
    Private Sub SaveForms()
        ' Every name gets a trailing comma, the last one included: 7A and 7B give "7A,7B,", and an
        ' empty list gives empty text.
        mytxt = ""
        For Each form As String In ListBox1.Items
            mytxt &= form & ","
        Next
        ' Reading back with case 104 right after writing with case 4 keeps the list equal to the
        ' saved file.
        Myfileaction(4)
        Myfileaction(104)
    End Sub

    Private Sub Add_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim name As String = Trim(TextBox1.Text)
        ' Names are compared exactly, so 7a and 7A count as different forms.
        If name = "" OrElse name.IndexOfAny(", ".ToCharArray) >= 0 OrElse ListBox1.Items.Contains(name) Then
            MsgBox("Please give a new form name without commas or spaces.")
            Exit Sub
        End If
        ListBox1.Items.Add(name)
        TextBox1.Text = ""
        SaveForms()
    End Sub

    Private Sub Remove_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ListBox1.SelectedIndex = -1 Then
            MsgBox("Please pick the form to remove.")
            Exit Sub
        End If
        If MsgBox("Remove " & ListBox1.SelectedItem.ToString & "? Saved timetables keep their rows, so the forms below it move up a row there.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' The file is rewritten at once, with no undo.
        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        SaveForms()
    End Sub

    Private Sub MoveUp_Click(sender As Object, e As EventArgs) Handles Button3.Click
        MoveForm(-1)
    End Sub

    Private Sub MoveDown_Click(sender As Object, e As EventArgs) Handles Button4.Click
        MoveForm(1)
    End Sub

    Private Sub MoveForm(steps As Integer)
        Dim index As Integer = ListBox1.SelectedIndex
        ' Moves past either end are ignored: Up on the first form or Down on the last does
        ' nothing.
        If index = -1 OrElse index + steps < 0 OrElse index + steps >= ListBox1.Items.Count Then Exit Sub
        Dim form As Object = ListBox1.Items(index)
        ListBox1.Items.RemoveAt(index)
        ' From index 2 with steps -1 the form is removed and reinserted at 1, swapping it with the
        ' form above.
        ListBox1.Items.Insert(index + steps, form)
        SaveForms()
        ' Set last, after SaveForms has run case 104, so the moved form is the one left selected.
        ListBox1.SelectedIndex = index + steps
    End Sub

    Private Sub CopyForStaff_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Myfileaction(1041)
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Me.Close()
        TimeTablerTools.Show()
    End Sub
End Class
