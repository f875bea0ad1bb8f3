''' <summary>
''' Init.txt editor for the selected timetable: one line of 19 fields. Field 0 is the number of
''' days, 1 the lessons per day, 2 the full teaching time, 3-16 the day names of two weeks
''' (Monday to Sunday, blank when unused), 17 the school's start and 18 the teaching minutes per
''' cycle.
''' </summary>
Public Class InitialSetup

    ''' <summary>The day name boxes, in the order of Init.txt fields 3 to 16.</summary>
    Private Function DayBoxes() As TextBox()
        Return {TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11,
                TextBox12, TextBox13, TextBox14, TextBox15, TextBox16, TextBox17, TextBox18}
    End Function

    Private Sub InitialSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Days - Timetable: " & timetableselected
        Dim initFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Init.txt")
        If Not File.Exists(initFile) Then Exit Sub
        Myfileaction(105)
        ' Case 105 leaves the day names to the form.
        Dim data As String() = Trim(File.ReadAllText(initFile)).Split(","c)
        For index As Integer = 0 To 13
            DayBoxes()(index).Text = data(index + 3)
        Next
    End Sub

    Private Sub Weekend_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox6.CheckedChanged, CheckBox7.CheckedChanged, CheckBox8.CheckedChanged, CheckBox9.CheckedChanged
        TextBox10.Enabled = CheckBox6.Checked
        TextBox11.Enabled = CheckBox7.Checked
        TextBox17.Enabled = CheckBox9.Checked
        TextBox18.Enabled = CheckBox8.Checked
    End Sub

    Private Sub Save_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim fields(18) As String
        Dim days As New List(Of String)
        For index As Integer = 0 To 13
            fields(index + 3) = If(DayBoxes()(index).Enabled, Trim(DayBoxes()(index).Text), "")
            If fields(index + 3) <> "" Then days.Add(fields(index + 3))
        Next
        ' Readers take a field of 6 or more characters with a letter second for a day name.
        If days.Count = 0 OrElse days.Distinct.Count < days.Count OrElse days.Any(Function(day) day.Length < 6 OrElse Not Char.IsLetter(day(1)) OrElse day.Contains(",")) Then
            MsgBox("Day names must differ, have at least 6 characters starting with two letters, and no commas (e.g. Monday, MondayB).")
            Exit Sub
        End If
        If Not IsNumeric(TextBox3.Text) OrElse Not IsNumeric(TextBox4.Text) OrElse TextBox2.Text.Contains(",") Then
            MsgBox("Lessons per day and full teaching time must be numbers, and the start time has no commas.")
            Exit Sub
        End If
        fields(0) = days.Count.ToString
        fields(1) = Trim(TextBox3.Text)
        fields(2) = Trim(TextBox4.Text)
        fields(17) = ""
        ' Field 18: teaching minutes per cycle, from the teaching slots of Times.txt.
        Dim perDay As Integer = 0
        Dim timesFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Times.txt")
        If File.Exists(timesFile) Then
            For Each slot As String In File.ReadAllText(timesFile).Split("|"c)
                Dim words As String() = Trim(slot).Split(" "c)
                If words.Length = 3 AndAlso words(1) = "T" Then perDay += CInt(Val(words(2)))
            Next
        End If
        fields(18) = (perDay * days.Count).ToString
        mytxt = String.Join(",", fields)
        Myfileaction(5)
        mytxt = ""
        mynotes = Trim(TextBox2.Text)
        Myfileaction(40)
        TextBox1.Text = fields(0)
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        TimeTablerTools.Show()
    End Sub
End Class
