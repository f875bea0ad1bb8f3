''' <summary>
''' Rooms.txt editor: one line per room, "code,description".
''' </summary>
Public Class TRooms

    Private Sub TRooms_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ReloadRooms()
    End Sub

    Private Sub ReloadRooms()
        ' Cleared first so case 107 does not add the rooms a second time.
        ListBox1.Items.Clear()
        Myfileaction(107)
        TextBox1.Text = ""
        TextBox2.Text = ""
    End Sub

    ''' <summary>Rooms.txt can only be appended to, so a change deletes it and writes every line again.</summary>
    Private Sub RewriteRooms()
        ' Case 108 deletes Rooms.txt, then case 7 appends each listed room in list order; blank
        ' items are skipped.
        Myfileaction(108)
        For Each room As String In ListBox1.Items
            If Trim(room) <> "" Then
                mytxt = room
                Myfileaction(7)
            End If
        Next
        ' Emptied so the last room's text does not reach a later file case.
        mytxt = ""
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        ' Split into at most two parts; a line with no comma gives only a code, and the
        ' description box is left blank.
        Dim data As String() = ListBox1.SelectedItem.ToString.Split(New Char() {","c}, 2)
        TextBox1.Text = data(0)
        TextBox2.Text = If(data.Length > 1, data(1), "")
    End Sub

    ''' <summary>Adds a new room, or replaces the room picked in the list.</summary>
    Private Sub Save_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim code As String = Trim(TextBox1.Text)
        ' The code must be exactly 3 characters with no comma or space, and the description no
        ' comma, since a comma separates the two fields.
        If code.Length <> 3 OrElse code.IndexOfAny(", ".ToCharArray) >= 0 OrElse TextBox2.Text.Contains(",") Then
            MsgBox("Please give a room code of 3 characters without spaces, and no commas.")
            Exit Sub
        End If
        For index As Integer = 0 To ListBox1.Items.Count - 1
            ' The picked row is skipped, so re-saving a room under its own code passes; codes are
            ' compared on the text before the first comma.
            If index <> ListBox1.SelectedIndex AndAlso ListBox1.Items(index).ToString.Split(","c)(0) = code Then
                MsgBox("The room " & code & " is already on the list.")
                Exit Sub
            End If
        Next
        Dim room As String = code & "," & Trim(TextBox2.Text)
        ' With nothing picked, the room is a new one and is appended alone; otherwise its list
        ' entry is replaced and the whole file is written again.
        If ListBox1.SelectedIndex = -1 Then
            mytxt = room
            Myfileaction(7)
            mytxt = ""
        Else
            ListBox1.Items(ListBox1.SelectedIndex) = room
            RewriteRooms()
        End If
        ReloadRooms()
    End Sub

    Private Sub New_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Clearing the selection makes the next Save add a room instead of replacing one.
        ListBox1.SelectedIndex = -1
        TextBox1.Text = ""
        TextBox2.Text = ""
    End Sub

    Private Sub Remove_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ListBox1.SelectedIndex = -1 Then
            MsgBox("Please pick the room to remove.")
            Exit Sub
        End If
        If MsgBox("Remove " & ListBox1.SelectedItem.ToString & "? Lessons already placed in this room keep its code.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' The room is dropped from the list before RewriteRooms, so the rewritten file leaves it
        ' out.
        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        RewriteRooms()
        ReloadRooms()
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
        TimeTablerTools.Show()
    End Sub
End Class
