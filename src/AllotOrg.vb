' Assigns cover for lessons on a chosen day. The date picker picks the day, and DispWeek loads it
' through the shared file routines. The user clicks an uncovered lesson line in ListBox1, lists
' free teachers or rooms with the Teacher or Rooms button, and clicks one in ListBox3 (or an entry
' in ListBox4) to move the line into ListBox2 as "... Covered by:  XY". The shared field myflag
' holds the mode (1 teachers, 2 rooms, 100 history shown), and box1str must be set by a ListBox1
' click before SelectTeacher runs. Double-clicking a ListBox2 line undoes that cover in the lists
' and in today's cover and merge files.
Imports System.IO
Public Class AllotOrg
    ''' <summary>
    ''' The lesson line being covered: set on a ListBox1 click, rebuilt from four fields in
    ''' SelectTeacher, and replaced by the raw selected item when a cover is made.
    ''' </summary>
    Dim toCover As String
    ''' <summary>
    ''' Mode switch read by SelectTeacher and the click handlers: 1 means teachers, 2 means rooms,
    ''' and 100 means ListBox3 shows history lines, so clicking it does nothing.
    ''' </summary>
    Friend myflag As Integer = 0
    Dim selectedweek As Integer = 0
    ''' <summary>
    ''' Fixed when the form is created. Every "today" check compares day-of-year numbers against it;
    ''' only the date picker's check also compares the year.
    ''' </summary>
    ReadOnly dayOfYear As Integer = DateTime.Now.DayOfYear
    Dim theDate As Date
    Friend selectedDay As Integer = 0
    Dim WeekNumber As Integer = 0
    ''' <summary>
    ''' Stays 0 until a ListBox1 click; the Teacher and Rooms buttons refuse to search while it is
    ''' 0, and nothing here resets it after a cover.
    ''' </summary>
    Dim lengthSelectedListbox1 As Integer = 0
    Dim box1str As String = ""
    Dim selDay As String = Today.DayOfYear.ToString
    Private Sub AllotOrg_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.Resources._Class1 & " " & Now.ToString()
        Label1.Text = My.Resources._Timeslots_to_cover
        ' The date is formatted and parsed back, so theDate carries the picker's day at midnight
        ' with the time dropped.
        theDate = CDate(DateTimePicker1.Value.ToString("yyyy-MM-dd"))
        WeekNumber = GetISOWeekOfYear(theDate)
        ' This label starts with the form's creation day; DispWeek then overwrites it with the
        ' picker's day.
        Label2.Text = "Week:  " & WeekNumber.ToString & "   Day: " & dayOfYear

        allTeachers.Clear()

        Myfileaction2(42) 'read all teachers
        Myfileaction2(46) ' reds all students
        Myfileaction2(50)
        Myfileaction2(25)  'read all rooms
        BackgroundWorker1.WorkerSupportsCancellation = True
        BackgroundWorker1.WorkerReportsProgress = True
        ' DoWork runs Mycover(1) on a worker thread, so it overlaps with Mycover(30) and DispWeek
        ' below.
        BackgroundWorker1.RunWorkerAsync()
        Dim index As Integer
        For index = 0 To Me.ListBox1.Items.Count - 1
            Me.ListBox1.SetSelected(index, False)
        Next index
        Mycover(30)  'get cover history file
        DispWeek()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Mycover(1)  'get command history
    End Sub
    ''' <summary>
    ''' Clears the shared room and TempListC lists before closing; the Closing handler also shows
    ''' dailyorgChoice, so both paths reach it.
    ''' </summary>
    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button1.Click

        AllRooms.Clear()
        TempListC.Clear()
        If ReliefTeacher.Visible = True Then ReliefTeacher.Close()
        Me.Close()
        dailyorgChoice.Show()
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ' selectedDay is set only here, so it keeps 0 until the picker first changes.
        selectedDay = DateTimePicker1.Value.DayOfYear
        ' The lists are cleared first, so a past date, or one of another year, leaves them empty.
        If DateTimePicker1.Value.Year = Today.Year AndAlso selectedDay >= dayOfYear Then
            DispWeek()
        Else
            MsgBox("Selected time is in the past" & vbCrLf & "and can't get edited!")
        End If

    End Sub
    ''' <summary>
    ''' mytxt is set to the picker's day-of-year before codes 35 and 33 run, so it is in place when
    ''' they use the shared field.
    ''' </summary>
    Private Sub DispWeek()
        theDate = CDate(DateTimePicker1.Value.ToString("yyyy-MM-dd"))
        selectedweek = GetISOWeekOfYear(theDate)
        Label2.Text = "Week:  " & selectedweek.ToString & "   Day: " & DateTimePicker1.Value.DayOfYear
        mytxt = CStr(DateTimePicker1.Value.DayOfYear)
        Myfileaction2(35)
        Myfileaction2(33)
    End Sub

    ''' <summary>
    ''' Only mouse clicks store the line; a selection changed from the keyboard leaves box1str and
    ''' toCover as they were.
    ''' </summary>
    Private Sub ListBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListBox1.MouseClick
        If ListBox1.SelectedItems.Count = 0 Then Exit Sub
        Mymerge(1)
        box1str = Trim(ListBox1.SelectedItem.ToString)
        lengthSelectedListbox1 = Len(box1str)
        toCover = box1str.Trim()
    End Sub

