''' <summary>
''' Records today's absent teachers, the periods they miss and a replacement where known, as
''' "Day Teacher Period ->Replacement" lines in Globals\&lt;daylyorg&gt;\&lt;day of year&gt;A.txt. dailyorgChoice
''' fills it through Myfileaction2 40, 42, 44 and 48 after showing it.
''' </summary>
Public Class DailyOrg

    ''' <summary>
    ''' Each day of the year gets its own file, named from coveraction.dayOfYear with "A.txt"
    ''' appended (day 45 gives 45A.txt), so records are looked up by date alone.
    ''' </summary>
    Private Function AllotFile() As String
        Return Path.Combine(mypath, constfoldername, "Globals", daylyorg, coveraction.dayOfYear & "A.txt")
    End Function

    Private Sub Day_Changed(sender As Object, e As EventArgs) Handles ComboBox1.SelectionChangeCommitted
        Myfileaction2(44)
    End Sub

    Private Sub Record_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Both an absent teacher and at least one period are needed; otherwise nothing is written.
        If ListBox1.SelectedItem Is Nothing OrElse ListBox2.SelectedItems.Count = 0 Then
            MsgBox("Please select the absent teacher and the periods missed")
            Exit Sub
        End If
        Dim lines As New List(Of String)
        ' One line per selected period: day Monday, teacher AB, periods 3 and 5 and replacement CD
        ' give "Monday AB 3 ->CD" and "Monday AB 5 ->CD"; a blank replacement drops the arrow
        ' part.
        For Each period As String In ListBox2.SelectedItems
            Dim line As String = ComboBox1.Text & " " & ListBox1.SelectedItem.ToString & " " & period
            If Trim(TextBox1.Text) <> "" Then line &= " ->" & Trim(TextBox1.Text)
            ' The check is on exact text, so the same teacher and period with a different
            ' replacement is still added.
            If Not ListBox3.Items.Contains(line) Then lines.Add(line)
        Next
        File.AppendAllLines(AllotFile(), lines)
        TextBox1.Text = ""
        Myfileaction2(48)
    End Sub

    Private Sub ListBox3_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListBox3.MouseDoubleClick
        If ListBox3.SelectedItem Is Nothing Then Exit Sub
        Dim lines As List(Of String) = File.ReadAllLines(AllotFile()).ToList
        ' List.Remove drops only the first line equal to the selection, so one of two identical
        ' lines survives.
        lines.Remove(ListBox3.SelectedItem.ToString)
        File.WriteAllLines(AllotFile(), lines)
        Myfileaction2(48)
    End Sub

    Private Sub Relief_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ReliefTeacher.Show()
    End Sub

    Private Sub Rebuild_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Coverhistoryrebuild()
        MsgBox("Cover history rebuilt from the merged covers")
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any way of closing, button or window frame, returns to dailyorgChoice.
    ''' </summary>
    Private Sub DailyOrg_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        dailyorgChoice.Show()
    End Sub
End Class
