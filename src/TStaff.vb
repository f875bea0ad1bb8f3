''' <summary>
''' Staff.txt editor: one line per teacher, "surname,first name,code,teaching %,subject,...".
''' </summary>
Public Class TStaff
    ''' <summary>Every line of Subject.txt, filled by case 116.</summary>
    Friend subitems As New List(Of String)
    ''' <summary>Set to 1 by coveraction.ChanTT when the teacher is still on the timetable.</summary>
    Friend teachertimetabled As Integer = 0

    Private Sub TStaff_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An empty usedteacher means a new teacher; Save reads it to choose between replacing and
        ' adding.
        usedteacher = ""
        Myfileaction(116)
        ' If the form was closed during case 116, case 118 is skipped.
        If IsDisposed Then Exit Sub
        Myfileaction(118)
    End Sub

    Private Sub ClearBoxes()
        ' Clearing usedteacher puts the form back into adding a new teacher.
        usedteacher = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        ' Full time, 100%, is the default for a new teacher.
        NumericUpDown1.Value = 100
        ListBox3.Items.Clear()
    End Sub

    Private Sub ListBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox4.SelectedIndexChanged
        If ListBox4.SelectedIndex = -1 Then Exit Sub
        ClearBoxes()
        ' Case 119 reads usedteacher, so it is set before the call.
        usedteacher = ListBox4.SelectedItem.ToString
        Myfileaction(119)
        ' Case 119 leaves the teaching percentage (field 3) to the form.
        For Each line As String In File.ReadAllLines(Path.Combine(mypath, constfoldername, "Globals", "Staff.txt"))
            Dim data As String() = line.Split(","c)
            Dim percent As Integer
            ' The line whose field 2 holds the code sets the percentage: "Smith,Ann,AS,80,MA"
            ' gives 80, while "abc" or 120 fall back to 100; if several lines match, the last one
            ' wins.
            If data.Length > 3 AndAlso data(2) = usedteacher Then
                NumericUpDown1.Value = If(Integer.TryParse(data(3), percent) AndAlso percent >= 0 AndAlso percent <= 100, percent, 100)
            End If
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ListBox2.Items.Clear()
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        For Each line As String In subitems
            Dim data As String() = line.Split(","c)
            ' Each subitems line whose trimmed field 1 equals the picked item lists its trimmed
            ' field 0 in ListBox2.
            If data.Length > 1 AndAlso Trim(data(1)) = ListBox1.SelectedItem.ToString Then ListBox2.Items.Add(Trim(data(0)))
        Next
    End Sub

    Private Sub ListBox2_DoubleClick(sender As Object, e As EventArgs) Handles ListBox2.DoubleClick
        ' A subject is given to a teacher only once.
        If ListBox2.SelectedIndex = -1 OrElse ListBox3.Items.Contains(ListBox2.SelectedItem) Then Exit Sub
        ListBox3.Items.Add(ListBox2.SelectedItem)
    End Sub

    Private Sub ListBox3_DoubleClick(sender As Object, e As EventArgs) Handles ListBox3.DoubleClick
        If ListBox3.SelectedIndex > -1 Then ListBox3.Items.RemoveAt(ListBox3.SelectedIndex)
    End Sub

    Private Sub New_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' The index change handler stops at -1, so nothing is loaded before the boxes are cleared.
        ListBox4.SelectedIndex = -1
        ClearBoxes()
    End Sub

    ''' <summary>Adds a new teacher, or replaces the teacher picked in ListBox4.</summary>
    Private Sub Save_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim code As String = Trim(TextBox3.Text)
        ' The code must be exactly 2 characters with no space, and no comma may appear in the
        ' names or code, since commas split the line's fields.
        If code.Length <> 2 OrElse code.Contains(" ") OrElse (TextBox1.Text & TextBox2.Text & code).Contains(",") Then
            MsgBox("Please give a teacher code of 2 letters, and names without commas.")
            Exit Sub
        End If
        ' ListBox4 holds codes, so a code already taken is refused unless it is the teacher being
        ' edited.
        If ListBox4.Items.Contains(code) AndAlso code <> usedteacher Then
            MsgBox("The code " & code & " is already used by another teacher.")
            Exit Sub
        End If
        ' Editing runs case 1200 before the new line is written; a new code gets
        ' coveraction.Addnew first.
        If usedteacher <> "" Then
            Myfileaction(1200)
        Else
            coveraction.Addnew(code)
        End If
        ' Mono keeps a typed number out of Value until the box is left for a list, so the shown text is saved.
        mytxt = Trim(TextBox1.Text) & "," & Trim(TextBox2.Text) & "," & code & "," & Math.Min(CInt(Val(NumericUpDown1.Text)), NumericUpDown1.Maximum)
        ' Subjects follow the four fixed fields, e.g. "Smith,Ann,AS,80,MA,SC"; Val and Math.Min
        ' turn "80x" into 80 and cap the percentage at Maximum.
        For Each subject As String In ListBox3.Items
            mytxt &= "," & subject
        Next
        Myfileaction(117)
        mytxt = ""
        ClearBoxes()
        ' Case 118 lists the teachers again after the save.
        Myfileaction(118)
    End Sub

    Private Sub Remove_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim code As String = Trim(TextBox3.Text)
        ' The code comes from TextBox3, so it must match a listed teacher exactly.
        If Not ListBox4.Items.Contains(code) Then
            MsgBox("Please pick the teacher to remove.")
            Exit Sub
        End If
        ' ChanTT sends the user back through Exit when the teacher is still on the timetable.
        If File.Exists(Path.Combine(mypath, constfoldername, timetableselected, "TimeTable2.txt")) Then
            coveraction.ChanTT(code)
            ' If ChanTT closed the form, removal stops here.
            If IsDisposed Then Exit Sub
        End If
        If MsgBox("Remove the teacher " & code & "?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' After the Staff.txt line is removed with case 113, the code is cleared from the cover
        ' history, the unavailable list and the allotments in turn.
        Myfileaction(113)
        coveraction.Remfromhistory(code)
        coveraction.RemUnavailable(code)
        coveraction.Remtallottment(code)
        ClearBoxes()
        Myfileaction(118)
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        TimeTablerTools.Show()
    End Sub
End Class