#Region "SelectTeacher"
    ''' <summary>
    ''' Finds the timetable column whose row 0 equals the lesson day and whose row 1 starts with the
    ''' period, gathers teachers or rooms already named in rows 2 onward, adds other reasons a
    ''' teacher is busy, and lists the rest in ListBox3. For example, box1str "Mon 3 AB 7C" gives
    ''' day "Mon", period "3", absent "AB" and form "7C".
    ''' </summary>
    Private Sub SelectTeacher()

        If Len(box1str) = 0 Then
            MsgBox("Please select item to cover")
            Exit Sub
        End If
        ' Expects at least four space-separated fields (day, period, absent teacher, form). Fewer
        ' fields throw an index error.
        Dim mycols() As String = box1str.Split(" "c)
        Dim lessonDay As String = ""
        Dim lessonPeriod As String = ""
        lessonDay = mycols(0)
        lessonPeriod = mycols(1)
        Dim absentTeacher As String = mycols(2)
        Dim lessonForm As String = mycols(3)

        If myflag = 1 Then lessonForm = mycols(3)
        If myflag = 2 Then absentTeacher = mycols(2)  ' for rooms
        toCover = mycols(0) & " " & mycols(1) & " " & mycols(2) & " " & mycols(3)

        Dim lastColumn As Integer = Maintt.DataGridView1.ColumnCount - 1
        Dim lastRow As Integer = Maintt.DataGridView1.RowCount - 1
        Dim DayDate As String
        Dim FRow As String
        DayDate = CStr(Maintt.DataGridView1.Item(0, 0).Value)
        FRow = CStr(Maintt.DataGridView1.Item(0, 1).Value)
        ' -1 stays only when no column matches, which ends the search with a message.
        Dim selectedColumn As Integer = -1 ' Initialize with an invalid index
        Dim i, k As Integer
        ' Search for the column by day and period
        For i = 1 To lastColumn
            Dim dayCell As String = If(Maintt.DataGridView1.Item(i, 0).Value IsNot Nothing, Maintt.DataGridView1.Item(i, 0).Value.ToString().Trim(), "")
            ' Empty cells compare as "", and only the text before the first space of the period
            ' cell is matched.
            Dim periodCell As String = If(Maintt.DataGridView1.Item(i, 1).Value IsNot Nothing, Maintt.DataGridView1.Item(i, 1).Value.ToString().Trim().Split(" "c)(0), "")

            If String.Equals(dayCell, lessonDay, StringComparison.OrdinalIgnoreCase) AndAlso
               String.Equals(periodCell, lessonPeriod, StringComparison.OrdinalIgnoreCase) Then
                selectedColumn = i
                Exit For
            End If
        Next

        If selectedColumn = -1 Then
            MsgBox("Could not find timeslot in timetable")
            Return
        End If

        ' Collecting used teachers
        Dim usedList As New List(Of String)
        Dim cellText As String

        ' Rows 0 and 1 hold day and period headers, so names are read from row 2 down.
        For k = 2 To lastRow
            cellText = If(Maintt.DataGridView1.Item(selectedColumn, k).Value IsNot Nothing, Maintt.DataGridView1.Item(selectedColumn, k).Value.ToString().Trim(), "")

            If Len(cellText) <> 0 Then
                If myflag = 1 Then
                    ' Check teachers
                    For Each myteacher As String In allTeachers
                        ' The code must follow a space in the trimmed cell, so a code written
                        ' first in a cell is not picked up.
                        If cellText.Contains(" " & myteacher) AndAlso Not usedList.Contains(myteacher) Then
                            usedList.Add(myteacher)
                        End If
                    Next
                ElseIf myflag = 2 Then
                    ' Check rooms
                    For Each item As String In AllRooms
                        ' A room's code is the first three characters of its AllRooms entry; an
                        ' entry shorter than three characters throws here.
                        Dim room As String = item.Substring(0, 3).Trim()
                        If cellText.Contains(" " & room) AndAlso Not usedList.Contains(room) Then
                            usedList.Add(room)
                        End If
                    Next
                End If
            End If
        Next

        ' Filter based on ListBox2
        If ListBox2.Items.Count > 0 Then
            For Each item As String In allTeachers
                For x As Integer = 0 To ListBox2.Items.Count - 1
                    Dim item2 As String = ListBox2.Items(x).ToString()
                    ' A teacher already named in a cover line with the same day and period text
                    ' counts as used, so they are not offered twice for that period.
                    If item2.Contains(item) AndAlso item2.Contains(mycols(0)) AndAlso item2.Contains(mycols(1)) AndAlso Not usedList.Contains(item) Then
                        usedList.Add(item)
                    End If
                Next
            Next
        End If

        ' Teachers recorded absent for this day and period, and those named to replace them ("->XY"), are not free either
        Dim absfile As String = Path.Combine(mypath, constfoldername, "Globals", daylyorg, DateTimePicker1.Value.DayOfYear & "A.txt")
        ' Each line is split on spaces as day, teacher, period, then an optional "->" replacement.
        ' For Mon 3, "Mon AB 3 ->CD" adds AB and CD, while a three-field line adds its teacher and
        ' an empty string.
        If myflag = 1 AndAlso File.Exists(absfile) Then usedList.AddRange(File.ReadAllLines(absfile).Select(Function(l) l.Trim().Split(" "c)).Where(Function(a) a.Length >= 3 AndAlso a(0) = mycols(0) AndAlso a(2) = mycols(1)).SelectMany(Function(a) {a(1), If(a.Length > 3, a(3).Replace("->", ""), "")}))
        ' Nor are those recorded unavailable then ("ID row,col,day,period ..." in Unavailable.txt)
        Dim unavfile As String = Path.Combine(mypath, constfoldername, "Globals", "Unavailable.txt")
        ' Each field after the first ID is split on commas, and any split with four or more parts
        ' whose third and fourth parts equal the day and period marks that ID. "AB 2,3,Mon,3"
        ' makes AB busy for Mon 3.
        If myflag = 1 AndAlso File.Exists(unavfile) Then usedList.AddRange(File.ReadAllLines(unavfile).Select(Function(l) l.Trim().Split(" "c)).Where(Function(a) a.Skip(1).Select(Function(x) x.Split(","c)).Any(Function(s) s.Length >= 4 AndAlso s(2) = mycols(0) AndAlso s(3) = mycols(1))).Select(Function(a) a(0)))

        ' Final display in ListBox3
        ListBox3.Items.Clear()


        ' A free teacher is shown as the first history line starting with their code, otherwise as
        ' the bare code, in allTeachers order.
        If myflag = 1 Then
            ' Filter out used teachers
            For Each item As String In allTeachers
                If Not usedList.Contains(item) Then
                    Dim found As Boolean = False
                    For x As Integer = 0 To historyList.Count - 1
                        If historyList(x).StartsWith(item) Then
                            ListBox3.Items.Add(historyList(x))
                            found = True
                            Exit For
                        End If
                    Next
                    If Not found Then ListBox3.Items.Add(item)
                End If
            Next

        ElseIf myflag = 2 Then
            ' Filter out used rooms
            For Each item As String In AllRooms
                Dim room As String = item.Substring(0, 3).Trim()
                If Not usedList.Contains(room) Then
                    ListBox3.Items.Add(item)
                End If
            Next
        End If
    End Sub

