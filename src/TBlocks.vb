''' <summary>
''' Blocks.txt editor for the selected timetable: one line per block,
''' "name,description,lessons per cycle,form,...,subject,...".
''' </summary>
Public Class TBlocks

    Private Sub TBlocks_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Blocks - Timetable: " & timetableselected
        ComboBox1.Items.Clear()
        ' The combo was cleared first so case 21 does not list the blocks twice; ReloadBlocks uses
        ' case 21 the same way.
        Myfileaction(21)
        Myfileaction(109)
        Myfileaction(114)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Clearing the combo raises this with index -1; leaving here avoids reading a missing
        ' item.
        If ComboBox1.SelectedIndex = -1 Then Exit Sub
        blockselected = ComboBox1.SelectedItem.ToString
        ' blockselected is shared state that case 132 reads, so it is set before the call.
        Myfileaction(132)
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        ' Forms are kept unique in the block, unlike subjects.
        If ListBox1.SelectedIndex > -1 AndAlso Not ListBox2.Items.Contains(ListBox1.SelectedItem) Then ListBox2.Items.Add(ListBox1.SelectedItem)
    End Sub

    Private Sub ListBox2_DoubleClick(sender As Object, e As EventArgs) Handles ListBox2.DoubleClick
        If ListBox2.SelectedIndex > -1 Then ListBox2.Items.RemoveAt(ListBox2.SelectedIndex)
    End Sub

    ''' <summary>Each subject added is one parallel lesson, so a subject may be added more than once.</summary>
    Private Sub ListBox3_DoubleClick(sender As Object, e As EventArgs) Handles ListBox3.DoubleClick
        ' Only the Display text of the ListItemWithData goes into ListBox4, and that text is what
        ' Save writes to the line.
        If ListBox3.SelectedIndex > -1 Then ListBox4.Items.Add(CType(ListBox3.SelectedItem, ListItemWithData).Display)
    End Sub

    Private Sub ListBox4_DoubleClick(sender As Object, e As EventArgs) Handles ListBox4.DoubleClick
        If ListBox4.SelectedIndex > -1 Then ListBox4.Items.RemoveAt(ListBox4.SelectedIndex)
    End Sub

    ''' <summary>Clears the entry and lists the blocks again.</summary>
    Private Sub ReloadBlocks()
        ComboBox1.Items.Clear()
        ComboBox1.Text = ""
        TextBox1.Text = ""
        NumericUpDown1.Value = 0
        ListBox2.Items.Clear()
        ListBox4.Items.Clear()
        Myfileaction(21)
    End Sub

    ''' <summary>Adds the block, replacing a block of the same name.</summary>
    Private Sub Save_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim name As String = Trim(ComboBox1.Text)
        ' The name must be exactly 4 characters with no comma, space or *, and the description no
        ' comma, since commas split the fields of the line.
        If name.Length <> 4 OrElse name.IndexOfAny(", *".ToCharArray) >= 0 OrElse TextBox1.Text.Contains(",") Then
            MsgBox("Please give a block name of 4 characters without spaces, commas or *, and a description without commas.")
            Exit Sub
        End If
        If ListBox2.Items.Count = 0 OrElse ListBox4.Items.Count = 0 Then
            MsgBox("Please put at least one form and one subject in the block.")
            Exit Sub
        End If
        ' Replacing a block: case 130 removes the old line named by blocktodelete, with mytxt
        ' emptied so no stale text reaches it, before case 20 adds the new line.
        If ComboBox1.Items.Contains(name) Then
            blocktodelete = name
            mytxt = ""
            Myfileaction(130)
        End If
        ' Mono keeps a typed number out of Value until the box is left for a list, so the shown text is saved.
        mytxt = name & "," & Trim(TextBox1.Text) & "," & Math.Min(CInt(Val(NumericUpDown1.Text)), NumericUpDown1.Maximum)
        ' Forms then subjects follow the three header fields, e.g. "BLK1,Maths
        ' sets,5,7A,7B,MA,MA". Val reads leading digits, so "5x" gives 5 and a blank box 0, and
        ' Math.Min caps it at Maximum.
        For Each item As String In ListBox2.Items.Cast(Of String).Concat(ListBox4.Items.Cast(Of String))
            mytxt &= "," & item
        Next
        Myfileaction(20)
        ' Emptied so later file cases do not pick up this block's text.
        mytxt = ""
        ReloadBlocks()
    End Sub

    Private Sub Delete_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim name As String = Trim(ComboBox1.Text)
        ' Only a name already listed in the combo can be deleted; a typed name not on the list is
        ' refused.
        If Not ComboBox1.Items.Contains(name) Then
            MsgBox("Please pick the block to delete.")
            Exit Sub
        End If
        If MsgBox("Delete the block " & name & "?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        blocktodelete = name
        mytxt = ""
        Myfileaction(130)
        ReloadBlocks()
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
        TimeTablerTools.Show()
    End Sub
End Class
