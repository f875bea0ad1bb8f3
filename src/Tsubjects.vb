''' <summary>
''' Subject.txt editor: one line per subject, "code,group,name". The list shows name, code, group.
''' </summary>
Public Class Tsubjects

    Private Sub Tsubjects_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ReloadSubjects()
    End Sub

    Private Sub ReloadSubjects()
        ListView1.Items.Clear()
        Myfileaction(110)
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
    End Sub

    ''' <summary>Subject.txt can only be appended to, so a change deletes it and writes every line again.</summary>
    Private Sub RewriteSubjects()
        Myfileaction(9)
        For Each item As ListViewItem In ListView1.Items
            ' Rebuilds each line in file order, code, group and name, from list columns 1, 2 and
            ' 0.
            mytxt = item.SubItems(1).Text & "," & item.SubItems(2).Text & "," & item.SubItems(0).Text
            Myfileaction(8)
        Next
        ' mytxt is emptied after the last line so no subject text stays in the shared string.
        mytxt = ""
    End Sub

    Private Function Picked() As ListViewItem
        Return If(ListView1.SelectedItems.Count = 0, Nothing, ListView1.SelectedItems(0))
    End Function

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged
        ' The event also fires when the selection is cleared, and the boxes then keep their text.
        If Picked() Is Nothing Then Exit Sub
        TextBox1.Text = Picked().SubItems(1).Text
        TextBox2.Text = Picked().SubItems(2).Text
        TextBox3.Text = Picked().SubItems(0).Text
    End Sub

    ''' <summary>Adds a new subject, or replaces the subject picked in the list.</summary>
    Private Sub Save_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim code As String = Trim(TextBox1.Text), group As String = Trim(TextBox2.Text), name As String = Trim(TextBox3.Text)
        ' The code must be exactly three characters after trimming, so "MA" or "M A" fails; commas
        ' are refused because they would split the line into extra fields.
        If code.Length <> 3 OrElse code.Contains(" ") OrElse group = "" OrElse name = "" OrElse (code & group & name).Contains(",") Then
            MsgBox("Please give a subject code of 3 characters without spaces, a group and a name, with no commas.")
            Exit Sub
        End If
        For Each item As ListViewItem In ListView1.Items
            ' The picked item is skipped, so an edited subject may keep its own code, while any
            ' other item with that code blocks the save.
            If item IsNot Picked() AndAlso item.SubItems(1).Text = code Then
                MsgBox("The subject " & code & " is already on the list.")
                Exit Sub
            End If
        Next
        ' With nothing picked, the subject is appended as one line; an edit changes the list item
        ' in place and RewriteSubjects writes the whole list.
        If Picked() Is Nothing Then
            mytxt = code & "," & group & "," & name
            Myfileaction(8)
            mytxt = ""
        Else
            Picked().SubItems(0).Text = name
            Picked().SubItems(1).Text = code
            Picked().SubItems(2).Text = group
            RewriteSubjects()
        End If
        ReloadSubjects()
    End Sub

    Private Sub New_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Clearing the selection makes the next Save append a subject instead of replacing one.
        ListView1.SelectedItems.Clear()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
    End Sub

    Private Sub Remove_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Picked() Is Nothing Then
            MsgBox("Please pick the subject to remove.")
            Exit Sub
        End If
        If MsgBox("Remove " & Picked().SubItems(1).Text & "? Classes, blocks and staff that use it keep its code.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' The item leaves the list before RewriteSubjects, so the rewritten file no longer holds
        ' it.
        ListView1.Items.Remove(Picked())
        RewriteSubjects()
        ReloadSubjects()
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The hub was hidden, not closed, when it opened this form, so showing it brings back its
        ' earlier state.
        Me.Close()
        TimeTablerTools.Show()
    End Sub
End Class