#End Region
    ''' <summary>
    ''' Makes the cover for the item under the pointer: its first two characters, trimmed, are the
    ''' teacher code.
    ''' </summary>
    Private Sub ListBox3_MouseDown(sender As Object, e As MouseEventArgs) Handles ListBox3.MouseDown

        If myflag = 100 Then Exit Sub

        If ListBox1.SelectedItems.Count = 0 Then
            MessageBox.Show("No data to save!")
            Exit Sub
        End If
        Dim index As Integer = ListBox3.IndexFromPoint(e.Location)
        If index < 0 Then Exit Sub
        Dim sfToCover As String = ListBox3.Items(index).ToString()
        ' An entry shorter than two characters throws here.
        sfToCover = sfToCover.Trim().Substring(0, 2)
        ' ListBox1.Text is the selected lesson line, which contains the absent teacher's code.
        If ListBox1.Text.Contains(sfToCover) Then
            MessageBox.Show("Teacher is Absent")
            Exit Sub
        End If
        ' Only day-of-year numbers are compared, so a later day can't be covered yet.
        If DateTimePicker1.Value.DayOfYear > dayOfYear Then
            MsgBox("You only may cover absencees on the day of the absence" & vbCrLf & "This prevents absencees are covered by absencees", vbInformation)
            Exit Sub
        End If

        If ListBox1.SelectedItems.Count > 0 Then
            If Len(Trim(ListBox1.SelectedItem.ToString)) > 0 Then
                toCover = ListBox1.SelectedItem.ToString
            Else
                MsgBox("Please select item to cover")
                Exit Sub
            End If

            Dim teacherStr As String = Trim(CStr(ListBox3.SelectedItem).Substring(0, 2))

            If myflag = 1 Then  'teacher
                ' With "Mon 3 AB 7C" and XY this adds "Mon 3 AB 7C Covered by:  XY"; the two
                ' spaces after the colon matter when undoing.
                ListBox2.Items.Add(toCover & " Covered by:  " & ListBox3.SelectedItem.ToString.Substring(0, 2))
                currentteacher = CStr(ListBox3.SelectedItem).Substring(0, 2)
                changeteacher = currentteacher
                Mycover(40)
            ElseIf myflag = 2 Then              ' room
                Dim strRoom As String = ListBox3.SelectedItem.ToString.Substring(0, 3)
                ListBox2.Items.Add(toCover & " Covered by:  " & strRoom)
            End If
        End If
        ' Room covers are not written to the cover file, and the day written is the form's
        ' creation day, not the picker's.
        If myflag = 1 Then Call Addtocoverfile(CStr(dayOfYear), currentteacher)
        ListBox1.Items.Remove(ListBox1.SelectedItem)
        ' Clearing the candidates keeps a stale list from being clicked for the next lesson.
        ListBox3.Items.Clear()
    End Sub
    Private Sub ListBox2_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListBox2.MouseDoubleClick
        If ListBox2.SelectedItem Is Nothing Then Exit Sub

        ' Code 34 runs while the last line is still in ListBox2, before it is removed below.
        If ListBox2.Items.Count = 1 Then Myfileaction2(34)
        Dim dayNumber As String
        Dim coverLine As String = ListBox2.SelectedItem.ToString
        Dim mycols1() As String = ListBox2.SelectedItem.ToString.Split(" "c)
        ' Splitting "Mon 3 AB 7C Covered by:  XY" on single spaces gives eight fields, with an
        ' empty one at index 6, so index 7 is the covering code XY.
        changeteacher = mycols1(7)
        ' Undo always works on today's files, whatever day the picker shows.
        dayNumber = Today.DayOfYear.ToString

        ' The first four fields rebuild the original lesson line, which goes back into ListBox1 to
        ' be covered again.
        Dim lessonLine As String = mycols1(0) & " " & mycols1(1) & " " & mycols1(2) & " " & mycols1(3)

        ListBox1.Items.Add(lessonLine)
        ListBox2.Items.Remove(ListBox2.SelectedItem)
        Mycover(50)
        Call removefromCoverfile(dayNumber, mycols1(7))
        'read cover file
        Dim yearFolder As String
        Dim CoverFilePath As String
        Dim coverFileName As String

        yearFolder = (Date.Now.Year).ToString & "DailyOrg"
        ' The cover file is named by today's day of year, e.g. day 45 gives "45C.txt" in the
        ' current year's DailyOrg folder; before the first save there is none.
        coverFileName = dayNumber & "C.txt"
        CoverFilePath = Path.Combine(mypath, constfoldername, "Globals", yearFolder, coverFileName)
        Dim strCoverFile As String
        strCoverFile = If(File.Exists(CoverFilePath), My.Computer.FileSystem.ReadAllText(CoverFilePath), "")
        If strCoverFile.Contains(coverLine) Then
            ' Every line containing the cover line anywhere is dropped, not only exact matches.
            File.WriteAllLines(CoverFilePath, File.ReadAllLines(CoverFilePath).Where(Function(l) Not l.Contains(coverLine)))
        End If

        ' remove from merge file

        Dim lines As List(Of String)
        ' Merge lines are stored as "day cover line", so only a full match with today's prefix is
        ' removed.
        Dim mergfile As String = Path.Combine(mypath, constfoldername, "Globals", daylyorg, "merge.txt")
        If File.Exists(mergfile) Then
            lines = File.ReadAllLines(mergfile).ToList
            ' Walking backwards keeps RemoveAt from skipping the line that moves into the freed
            ' index.
            For i As Integer = lines.Count - 1 To 0 Step -1
                Dim mergeLine As String = lines(i)
                ' Only today's line: an earlier week's same cover stays.
                If mergeLine = dayNumber & " " & coverLine Then
                    lines.RemoveAt(i)
                End If
            Next i
            ' The file is rewritten even when no line matched.
            File.WriteAllLines(mergfile, lines)
        End If

        ListBox3.Items.Clear()
    End Sub

    ''' <summary>
    ''' Shows the candidate list and hides ListBox4, then runs the search in room mode; it needs a
    ''' prior ListBox1 click.
    ''' </summary>
    Private Sub Rooms_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ListBox3.Items.Clear()
        ListBox3.Show()
        ListBox4.Hide()
        If lengthSelectedListbox1 = 0 Then
            MsgBox("Please select an item to cover a room", vbCritical)
            Exit Sub
        End If
        myflag = 2
        SelectTeacher()
    End Sub
    Private Sub Teacher_Click(sender As Object, e As EventArgs) Handles Button6.Click

        ' With an empty lesson list the search is refused before the lists are touched.
        If ListBox1.Items.Count = 0 Then
            MsgBox("No items to cover!")
            Exit Sub
        End If
        ListBox3.Items.Clear()
        ListBox3.Show()
        ListBox4.Hide()
        If lengthSelectedListbox1 = 0 Then
            MsgBox("Please select an item to cover !", vbCritical)
            Exit Sub
        End If
        myflag = 1

        SelectTeacher()

    End Sub
    Private Sub CheckAbs_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' History lines aren't valid candidates, so 100 blocks ListBox3 clicks until Teacher,
        ' Rooms or ListBox4 sets another mode.
        myflag = 100
        ListBox3.Items.Clear()
        For Each historyline As String In historyList
            ListBox3.Items.Add(historyline)
        Next

    End Sub
    Private Sub Notes_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Tnotes.Show()
    End Sub
    Private Sub Save_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' With nothing in ListBox2, only code 130 runs and nothing else is saved.
        If ListBox2.Items.Count = 0 Then
            Myfileaction2(130)
            Exit Sub
        End If

        ListBox3.Show()
        ListBox4.Hide()
        Myfileaction2(34)
        ListBox3.Items.Clear()

        ' After code 34, Mymerge, Mycover(10) and Mycover(30) run in that order, and Mycover(30)
        ' runs as it does on load.
        Mymerge(1)
        Mycover(10)  'history of covered teachers
        Mycover(30)  'get cover history file
    End Sub
    Private Sub ListBox4_MouseDown(sender As Object, e As MouseEventArgs) Handles ListBox4.MouseDown
        If ListBox4.Items.Count = 0 Then Exit Sub
        ' A press below the entries picks no one, as in the teacher list.
        If ListBox4.IndexFromPoint(e.Location) < 0 Then Exit Sub
        ' Unlike ListBox3, this needs exactly the form's creation day; earlier and later days are
        ' both refused, and no absent-teacher check is made.
        If Not DateTimePicker1.Value.DayOfYear = dayOfYear Then
            MsgBox("You only may cover absencees on the day of the absence" & vbCrLf & "This prevents absencees are covered by absencees", vbInformation)
            Exit Sub
        End If
        If ListBox1.SelectedItems.Count = 0 Then
            MsgBox("Nothing selected")
            Exit Sub
        End If
        ' A cover made from this list counts as a teacher cover, so myflag changes to 1 even if
        ' rooms were being shown.
        myflag = 1
        Dim teacherStr As String = ListBox4.SelectedItem.ToString
        If ListBox1.SelectedItems.Count > 0 Then
            If Len(Trim(ListBox1.SelectedItem.ToString)) > 0 Then
                toCover = ListBox1.SelectedItem.ToString
                ' Relief lines carry a three-character code, unlike the two-character teacher
                ' lines; saving puts the day-of-year prefix on both, so undo reads them alike.
                ListBox2.Items.Add(toCover & " Covered by:  " & ListBox4.SelectedItem.ToString.Substring(0, 3))
                ' An entry shorter than three characters throws here.
                currentteacher = CStr(ListBox4.SelectedItem).Substring(0, 3)
                changeteacher = currentteacher
                Mycover(40)
                Call Addtocoverfile(CStr(dayOfYear), currentteacher)
                ListBox1.Items.Remove(ListBox1.SelectedItem)
            Else
                MsgBox("Please select item to cover")
                Exit Sub
            End If
        End If
    End Sub
    Private Sub AllotOrg_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        dailyorgChoice.Show()
    End Sub

    ''' <summary>
    ''' Any selection change empties the candidates, so they never belong to a different lesson, but
    ''' box1str changes only on a mouse click.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ListBox3.Items.Clear()
    End Sub

    ''' <summary>
    ''' Swaps the visible lists so covers can be picked from ListBox4, whose entries are filled
    ''' elsewhere.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ListBox4.Show()
        ListBox3.Hide()

    End Sub
End Class
