''' <summary>
''' Building the timetable: Maintt with Maittools and the forms they open, on a small sample
''' timetable T1 (7A, 7B, 8A; five days of four slots, the third a break).
''' </summary>
Public Class TimetableTests

    Private Shared ReadOnly Property F As Global.InClass.My.MyProject.MyForms
        Get
            ' These are the program's default form instances; TestEnv.Fresh disposes and clears
            ' them, so each test gets new forms.
            Return Global.InClass.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Writes the sample files (and any extra lessons), selects T1 and opens Maintt with Maittools.</summary>
    Private Shared Function Sample(ParamArray extraLessons As String()) As String
        ' Globals holds the forms, rooms, subjects and staff lists, which are read for any
        ' timetable. T1 holds this timetable's setup, slot times, classes, blocks and grid cells.
        Dim dir = TestEnv.Fresh()
        Dim g = Path.Combine(dir, "IcWork", "Globals"), t = Path.Combine(dir, "IcWork", "T1")
        Directory.CreateDirectory(g) : Directory.CreateDirectory(t)
        Write(Path.Combine(g, "Forms.txt"), "7A,7B,8A,")
        Write(Path.Combine(g, "Rooms.txt"), "GYM,Gymnasium", "LAB,Science lab", "R01,Room 1", "R02,Room 2", "R03,Room 3")
        Write(Path.Combine(g, "Subject.txt"), "ENG,ENGLISH,English", "HIS,HUMAN,History", "MAT,MATHS,Mathematics", "SCI,SCIENCE,Science", "STU,STUDY,Study period")
        Write(Path.Combine(g, "Staff.txt"), "Brown,Anna,AB,100,ENG,HIS", "Davis,Carl,CD,80,SCI", "Lee,Kim,KL,50,MAT", "Smith,John,JS,80,MAT,ENG")
        Write(Path.Combine(t, "Init.txt"), "5,6,1500,Monday,Tuesday,Wednesday,Thursday,Friday,,,,,,,,,,8:30,1250")
        Write(Path.Combine(t, "Times.txt"), "8:45 T 50|9:35 T 50|10:25 N 20|10:45 T 50|")
        Write(Path.Combine(t, "Classes.txt"), "7A,13,MAT 5,ENG 4,STU 1", "7B,9,MAT 5,ENG 4")
        Write(Path.Combine(t, "Blocks.txt"), "BLK1,Option block,3,7A,7B,MAT,ENG")
        ' Each TimeTable2 line is row,column,text of a main-grid cell. Rows 2 to 4 are 7A, 7B and
        ' 8A. Columns 1 to 4 are Monday's slots, 5 to 8 Tuesday's, 9 to 12 Wednesday's, and so on.
        ' A *BLK1 entry lists the block's parts between | signs. 4,6 names room R09 and teacher
        ' ZZ, which are on neither list, and 2,6 has no teacher.
        Write(Path.Combine(t, "TimeTable2.txt"), {"2,1,MAT R01 JS", "3,1,ENG R02 AB", "4,1,SCI R01 CD", "2,2,ENG R02 JS", "3,2,MAT R03 JS",
              "2,5,*BLK1|MAT R01 JS|ENG R02 AB|", "3,5,*BLK1|MAT R01 JS|ENG R02 AB|", "4,5,HIS R03 JS", "4,6,HIS R09 ZZ", "2,6,MAT R01", "3,6,Study R02"}.Concat(extraLessons).ToArray())
        ' Both values are set before Maintt is shown, so the grid it builds comes from T1 with the
        ' first row selected.
        Global.InClass.FileAction.timetableselected = "T1"
        Global.InClass.FileAction.selrow = 0
        F.Maintt.Show()
        F.Maittools.Show()
        Return t
    End Function

    Private Shared Sub Write(file As String, ParamArray lines As String())
        IO.File.WriteAllText(file, String.Join(vbCrLf, lines) & vbCrLf)
    End Sub

    ''' <summary>Raises a control's protected On… event method, as a mouse click would.</summary>
    Private Shared Sub Raise(target As Control, method As String, args As EventArgs)
        ' GetMethod matches the argument type exactly, so args must be the type the On… method
        ' declares, e.g. MouseEventArgs for OnMouseClick. With any other type no method is found
        ' and Invoke fails on Nothing.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    Private Shared Sub ClickMain(col As Integer, row As Integer)
        ' CurrentCell is set first because the program's click handler reads the clicked cell from
        ' it, not from the mouse position.
        F.Maintt.DataGridView1.CurrentCell = F.Maintt.DataGridView1(col, row)
        ' Off the cells, so only the grid's own MouseClick handler sees it.
        Raise(F.Maintt.DataGridView1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, -1, -1, 0))
    End Sub

    Private Shared Sub ClickList(list As ListBox, item As String)
        ' Picks the first item whose trimmed text starts with item, so "MAT" matches "MAT 4". With
        ' no match FindIndex gives -1, which clears the selection.
        list.SelectedIndex = list.Items.Cast(Of Object)().ToList().FindIndex(Function(o) Trim(o.ToString()).StartsWith(item))
        Raise(list, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    Private Shared Sub ClickCell(grid As DataGridView, col As Integer, row As Integer)
        grid.CurrentCell = grid(col, row)
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(col, row))
    End Sub

    ''' <summary>Presses the mouse on a grid cell as a user does; Mono raises CellClick on the press.</summary>
    Private Shared Sub PressCell(grid As DataGridView, col As Integer, row As Integer, Optional button As MouseButtons = MouseButtons.Left)
        ' The mouse lands five pixels inside the cell's displayed rectangle. A cell that isn't
        ' displayed gives an empty rectangle, and the press then lands near the grid's corner.
        Dim r = grid.GetCellDisplayRectangle(col, row, False)
        For Each m In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            Raise(grid, m, New MouseEventArgs(button, 1, r.X + 5, r.Y + 5, 0))
        Next
    End Sub

    Private Shared Function Cell(col As Integer, row As Integer) As String
        ' Convert.ToString turns a Nothing cell value into "", so an empty cell compares equal to
        ' "".
        Return Convert.ToString(F.Maintt.DataGridView1(col, row).Value)
    End Function

    <Fact>
    Public Sub Grid_with_a_break_slot_opens_saves_and_reloads_and_closes_to_the_tools()
        Dim t = Sample()
        Dim grid = F.Maintt.DataGridView1
        ' 21 columns: the form name plus five days of four slots. Row 0 holds day names and row 1
        ' slot times, so (5,0) is the first slot of Tuesday.
        Assert.Equal(21, grid.ColumnCount)
        Assert.Equal("Tuesday", Cell(5, 0))
        Assert.Equal("*BLK1|MAT R01 JS|ENG R02 AB|", Cell(5, 2))
        ' Break columns start narrow and the <--> button widens them to 90 and back.
        Assert.Equal(grid.Columns(3).MinimumWidth, grid.Columns(3).Width)
        F.Maintt.Button9.PerformClick()
        Assert.Equal(90, grid.Columns(7).Width)
        F.Maintt.Button9.PerformClick()
        Assert.Equal(grid.Columns(7).MinimumWidth, grid.Columns(7).Width)

        grid(4, 4).Value = "MAT R02 KL"
        ' Saving writes the header rows as cells too, e.g. 0,1 with the day and 1,3 with the
        ' break's time line.
        F.Maittools.Button4.PerformClick()
        Dim saved = IO.File.ReadAllLines(Path.Combine(t, "TimeTable2.txt"))
        Assert.Contains("0,1,Monday", saved)
        Assert.Contains("1,3,10:25 N 20", saved)
        Assert.Contains("4,4,MAT R02 KL", saved)

        ' Closing without saving keeps the file; the tools window takes over.
        grid(1, 2).Value = ""
        Dialogs.Answer("No")
        F.Maittools.Button5.PerformClick()
        Assert.Contains("Save the timetable before closing?", Dialogs.Seen)
        Assert.True(F.TimeTablerTools.Visible)
        Assert.False(F.Maintt.Visible)
        F.TimeTablerTools.ListBox1.SelectedItem = "T1"
        F.TimeTablerTools.Button16.PerformClick()
        Assert.Equal("MAT R02 KL", Cell(4, 4))
        Assert.Equal("MAT R01 JS", Cell(1, 2))
    End Sub

    <Fact>
    Public Sub Check_timetable_colours_clashes_red_missing_orange_orphans_yellow()
        Sample()
        ' A blank part between two "|" is passed over.
        F.Maintt.DataGridView1(9, 4).Value = "*BLK2|SCI LAB CD| |"
        F.Maintt.Button3.PerformClick()
        Dim colour = Function(c As Integer, r As Integer) F.Maintt.DataGridView1(c, r).Style.BackColor
        Assert.Equal(Color.White, colour(9, 4))
        ' JS twice on Monday 9:35, room R01 twice on Monday 8:45.
        Assert.Equal(Color.Red, colour(1, 2))
        Assert.Equal(Color.Red, colour(2, 3))
        Assert.Equal(Color.Red, colour(1, 4))
        Assert.Equal(Color.White, colour(1, 3))
        ' JS teaches in block BLK1 and in 8A on Tuesday 8:45.
        Assert.Equal(Color.Red, colour(5, 2))
        Assert.Equal(Color.Red, colour(5, 4))
        ' Column 6 is Tuesday slot 2. (6,2) MAT R01 has no teacher, (6,4) uses R09 and ZZ, which
        ' are off the lists, and (6,3) Study R02 is complete.
        Assert.Equal(Color.Orange, colour(6, 2))
        Assert.Equal(Color.Yellow, colour(6, 4))
        Assert.Equal(Color.White, colour(6, 3))
        Assert.Contains(Dialogs.Seen, Function(m) m.StartsWith("Issues found:") AndAlso m.Contains("(red)"))
        Assert.True(F.Maittools.Visible)
    End Sub

    <Fact>
    Public Sub Global_teacher_replacement_replaces_the_teacher_everywhere()
        Sample()
        F.Maintt.GlobalTeacherReplacementToolStripMenuItem.PerformClick()
        ' The first click picks the teacher to replace and the second picks the replacement;
        ' Button2 then checks clashes and Button3 replaces.
        ClickList(F.for_teacherReplace.ListBox1, "JS")
        ClickList(F.for_teacherReplace.ListBox1, "KL")
        Assert.Equal("JS", F.ReplaceTeacher.Label4.Text)
        Assert.Equal("KL", F.ReplaceTeacher.Label5.Text)
        F.ReplaceTeacher.Button2.PerformClick()
        Assert.Contains("No clashes", Dialogs.Seen)
        F.ReplaceTeacher.Button3.PerformClick()
        ' Each JS becomes KL, inside block text as well, while lessons of other teachers such as
        ' AB stay as they were.
        Assert.Equal("MAT R01 KL", Cell(1, 2))
        Assert.Equal("MAT R03 KL", Cell(2, 3))
        Assert.Equal("*BLK1|MAT R01 KL|ENG R02 AB|", Cell(5, 3))
        Assert.Equal("HIS R03 KL", Cell(5, 4))
        Assert.Equal("ENG R02 AB", Cell(1, 3))
    End Sub

    <Fact>
    Public Sub Replacement_with_a_teacher_busy_in_the_same_slot_is_refused()
        Sample()
        F.Maintt.GlobalTeacherReplacementToolStripMenuItem.PerformClick()
        ClickList(F.for_teacherReplace.ListBox1, "AB")
        ClickList(F.for_teacherReplace.ListBox1, "CD")
        ' AB teaches (1,3) and CD teaches (1,4), both in Monday slot 1, so putting CD in for AB
        ' would clash. The Button3 press that follows then leaves the grid unchanged.
        F.ReplaceTeacher.Button2.PerformClick()
        Assert.Contains("Can't replace because clash detected!", Dialogs.Seen)
        F.ReplaceTeacher.Button3.PerformClick()
        Assert.Equal("ENG R02 AB", Cell(1, 3))
        ' Button1 closes the replace window and Maittools shows again.
        F.ReplaceTeacher.Button1.PerformClick()
        Assert.True(F.Maittools.Visible)
    End Sub

    <Fact>
    Public Sub Swap_days_exchanges_the_lessons_of_two_days()
        Sample()
        F.Maittools.Button2.PerformClick()
        Assert.True(F.Swapdays.Visible)
        Assert.False(F.Maittools.Visible)
        ' The column picks the day: column 2 lies in Monday (1 to 4) and column 10 in Wednesday (9
        ' to 12).
        ClickMain(2, 2)
        ClickMain(10, 3)
        Assert.Equal("Monday", F.Swapdays.Label5.Text)
        Assert.Equal("Wednesday", F.Swapdays.Label6.Text)
        F.Swapdays.Button1.PerformClick()
        ' Lessons keep their slot when they move, e.g. 7A MAT R01 JS goes from (1,2) to (9,2).
        ' Monday takes Wednesday's empty cells, while row 0 keeps its day names.
        Assert.Equal("MAT R01 JS", Cell(9, 2))
        Assert.Equal("SCI R01 CD", Cell(9, 4))
        Assert.Equal("ENG R02 JS", Cell(10, 2))
        Assert.Equal("", Cell(1, 2))
        Assert.Equal("Monday", Cell(1, 0))
        Assert.True(F.Maittools.Visible)
    End Sub

    <Fact>
    Public Sub Required_input_starts_counting_clicks_when_shown()
        Sample()
        ' These clicks come before requiredInput is shown and are not counted. After Button3, the
        ' first click fills Label2 and str1 and the second fills Label4 and str2.
        ClickMain(1, 2)
        ClickMain(2, 2)
        F.Maittools.Button3.PerformClick()
        ClickMain(5, 3)
        Assert.Equal("5", F.requiredInput.Label2.Text)
        Assert.Equal("Tuesday", F.Maintt.str1)
        ClickMain(9, 3)
        Assert.Equal("9", F.requiredInput.Label4.Text)
        Assert.Equal("Wednesday", F.Maintt.str2)
        ' After Button1 the count starts again: the next click fills Label2 and Label4 is cleared.
        F.requiredInput.Button1.PerformClick()
        ClickMain(13, 2)
        Assert.Equal("13", F.requiredInput.Label2.Text)
        Assert.Equal("", F.requiredInput.Label4.Text)
    End Sub

    <Fact>
    Public Sub Lesson_placed_in_the_form_editor_is_committed_to_the_grid_and_file()
        Dim t = Sample()
        ' Column 0 of row 3 selects 7B. Button1 opens TformTT for it, hiding Maittools and
        ' disabling Maintt's Button3 until the editor exits.
        ClickMain(0, 3)
        F.Maittools.Button1.PerformClick()
        Assert.True(F.TformTT.Visible)
        Assert.False(F.Maittools.Visible)
        Assert.False(F.Maintt.Button3.Enabled)
        Assert.Equal("7B", F.TformTT.Label1.Text)
        ' The editor grid has a column per day and a row per slot, so (1,1) is Monday slot 1,
        ' which holds 7B's lesson from main cell (1,3).
        Assert.Equal("ENG R02 AB", CStr(F.TformTT.DataGridView1(1, 1).Value))
        ' Classes.txt asks 5 MAT for 7B and (2,3) already holds one, so 4 remain; placing one more
        ' below leaves 3.
        Assert.Contains("MAT 4", F.Tformttools.ListBox1.Items.Cast(Of String)())
        ClickList(F.Tformttools.ListBox1, "MAT")
        Assert.Equal("MAT", F.TformTT.Label3.Text)
        ' The pickers beside the editor: teachers with the subject, then the rooms.
        Assert.True(F.Flexible.Visible)
        ' Only staff whose subjects include MAT in Staff.txt are offered: JS and KL.
        Assert.Equal({"JS", "KL"}, F.Flexible.ListBox3.Items.Cast(Of String)())
        F.Flexible.ListBox3.SelectedItem = "KL"
        Raise(F.Flexible.ListBox3, "OnClick", EventArgs.Empty)
        F.Flexible.Button3.PerformClick()
        F.Flexible.ListBox2.SelectedItem = "R01,Room 1"
        Raise(F.Flexible.ListBox2, "OnClick", EventArgs.Empty)
        Assert.Equal("KL", F.TformTT.Label7.Text)
        Assert.Equal("R01", F.TformTT.Label6.Text)
        ' Pressing Monday slot 4 joins subject, room and teacher into MAT R01 KL. Button1 then
        ' commits it to main cell (4,3) and to the file.
        PressCell(F.TformTT.DataGridView1, 1, 4)
        Assert.Null(F.TformTT.DataGridView1(0, 0).Value)
        Assert.Equal("MAT R01 KL", CStr(F.TformTT.DataGridView1(1, 4).Value))
        Assert.Equal("3", F.TformTT.Label4.Text)
        Assert.Contains("MAT 3", F.Tformttools.ListBox1.Items.Cast(Of String)())
        F.TformTT.Button1.PerformClick()
        Assert.Equal("MAT R01 KL", Cell(4, 3))
        Assert.Contains("3,4,MAT R01 KL", IO.File.ReadAllLines(Path.Combine(t, "TimeTable2.txt")))
        F.TformTT.ButtonExit.PerformClick()
        Assert.True(F.Maittools.Visible)
        Assert.True(F.Maintt.Button3.Enabled)
    End Sub

    <Fact>
    Public Sub Block_placed_on_a_green_slot_fills_every_member_form()
        Dim t = Sample()
        ' Saving first writes the day and time header rows; without them no slot is shown green.
        F.Maittools.Button4.PerformClick()
        ClickMain(0, 2)
        F.Maittools.Button1.PerformClick()
        ' Blocks.txt asks for 3 BLK1 lessons and 7A holds one at (5,2), so 2 remain.
        Assert.Contains("*BLK1 2", F.Tformttools.ListBox1.Items.Cast(Of String)())
        ClickList(F.Tformttools.ListBox1, "*BLK1")
        Assert.True(F.TTblocktabler.Visible)
        Assert.Equal({"7A", "7B"}, F.TTblocktabler.ListBox1.Items.Cast(Of String)())
        Assert.Equal({"ENG", "MAT"}, F.TTblocktabler.ListBox2.Items.Cast(Of String)())
        ' The rows come padded, before the mouse enters the window; then the teachers and rooms
        ' Flexible would put there.
        Assert.Equal({"--", "--"}, F.TTblocktabler.ListBox3.Items.Cast(Of String)())
        ' Row n of ListBox3 and ListBox4 gives the teacher and room for the nth subject in
        ' ListBox2. Button1 joins them into the block text in Label3.
        F.TTblocktabler.ListBox3.Items(0) = "AB" : F.TTblocktabler.ListBox4.Items(0) = "R02"
        F.TTblocktabler.ListBox3.Items(1) = "KL" : F.TTblocktabler.ListBox4.Items(1) = "R01"
        F.TTblocktabler.Button1.PerformClick()
        Assert.Equal("*BLK1|ENG R02 AB|MAT R01 KL|", F.TformTT.Label3.Text)
        ' Wednesday 8:45 is free for both 7A and 7B; Monday 8:45 is not.
        Assert.Equal(Color.LightGreen, F.TformTT.DataGridView1(3, 1).Style.BackColor)
        Assert.NotEqual(Color.LightGreen, F.TformTT.DataGridView1(1, 1).Style.BackColor)
        ' The click writes the block into both member rows at Wednesday column 9, leaves 8A's row
        ' empty and lowers the count from 2 to 1.
        ClickCell(F.TformTT.DataGridView1, 3, 1)
        Assert.Equal("*BLK1|ENG R02 AB|MAT R01 KL|", Cell(9, 2))
        Assert.Equal("*BLK1|ENG R02 AB|MAT R01 KL|", Cell(9, 3))
        Assert.Equal("", Cell(9, 4))
        Assert.Equal("1", F.TformTT.Label4.Text)
        ' The entry keeps its "*", so the block can still be opened in the block tabler.
        Assert.Contains("*BLK1 1", F.Tformttools.ListBox1.Items.Cast(Of String)())

        ' With the block cleared, a green slot lists who is free in the green slots and in the
        ' (white) slot just filled, whose AB, KL, R01 and R02 are busy; nobody else teaches there.
        F.TTblocktabler.Button3.PerformClick()
        Dim free As New List(Of String)
        ' The click below opens FrmFreeResources and doesn't return while it is open. A timer
        ' therefore polls the open forms, copies both lists and closes the dialog with Button1.
        Dim closer As New Timer With {.Interval = 40}
        AddHandler closer.Tick, Sub()
                                    Dim dlg = Application.OpenForms.OfType(Of Global.InClass.InClass.FrmFreeResources)().FirstOrDefault()
                                    If dlg Is Nothing Then Exit Sub
                                    closer.Stop()
                                    free.AddRange(dlg.ListBox1.Items.Cast(Of String)().Concat(dlg.ListBox2.Items.Cast(Of String)()))
                                    dlg.Button1.PerformClick()
                                End Sub
        closer.Start()
        ClickCell(F.TformTT.DataGridView1, 1, 4)
        ' Teachers come first, as code and subjects, then rooms as their Rooms.txt lines.
        Assert.Equal({"CD  SCI", "JS  MAT  ENG", "GYM,Gymnasium", "LAB,Science lab", "R03,Room 3"}, free)
        ' Committing rewrites the list of timetabled blocks (one line a block) from the grid.
        F.TformTT.Button1.PerformClick()
        ' The one line matches the Tuesday block cells' text, with each | turned into a comma and
        ' space and the trailing | dropped.
        Assert.Equal({"*BLK1, MAT R01 JS, ENG R02 AB"}, IO.File.ReadAllLines(Path.Combine(t, "TimetabledBlocks.txt")))
    End Sub

    <Fact>
    Public Sub Block_placed_on_a_slot_another_member_form_uses_is_refused()
        Sample()
        ' 7B now has SCI LAB CD in Tuesday slot 4 (8,3). Placing the block from 7A's editor in
        ' that slot (2,4) must fail and leave both rows as they were.
        F.Maintt.DataGridView1(8, 3).Value = "SCI LAB CD"
        ClickMain(0, 2)
        F.Maittools.Button1.PerformClick()
        ClickList(F.Tformttools.ListBox1, "*BLK1")
        F.TTblocktabler.ListBox3.Items(0) = "AB" : F.TTblocktabler.ListBox4.Items(0) = "R02"
        F.TTblocktabler.ListBox3.Items(1) = "KL" : F.TTblocktabler.ListBox4.Items(1) = "R01"
        F.TTblocktabler.Button1.PerformClick()
        ' With no saved day headers no slot is green, so a click places through the slot checks.
        ClickCell(F.TformTT.DataGridView1, 2, 4)
        Assert.Contains(Dialogs.Seen, Function(m) m.StartsWith("Block can't be placed here."))
        Assert.Equal({"", "SCI LAB CD"}, {Cell(8, 2), Cell(8, 3)})
        ' Wednesday slot 1 is free in both member forms, so the same block is placed there.
        ClickCell(F.TformTT.DataGridView1, 3, 1)
        Assert.Equal({"*BLK1|ENG R02 AB|MAT R01 KL|", "*BLK1|ENG R02 AB|MAT R01 KL|"}, {Cell(9, 2), Cell(9, 3)})
    End Sub

    <Fact>
    Public Sub Yard_duty_roster_is_saved_and_loaded_again()
        Dim t = Sample()
        F.Maintt.Button9.PerformClick()
        F.YardDutyCover.Show()
        ' With the roster open, a click on break column 3 (Monday) and then 7 (Tuesday) adds a
        ' roster column for each; its row 0 holds the day and row 1 the break's time line.
        ClickMain(3, 1)
        ClickMain(7, 0)
        Dim roster = F.YardDutyCover.DataGridView1
        Assert.Equal(3, roster.ColumnCount)
        Assert.Equal("Monday", CStr(roster(1, 0).Value))
        Assert.Equal("10:25 N 20", CStr(roster(2, 1).Value))
        roster.Rows.Add("Oval")
        roster.Rows.Add("Canteen")
        F.YardDutyCover.Label2.Text = "JS"
        ' With JS in Label2, the first click fills (1,2) and colours it LightCoral. A second click
        ' for JS in the same day column leaves (1,3) empty until AB takes it.
        ClickCell(roster, 1, 2)
        ClickCell(roster, 1, 3)
        Assert.Equal(Color.LightCoral, roster(1, 2).Style.BackColor)
        Assert.Null(roster(1, 3).Value)
        F.YardDutyCover.Label2.Text = "AB"
        ClickCell(roster, 1, 3)
        ' Saving twice still leaves one copy of each row, each written as its cells joined by |,
        ' so a save rewrites the file rather than adding to it.
        F.YardDutyCover.Button1.PerformClick()
        F.YardDutyCover.Button1.PerformClick()
        Assert.Equal({"Day|Monday|Tuesday", "Break|10:25 N 20|10:25 N 20", "Oval|JS|", "Canteen|AB|"},
                     IO.File.ReadAllLines(Path.Combine(t, "YardDuty.txt")))
        ' Button2 closes the roster; showing it again loads YardDuty.txt back.
        F.YardDutyCover.Button2.PerformClick()
        F.YardDutyCover.Show()
        Assert.Equal("AB", CStr(F.YardDutyCover.DataGridView1(1, 3).Value))
        Assert.Equal("Tuesday", CStr(F.YardDutyCover.DataGridView1(2, 0).Value))
    End Sub

    <Fact>
    Public Sub Notes_are_kept_in_the_notes_file()
        Sample()
        F.Tnotes.Show()
        Assert.Equal("", F.Tnotes.TextBox1.Text)
        F.Tnotes.TextBox1.Text = "Year 7 camp in week 3"
        ' Button1 saves the text and Button2 closes; showing Tnotes again reads the text back.
        F.Tnotes.Button1.PerformClick()
        F.Tnotes.Button2.PerformClick()
        F.Tnotes.Show()
        Assert.Equal("Year 7 camp in week 3", F.Tnotes.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub Zoom_widens_and_narrows_the_columns_and_hovering_names_the_cell()
        Sample()
        Dim grid = F.Maintt.DataGridView1
        ' Hovering (2,2) names 7A's row in Label1. Label2 shows the cell text with the day and
        ' slot time taken from rows 0 and 1.
        Raise(grid, "OnCellMouseMove", New DataGridViewCellMouseEventArgs(2, 2, 5, 5, New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0)))
        Assert.Equal("Form:  7A", F.Maintt.Label1.Text)
        Assert.Equal("ENG R02 JS  :::  Monday 9:35 T 50", F.Maintt.Label2.Text)
        Dim wide = grid.Columns(1).Width, narrow = grid.Columns(3).Width
        ' Button2 widens the columns by 5 and sets the font to 10 points. Two Button1 clicks
        ' narrow them by 5 each, ending 5 below the start, while break column 3 ends at its
        ' starting width.
        F.Maintt.Button2.PerformClick()
        Assert.Equal(wide + 5, grid.Columns(1).Width)
        Assert.Equal(10.0F, grid.Columns(4).DefaultCellStyle.Font.Size)
        F.Maintt.Button1.PerformClick()
        F.Maintt.Button1.PerformClick()
        Assert.Equal(wide - 5, grid.Columns(20).Width)
        Assert.Equal(narrow, grid.Columns(3).Width)
    End Sub

    <Fact>
    Public Sub Check_artifacts_marks_teachers_and_rooms_off_the_lists_then_clears()
        Sample()
        Dim grid = F.Maintt.DataGridView1
        ' Each colour given to a cell, with the number of messages seen by then.
        Dim marks As New List(Of String)
        AddHandler grid.CellStyleChanged, Sub(o, e) marks.Add(e.ColumnIndex & "," & e.RowIndex & " " & grid(e.ColumnIndex, e.RowIndex).Style.BackColor.Name & " " & Dialogs.Seen.Count)
        ' Only (6,4), HIS R09 ZZ, is marked. Aqua comes before the staff-list message and Pink
        ' before the rooms message, then White clears the cell.
        F.Maintt.CloseToolStripMenuItem.PerformClick()
        Assert.Equal({"Teacher is not on staff list", "Room is not on the rooms list"}, Dialogs.Seen)
        Assert.Equal({"6,4 Aqua 0", "6,4 Pink 1", "6,4 White 2"}, marks)
        Assert.True(F.Maittools.Visible)
    End Sub

    <Fact>
    Public Sub Distribution_turns_a_teachers_or_a_rooms_lessons_green()
        Sample()
        Dim green = Function() Enumerable.Range(1, 20).SelectMany(Function(c) Enumerable.Range(2, 3).Where(Function(r) F.Maintt.DataGridView1(c, r).Style.BackColor = Color.LightGreen).Select(Function(r) c & "," & r)).ToArray()
        F.Maintt.LoadTeachersToolStripMenuItem.PerformClick()
        ClickList(F.for_teacherReplace.ListBox1, "JS")
        ' JS teaches (1,2), (2,2), (2,3) and (5,4), and takes part in the block at (5,2) and
        ' (5,3). The list reads column by column, rows 2 to 4.
        Assert.Equal({"1,2", "2,2", "2,3", "5,2", "5,3", "5,4"}, green())
        F.Maintt.LoadRoomsToolStripMenuItem.PerformClick()
        ClickList(F.for_teacherReplace.ListBox1, "R03")
        ' R03 is used only by MAT at (2,3) and HIS at (5,4).
        Assert.Equal({"2,3", "5,4"}, green())
    End Sub

    <Fact>
    Public Sub Global_room_replacement_replaces_the_room_everywhere()
        Sample()
        F.Maintt.GlobaRoomReplceToolStripMenuItem.PerformClick()
        ClickList(F.for_teacherReplace.ListBox1, "R03")
        ClickList(F.for_teacherReplace.ListBox1, "GYM")
        Assert.Equal("R03", F.ReplaceTeacher.Label4.Text)
        Assert.Equal("GYM", F.ReplaceTeacher.Label5.Text)
        F.ReplaceTeacher.Button2.PerformClick()
        Assert.Contains("No clashes", Dialogs.Seen)
        F.ReplaceTeacher.Button3.PerformClick()
        ' Each R03 becomes GYM, while lessons in R01 stay.
        Assert.Equal("MAT GYM JS", Cell(2, 3))
        Assert.Equal("HIS GYM JS", Cell(5, 4))
        Assert.Equal("MAT R01 JS", Cell(1, 2))
    End Sub

    <Fact>
    Public Sub Right_click_in_the_form_editor_removes_a_block_lesson_and_a_lesson()
        Sample()
        ClickMain(0, 2)
        F.Maittools.Button1.PerformClick()
        Dim grid = F.TformTT.DataGridView1
        ' The right press on Tuesday slot 1, which holds BLK1, removes the block from 7A and 7B in
        ' the main grid, so *BLK1 goes back to 3.
        PressCell(grid, 2, 1, MouseButtons.Right)
        ' A left click on a taken slot refuses it; a right click on it then removes the lesson.
        PressCell(grid, 1, 1)
        PressCell(grid, 1, 1, MouseButtons.Right)
        PressCell(grid, 3, 4, MouseButtons.Right)
        ' Only the left press on the taken Monday slot gives a message; the right presses remove
        ' lessons without one.
        Assert.Single(Dialogs.Seen, "Timeslot is taken")
        Assert.Equal("", CStr(grid(1, 1).Value))
        Assert.Equal({"*BLK1 3", "ENG 3", "MAT 4", "STU 1"}, F.Tformttools.ListBox1.Items.Cast(Of String)())
        Assert.Equal("", Cell(5, 2))
        Assert.Equal("", Cell(5, 3))
    End Sub

    <Fact>
    Public Sub Room_timetable_holds_the_block_lesson()
        ' Thursday 8:45: a block with rooms LAB and LAB2.
        Sample("2,13,*BLK1|MAT LAB JS|ENG LAB2 AB|", "3,13,*BLK1|MAT LAB JS|ENG LAB2 AB|")
        ClickMain(0, 2)
        F.Maittools.Button1.PerformClick()
        ' Tformttools Button3 lists rooms. Picking one fills Staffttable with that room's lessons,
        ' a column per day and a row per slot: R01 shows in Tuesday slot 1 through 7B's block part
        ' and in Tuesday slot 2 through 7A's MAT R01.
        F.Tformttools.Button3.PerformClick()
        F.Flexible.ListBox2.SelectedItem = "R01,Room 1"
        Raise(F.Flexible.ListBox2, "OnClick", EventArgs.Empty)
        Assert.Equal("8A SCI CD", CStr(F.Staffttable.DataGridView1(1, 1).Value))
        Assert.Equal("7B MAT R01", CStr(F.Staffttable.DataGridView1(2, 1).Value))
        Assert.Equal("7A MAT", CStr(F.Staffttable.DataGridView1(2, 2).Value))
        F.Flexible.ListBox2.SelectedItem = "LAB,Science lab"
        Raise(F.Flexible.ListBox2, "OnClick", EventArgs.Empty)
        ' LAB, not LAB2, is the room of the block part MAT LAB JS in Thursday slot 1.
        Assert.Equal("7B MAT LAB", CStr(F.Staffttable.DataGridView1(4, 1).Value))
    End Sub

    ''' <summary>Teacher LA's code starts the room LAB: the editor and the staff timetable show only LA's lessons.</summary>
    <Fact>
    Public Sub Staff_timetable_holds_only_the_teacher_s_lessons()
        Dim t = Sample("4,4,SCI LAB CD", "2,9,*BLK1|ENG R02 LA|MAT LAB JS|", "3,9,*BLK1|ENG R02 LA|MAT LAB JS|")
        ' LA is appended to Staff.txt, so LA is offered when ENG is picked.
        IO.File.AppendAllText(Path.Combine(t, "..", "Globals", "Staff.txt"), "Lam,Anne,LA,50,ENG" & vbCrLf)
        ClickMain(0, 2)
        F.Maittools.Button1.PerformClick()
        ClickList(F.Tformttools.ListBox1, "ENG")
        F.Flexible.ListBox3.SelectedItem = "LA"
        Raise(F.Flexible.ListBox3, "OnClick", EventArgs.Empty)
        ' Monday 10:45 is free for LA (CD teaches in LAB then).
        Assert.Equal("", CStr(F.TformTT.DataGridView1(1, 4).Value))
        ' Button5 opens LA's staff timetable. Monday slot 4 stays empty there although CD teaches
        ' in LAB then, and Wednesday slot 1 shows LA's block part ENG R02.
        F.Tformttools.Button5.PerformClick()
        Assert.Equal("", CStr(F.Staffttable.DataGridView1(1, 4).Value))
        Assert.Equal("7B ENG R02", CStr(F.Staffttable.DataGridView1(3, 1).Value))
    End Sub

    <Fact>
    Public Sub Wiping_a_form_s_study_periods_or_all_its_subjects_leaves_the_other_forms()
        Sample()
        F.Maintt.DataGridView1(9, 2).Value = "Study R03"
        ClickMain(0, 2)
        F.Maittools.Button1.PerformClick()
        ' MAT lists its teachers; STU, which no teacher lists, brings the whole list back.
        ClickList(F.Tformttools.ListBox1, "MAT")
        ClickList(F.Tformttools.ListBox1, "STU")
        Assert.True(F.Flexible.ListBox1.Visible)
        ' Button2 wipes 7A's study periods; after the commit (9,2) is empty while 7B's Study R02
        ' at (6,3) stays.
        F.Tformttools.Button2.PerformClick()
        F.TformTT.Button1.PerformClick()
        Assert.Equal("", Cell(9, 2))
        Assert.Equal("Study R02", Cell(6, 3))
        ' Wipe All empties the form and takes its block out of the other member forms too.
        F.Tformttools.Button4.PerformClick()
        ' After Wipe All the counts are the full Classes.txt and Blocks.txt totals for 7A: MAT 5,
        ' ENG 4, STU 1 and *BLK1 3.
        Assert.Equal({"*BLK1 3", "ENG 4", "MAT 5", "STU 1"}, F.Tformttools.ListBox1.Items.Cast(Of String)())
        F.TformTT.Button1.PerformClick()
        ' 7A's cells and 7B's block cell (5,3) are emptied; 7B's own lessons stay.
        Assert.Equal({"", "", "", ""}, {Cell(1, 2), Cell(2, 2), Cell(5, 2), Cell(5, 3)})
        Assert.Equal({"ENG R02 AB", "Study R02"}, {Cell(1, 3), Cell(6, 3)})
    End Sub

    <Fact>
    Public Sub Click_on_a_form_name_with_no_cell_selected_is_skipped()
        Sample()
        ' Column 0 of row 4 sets formselected to 8A; the click below, with no cell selected, must
        ' not change it.
        ClickMain(0, 4)
        ' Opening the form editor clears the selection; a Ctrl+click clears it too.
        F.Maintt.DataGridView1.ClearSelection()
        Raise(F.Maintt.DataGridView1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, -1, -1, 0))
        Assert.Equal("8A", Global.InClass.FileAction.formselected)
    End Sub

    <Fact>
    Public Sub Single_room_and_teacher_replacement_change_the_clicked_cell()
        Dim t = Sample()
        Dim grid = F.Maintt.DataGridView1
        ' A left then a right click on the cell, as the program's menu wants; Mono would open the
        ' cell's edit box on the right click.
        Dim replace = Sub(col As Integer, menu As ToolStripMenuItem, item As String)
                          PressCell(grid, col, 2)
                          PressCell(grid, col, 2, MouseButtons.Right)
                          menu.PerformClick()
                          ClickList(F.for_teacherReplace.ListBox1, item)
                          F.ReplaceTeacher.Button2.PerformClick()
                          F.ReplaceTeacher.Button3.PerformClick()
                      End Sub
        ' Changing R01 to LAB in Monday slot 1 also changes 8A's SCI R01 CD in that slot, which
        ' uses the same room.
        replace(1, F.Maintt.ChangeRoomToolStripMenuItem, "LAB")
        replace(2, F.Maintt.ChangeTeacherToolStripMenuItem, "KL")
        ' The slot's other cells change only where the whole code matches: room LAB is not teacher LA.
        grid(4, 2).Value = "ENG R02 LA" : grid(4, 4).Value = "SCI LAB CD"
        ' Only the ENG R02 LA cell becomes AB; SCI LAB CD has LAB, not teacher LA, so it stays.
        replace(4, F.Maintt.ChangeTeacherToolStripMenuItem, "AB")
        PressCell(grid, 4, 4)
        ' The save must carry both single-cell changes into TimeTable2.txt.
        F.Maittools.Button4.PerformClick()
        Assert.Equal({"MAT LAB JS", "ENG R02 KL", "SCI LAB CD", "ENG R02 AB", "SCI LAB CD"}, {Cell(1, 2), Cell(2, 2), Cell(1, 4), Cell(4, 2), Cell(4, 4)})
        Dim saved = IO.File.ReadAllLines(Path.Combine(t, "TimeTable2.txt"))
        Assert.Contains("2,1,MAT LAB JS", saved)
        Assert.Contains("2,2,ENG R02 KL", saved)
    End Sub
End Class
