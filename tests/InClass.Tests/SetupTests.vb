''' <summary>
''' Drives the timetable setup forms through their controls and checks the text files they write
''' under the working folder. Buttons are pressed with PerformClick, and protected click handlers
''' are raised by reflection. Each test begins with TestEnv.Fresh, and most seed a sample school
''' with Sample. Forms come from the shared My.Forms collection through F, so a form shown in one
''' step is the same instance that later steps inspect. Messages the forms raise are collected in
''' Dialogs.Seen, and Dialogs.Type is called before any button whose outcome depends on a typed
''' name.
''' </summary>
Public Class SetupTests
    ''' <summary>
    ''' Gives every test the project's default form instances, so state left on a form by one click
    ''' is still there for the next assertion.
    ''' </summary>
    Private Shared ReadOnly Property F As Global.InClass.My.MyProject.MyForms
        Get
            Return Global.InClass.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Writes a file under the working folder (IcWork), creating its folder.</summary>
    Private Shared Sub Put(text As String, ParamArray parts As String())
        ' TestEnv.Work joins the parts under the working folder, so Put("x", "T1", "Init.txt")
        ' writes the file Init.txt inside the T1 folder.
        Dim file As String = TestEnv.Work(parts)
        ' Creating the folder first lets tests seed files into a fresh tree where Globals or a
        ' timetable folder does not exist yet.
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        System.IO.File.WriteAllText(file, text)
    End Sub

    ''' <summary>The lines of a file under the working folder, joined by "|".</summary>
    Private Shared Function Read(ParamArray parts As String()) As String
        ' Blank and whitespace-only lines are dropped, so a trailing vbCrLf adds no empty segment,
        ' and an empty file reads as "" (the block test depends on this).
        Return String.Join("|", System.IO.File.ReadAllLines(TestEnv.Work(parts)).Where(Function(l) l.Trim() <> ""))
    End Function

    Private Shared Sub DoubleClick(list As ListBox, item As Object)
        list.SelectedItem = item
        ' OnDoubleClick is protected on Control, so it is invoked by reflection after setting
        ' SelectedItem, which runs the list's double-click handler on that item.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
    End Sub

    ''' <summary>Globals of the sample school and a timetable T1 with its days and times.</summary>
    Private Shared Sub Sample()
        ' Forms are one comma-separated line that ends in a comma; the forms test checks that this
        ' layout is kept.
        Put("7A,7B,8A," & vbCrLf, "Globals", "Forms.txt")
        Put("ENG,ENGLISH,English" & vbCrLf & "MAT,MATHS,Mathematics" & vbCrLf & "SCI,SCIENCE,Science" & vbCrLf, "Globals", "Subject.txt")
        ' Each field is shown back by the staff form: selecting KL puts "Lee" in TextBox1 and 50
        ' in NumericUpDown1.
        Put("Brown,Anna,AB,100,ENG" & vbCrLf & "Lee,Kim,KL,50,MAT" & vbCrLf, "Globals", "Staff.txt")
        ' Nineteen fields: field 0 is the day count, fields 3 to 16 hold day names, field 17 is
        ' "8:30" and field 18 is a minutes total that TimeSlots recomputes from Times.txt.
        Put("5,6,1500,Monday,Tuesday,Wednesday,Thursday,Friday,,,,,,,,,,8:30,1250" & vbCrLf, "T1", "Init.txt")
        ' Entries hold a start time, T or N, and minutes. The three T rows give 150 teaching
        ' minutes a day, which over 5 days is the 750 that TimeSlots reports.
        Put("8:45 T 50|9:35 T 50|10:25 N 20|10:45 T 50|" & vbCrLf, "T1", "Times.txt")
    End Sub

    <Fact>
    Public Sub Tools_creates_copies_backs_up_restores_makes_current_and_deletes()
        TestEnv.Fresh()
        Dim tools = F.TimeTablerTools
        tools.Show()
        ' Before any timetable is made, only Current is listed, and showing the tools creates the
        ' Backups folder.
        Assert.Equal({"Current"}, tools.ListBox1.Items.Cast(Of String))
        Assert.True(Directory.Exists(TestEnv.Work("Backups")))
        Dialogs.Type("T1")
        tools.Button1.PerformClick()
        Assert.Equal("T1", timetableselected)
        ' Replacing T1's Init.txt with "x" marks its contents, so copies, backups and restores can
        ' be traced by reading "x" back.
        Put("x", "T1", "Init.txt")
        ' The lowercase name "t1" is refused like "T1", so the existing-name check ignores case.
        Dialogs.Type("t1")
        tools.Button1.PerformClick()
        Dialogs.Type("Backups")
        tools.Button2.PerformClick()
        ' Two refusals: "t1" when creating and "Backups" when copying.
        Assert.Equal(2, Dialogs.Seen.Where(Function(m) m.Contains("already exists or the name is reserved")).Count)
        Dialogs.Type("T2")
        tools.Button2.PerformClick()
        ' The copy holds "x", so Button2 copied T1, the timetable selected after it was created.
        Assert.Equal("x", Read("T2", "Init.txt"))
        ' The sort only fixes the expected order (T1, then T2, then Current), so the test does not
        ' depend on list order.
        Assert.Equal({"T1", "T2", "Current"}, tools.ListBox1.Items.Cast(Of String).OrderBy(Function(s) s <> "T1").ThenBy(Function(s) s = "Current"))
        tools.Button4.PerformClick()
        Assert.Equal(1, tools.ListBox2.Items.Count)
        Dim backup As String = tools.ListBox2.Items(0).ToString
        ' The backup is named after T2, the timetable selected after the copy.
        Assert.StartsWith("T2", backup)
        tools.ListBox2.SelectedIndex = 0
        tools.Button5.PerformClick()
        ' Restoring puts the backup's contents in a timetable folder named after the backup, takes
        ' it off the backup list and selects it.
        Assert.Equal("x", Read(backup, "Init.txt"))
        Assert.Equal(0, tools.ListBox2.Items.Count)
        Assert.Equal(backup, timetableselected)
        Put("7A," & vbCrLf, "Globals", "Forms.txt")
        tools.ListBox1.SelectedItem = "T1"
        tools.Button6.PerformClick()
        Assert.Equal("x", Read("Current", "Init.txt"))
        ' Making T1 current refills the Current folder without listing Current a second time.
        Assert.Equal(1, tools.ListBox1.Items.Cast(Of String).Count(Function(s) s = "Current"))
        tools.Button3.PerformClick()
        Assert.False(Directory.Exists(TestEnv.Work("T1")))
        Assert.DoesNotContain("T1", tools.ListBox1.Items.Cast(Of String))
        ' Deleting the selected timetable removes its folder and list entry and clears
        ' timetableselected.
        Assert.Equal("", timetableselected)
    End Sub

    <Fact>
    Public Sub Tools_needs_a_timetable_opens_the_forms_and_they_return_to_it()
        TestEnv.Fresh()
        Sample()
        Dim tools = F.TimeTablerTools
        tools.Show()
        tools.Button13.PerformClick()
        ' With nothing selected, Button13 warns and does not open the blocks form.
        Assert.Contains("Please select a timetable first.", Dialogs.Seen)
        Assert.False(F.TBlocks.Visible)
        tools.Button9.PerformClick()
        Assert.False(tools.Visible)
        ' Button3 on the rooms form brings back the tools form, which Button9 hid.
        F.TRooms.Button3.PerformClick()
        Assert.True(F.TimeTablerTools.Visible)
        ' Maintt hides break columns with Width 0, which Mono refuses; this day has none.
        Put("8:45 T 50|9:35 T 50|", "T1", "Times.txt")
        tools.ListBox1.SelectedItem = "T1"
        tools.Button16.PerformClick()
        Dim grid = F.Maintt.DataGridView1
        ' Row 0 holds day names from column 1, row 1 the times, and column 0 the forms from row 2
        ' (7A), so 7B is at row 3.
        Assert.Equal("Monday", grid.Item(1, 0).Value)
        Assert.Equal("8:45 T 50", grid.Item(1, 1).Value)
        Assert.Equal("7B", grid.Item(0, 3).Value)
        ' One column for forms plus 5 days times 2 slots gives 11.
        Assert.Equal(11, grid.ColumnCount)
        Assert.True(F.Maittools.Visible)
        tools.Button19.PerformClick()
        Assert.True(F.InClass.Visible)
    End Sub

    <Fact>
    Public Sub Staff_adds_changes_and_removes_a_teacher()
        TestEnv.Fresh()
        Sample()
        F.TStaff.Show()
        Assert.Equal({"AB", "KL"}, F.TStaff.ListBox4.Items.Cast(Of String))
        F.TStaff.TextBox1.Text = "Smith"
        F.TStaff.TextBox2.Text = "John"
        F.TStaff.TextBox3.Text = "JS"
        F.TStaff.NumericUpDown1.Value = 80
        F.TStaff.ListBox1.SelectedItem = "MATHS"
        ' Subject MAT is chosen by selecting MATHS and then double-clicking MAT.
        DoubleClick(F.TStaff.ListBox2, "MAT")
        F.TStaff.Button1.PerformClick()
        ' A new teacher is appended as a new line of Staff.txt.
        Assert.Contains("|Smith,John,JS,80,MAT", Read("Globals", "Staff.txt"))
        ' The new history holds the staff already on file too.
        Assert.Equal({"AB_", "JS_", "KL_"}, Read("Globals", "CoverHistory.txt").Split("|"c).Select(Function(l) l.Substring(0, 3)))
        F.TStaff.ListBox4.SelectedItem = "KL"
        ' Selecting a code loads that teacher into the edit fields, so Button1 then saves over the
        ' existing line.
        Assert.Equal("Lee", F.TStaff.TextBox1.Text)
        Assert.Equal(50D, F.TStaff.NumericUpDown1.Value)
        F.TStaff.NumericUpDown1.Value = 60
        F.TStaff.Button1.PerformClick()
        ' The changed line keeps its place, and only KL's number changes from 50 to 60.
        Assert.Equal("Brown,Anna,AB,100,ENG|Lee,Kim,KL,60,MAT|Smith,John,JS,80,MAT", Read("Globals", "Staff.txt"))
        F.TStaff.ListBox4.SelectedItem = "AB"
        F.TStaff.Button3.PerformClick()
        Assert.DoesNotContain("AB", F.TStaff.ListBox4.Items.Cast(Of String))
        Assert.DoesNotContain("Brown", Read("Globals", "Staff.txt"))
    End Sub

    <Fact>
    Public Sub Staff_refuses_blank_or_used_codes_and_keeps_a_timetabled_teacher()
        TestEnv.Fresh()
        Sample()
        ' This timetable line names KL, so KL counts as timetabled in T1.
        Put("2,1,MAT R01 KL" & vbCrLf, "T1", "TimeTable2.txt")
        F.TimeTablerTools.Show()
        ' Selecting T1 on the tools form makes it the timetable the staff form checks.
        F.TimeTablerTools.ListBox1.SelectedItem = "T1"
        F.TStaff.Show()
        ' A code of one space is refused. Only the duplicate message is asserted below.
        F.TStaff.TextBox3.Text = " "
        F.TStaff.Button1.PerformClick()
        F.TStaff.TextBox3.Text = "KL"
        F.TStaff.Button1.PerformClick()
        Assert.Contains("The code KL is already used by another teacher.", Dialogs.Seen)
        Dim before As String = Read("Globals", "Staff.txt")
        F.TStaff.ListBox4.SelectedItem = "KL"
        F.TStaff.Button3.PerformClick()
        Assert.Contains("Teacher is still timetabled. Please remove from timetable!", Dialogs.Seen)
        ' A teacher still in the timetable is not removed, and Staff.txt stays unchanged.
        Assert.Equal(before, Read("Globals", "Staff.txt"))
        Assert.True(F.TimeTablerTools.Visible)
    End Sub

    <Fact>
    Public Sub Staff_form_without_subjects_goes_back_to_the_tools()
        TestEnv.Fresh()
        F.TStaff.Show()
        ' With no Subject.txt, the staff form warns and hands back to the tools form.
        Assert.Contains("You need to enter subjects first!", Dialogs.Seen)
        Assert.True(F.TimeTablerTools.Visible)
    End Sub

    <Fact>
    Public Sub Rooms_adds_changes_and_removes_and_refuses_bad_codes()
        TestEnv.Fresh()
        Dim rooms = F.TRooms
        rooms.Show()
        rooms.TextBox1.Text = "R01"
        rooms.TextBox2.Text = "Room 1"
        rooms.Button1.PerformClick()
        rooms.TextBox1.Text = "LAB"
        ' TextBox2 still showed "Room 1" here, yet LAB is saved with an empty name, so adding a
        ' room clears the name box.
        rooms.Button1.PerformClick()
        rooms.TextBox1.Text = "R01"
        rooms.Button1.PerformClick()
        rooms.TextBox1.Text = "R1"
        ' "R1" has 2 characters, so it is refused by the 3-character rule.
        rooms.Button1.PerformClick()
        Assert.Contains("The room R01 is already on the list.", Dialogs.Seen)
        Assert.Contains("Please give a room code of 3 characters without spaces, and no commas.", Dialogs.Seen)
        rooms.ListBox1.SelectedIndex = 0
        rooms.TextBox2.Text = "First room"
        ' With R01 selected, Button1 updates its name in place rather than adding a line.
        rooms.Button1.PerformClick()
        Assert.Equal("R01,First room|LAB,", Read("Globals", "Rooms.txt"))
        rooms.ListBox1.SelectedIndex = 0
        rooms.Button2.PerformClick()
        Assert.Equal({"LAB,"}, rooms.ListBox1.Items.Cast(Of String))
        Assert.Equal("LAB,", Read("Globals", "Rooms.txt"))
    End Sub

    <Fact>
    Public Sub Subjects_adds_changes_and_removes_in_file_order()
        TestEnv.Fresh()
        Directory.CreateDirectory(TestEnv.Work("Globals"))
        Dim subjects = F.Tsubjects
        subjects.Show()
        ' The third entry repeats ENG and is refused, so the file keeps one line per code.
        For Each s In {"MAT,MA,Maths", "ENG,EN,English", "ENG,EN,Again"}
            Dim f = s.Split(","c)
            subjects.TextBox1.Text = f(0)
            subjects.TextBox2.Text = f(1)
            subjects.TextBox3.Text = f(2)
            subjects.Button1.PerformClick()
        Next
        Assert.Contains("The subject ENG is already on the list.", Dialogs.Seen)
        ' Selecting an item fills the text boxes, and Button1 then updates that subject.
        subjects.ListView1.Items(0).Selected = True
        Assert.Equal("MAT", subjects.TextBox1.Text)
        subjects.TextBox3.Text = "Mathematics"
        subjects.Button1.PerformClick()
        Assert.Equal("MAT,MA,Mathematics|ENG,EN,English", Read("Globals", "Subject.txt"))
        subjects.ListView1.Items(1).Selected = True
        subjects.Button2.PerformClick()
        Assert.Equal("MAT,MA,Mathematics", Read("Globals", "Subject.txt"))
        ' The list shows each subject's full name, the third field.
        Assert.Equal("Mathematics", subjects.ListView1.Items(0).Text)
    End Sub

    <Fact>
    Public Sub Forms_are_added_moved_and_removed_with_the_trailing_comma()
        TestEnv.Fresh()
        Directory.CreateDirectory(TestEnv.Work("Globals"))
        F.TForms.Show()
        ' "7A" is a repeat and "9 C" has a space, so these two are refused, which is the 2
        ' messages counted below.
        For Each name In {"7A", "8A", "7B", "7A", "9 C"}
            F.TForms.TextBox1.Text = name
            F.TForms.Button1.PerformClick()
        Next
        Assert.Equal(2, Dialogs.Seen.Count)
        Assert.Equal("7A,8A,7B,", Read("Globals", "Forms.txt"))
        F.TForms.ListBox1.SelectedItem = "7B"
        ' Button3 moves 7B up one place, from third to second.
        F.TForms.Button3.PerformClick()
        Assert.Equal("7A,7B,8A,", Read("Globals", "Forms.txt"))
        F.TForms.ListBox1.SelectedItem = "7A"
        F.TForms.Button2.PerformClick()
        Assert.Equal("7B,8A,", Read("Globals", "Forms.txt"))
        Assert.Equal({"7B", "8A"}, F.TForms.ListBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub Blocks_are_saved_shown_replaced_and_deleted()
        TestEnv.Fresh()
        Sample()
        ' A blank last line in the subject file lists no empty subjects in a block.
        System.IO.File.AppendAllText(TestEnv.Work("Globals", "Subject.txt"), vbCrLf)
        timetableselected = "T1"
        F.TBlocks.Show()
        F.TBlocks.ComboBox1.Text = "BLK1"
        F.TBlocks.Button1.PerformClick()
        ' A block with no form and no subject is refused.
        Assert.Contains("Please put at least one form and one subject in the block.", Dialogs.Seen)
        F.TBlocks.TextBox1.Text = "Option block"
        F.TBlocks.NumericUpDown1.Value = 3
        DoubleClick(F.TBlocks.ListBox1, "7A")
        DoubleClick(F.TBlocks.ListBox1, "7B")
        Dim mat = F.TBlocks.ListBox3.Items.Cast(Of ListItemWithData).First(Function(i) i.Display = "MAT")
        ' The same subject can be added twice, and both copies are saved.
        DoubleClick(F.TBlocks.ListBox3, mat)
        DoubleClick(F.TBlocks.ListBox3, mat)
        F.TBlocks.Button1.PerformClick()
        ' Each line holds code, name, number, then the forms, then the subjects.
        Assert.Equal("BLK1,Option block,3,7A,7B,MAT,MAT", Read("T1", "Blocks.txt"))
        F.TBlocks.ComboBox1.SelectedItem = "BLK1"
        Assert.Equal({"7A", "7B"}, F.TBlocks.ListBox2.Items.Cast(Of String))
        Assert.Equal({"MAT", "MAT"}, F.TBlocks.ListBox4.Items.Cast(Of String))
        F.TBlocks.NumericUpDown1.Value = 4
        ' Double-clicking in ListBox4 removes one MAT and leaves the other.
        DoubleClick(F.TBlocks.ListBox4, "MAT")
        F.TBlocks.Button1.PerformClick()
        Assert.Equal("BLK1,Option block,4,7A,7B,MAT", Read("T1", "Blocks.txt"))
        ' Saving BLK1 again replaces its line, so the code is listed once.
        Assert.Equal({"BLK1"}, F.TBlocks.ComboBox1.Items.Cast(Of String))
        F.TBlocks.ComboBox1.SelectedItem = "BLK1"
        F.TBlocks.Button2.PerformClick()
        Assert.Equal("", Read("T1", "Blocks.txt"))
        Assert.Equal(0, F.TBlocks.ComboBox1.Items.Count)
    End Sub

    <Fact>
    Public Sub Days_are_saved_as_19_fields_with_teaching_minutes_per_cycle()
        TestEnv.Fresh()
        Sample()
        ' Without Init.txt, the form opens empty and all its values come from the fields set here.
        System.IO.File.Delete(TestEnv.Work("T1", "Init.txt"))
        timetableselected = "T1"
        F.InitialSetup.Show()
        F.InitialSetup.TextBox3.Text = "6"
        F.InitialSetup.TextBox2.Text = "8:30"
        F.InitialSetup.CheckBox6.Checked = True
        F.InitialSetup.TextBox12.Text = "Monday"
        F.InitialSetup.Button1.PerformClick()
        ' "Monday" in TextBox12 repeats an earlier day, so saving is refused.
        Assert.Contains("Day names must differ", Dialogs.Seen(0))
        F.InitialSetup.TextBox10.Text = "Saturday"
        F.InitialSetup.TextBox12.Text = "MondayB"
        F.InitialSetup.Button1.PerformClick()
        Dim fields = Read("T1", "Init.txt").Split(","c)
        Assert.Equal(19, fields.Length)
        ' Seven day names are filled (five weekdays, Saturday and MondayB), so field 0 is 7. Empty
        ' name slots stay as blank fields.
        Assert.Equal("7,6,0,Monday,Tuesday,Wednesday,Thursday,Friday,Saturday,,MondayB", String.Join(",", fields.Take(11)))
        Assert.Equal("8:30", fields(17))
        ' The 150 teaching minutes a day from Times.txt, times 7 days, gives 1050.
        Assert.Equal((150 * 7).ToString, fields(18))
        F.InitialSetup.Close()
        F.InitialSetup.Show()
        Assert.Equal("7", F.InitialSetup.TextBox1.Text)
        ' Reopening reads Init.txt back, and the Saturday box is enabled again by its checkbox.
        Assert.True(F.InitialSetup.CheckBox6.Checked And F.InitialSetup.TextBox10.Enabled)
        Assert.Equal("MondayB", F.InitialSetup.TextBox12.Text)
    End Sub

    <Fact>
    Public Sub Time_slots_are_loaded_saved_and_kept_in_init_field_18()
        TestEnv.Fresh()
        Sample()
        timetableselected = "T1"
        F.TimeSlots.Show()
        Dim grid = F.TimeSlots.Ttimes
        ' The grid has 16 rows, four of them filled from Times.txt.
        Assert.Equal(16, grid.RowCount)
        Assert.Equal("10:25", grid.Item(0, 2).Value)
        ' 3 teaching rows of 50 make 150 a day, and over the 5 days in Init.txt that is 750.
        Assert.Equal("Teaching minutes per day: 150   per cycle: 750", F.TimeSlots.Label1.Text)
        grid.Item(0, 4).Value = "11:35"
        grid.Item(1, 4).Value = "40"
        ' True marks the new row as teaching, so it is saved with T.
        grid.Item(2, 4).Value = True
        F.TimeSlots.Button1.PerformClick()
        Assert.Equal("8:45 T 50|9:35 T 50|10:25 N 20|10:45 T 50|11:35 T 40|", Read("T1", "Times.txt"))
        ' Only the N row goes to YardTimes.txt, as its start time and minutes.
        Assert.Equal("10:25 20|", Read("T1", "YardTimes.txt"))
        ' 150 + 40 = 190 a day, times 5 days, gives 950 in field 18.
        Assert.EndsWith(",8:30,950", Read("T1", "Init.txt"))
        grid.Item(1, 4).Value = "forty"
        F.TimeSlots.Button1.PerformClick()
        ' The message numbers rows from 1, so grid row 4 is reported as Row 5.
        Assert.Contains("Row 5: the time must have no spaces and the minutes must be a whole number.", Dialogs.Seen)
        ' A row with a blank time is dropped on saving, and the total goes back to 750.
        grid.Item(0, 4).Value = ""
        grid.Item(1, 4).Value = "40"
        F.TimeSlots.Button1.PerformClick()
        Assert.Equal("8:45 T 50|9:35 T 50|10:25 N 20|10:45 T 50|", Read("T1", "Times.txt"))
        Assert.EndsWith(",8:30,750", Read("T1", "Init.txt"))
    End Sub

    <Fact>
    Public Sub Tools_start_with_none_chosen_and_classes_saves_only_the_allotment()
        TestEnv.Fresh()
        Sample()
        timetableselected = "Current" ' as a Daily organiser session leaves it
        Dim tools = F.TimeTablerTools
        tools.Show()
        tools.Button12.PerformClick()
        ' Showing the tools form does not keep the "Current" selection, so Button12 asks for a
        ' timetable.
        Assert.Contains("Please select a timetable first.", Dialogs.Seen)
        tools.ListBox1.SelectedItem = "T1"
        tools.Button12.PerformClick()
        Dim c = F.TClasses
        c.ListBox1.SelectedItem = "7A"
        ' OnClick is raised by reflection so the list's click handler loads form 7A.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c.ListBox1, {EventArgs.Empty})
        For Each lesson In {"MAT 5", "ENG 4", "SCI 2"}
            c.ListBox2.SelectedItem = c.ListBox2.Items.Cast(Of ListItemWithData).First(Function(i) i.Display = lesson.Split(" "c)(0))
            c.NumericUpDown1.Value = CInt(lesson.Split(" "c)(1))
            ' Each press adds a line such as "MAT 5" from the selected subject and the count.
            c.Button6.PerformClick()
        Next
        ' Deleting one line takes its lessons off the totals.
        c.ListBox4.SelectedItem = "SCI 2"
        c.Button3.PerformClick()
        ' After SCI 2 is removed, MAT 5 plus ENG 4 gives 9.
        Assert.Equal({"9", "9", "15"}, {c.Label9.Text, c.Label8.Text, c.Label13.Text})
        c.Button1.PerformClick()
        ' Saved as the form, its lesson total, then each lesson. Only the allotment shown on the
        ' form is written.
        Assert.Equal("7A,9,MAT 5,ENG 4", Read("T1", "Classes.txt"))
    End Sub

    <Fact>
    Public Sub Forms_copy_for_staff_puts_the_current_forms_into_the_timetable()
        TestEnv.Fresh()
        Sample()
        Dim tools = F.TimeTablerTools
        tools.Show()
        tools.ListBox1.SelectedItem = "T1"
        tools.Button6.PerformClick()
        tools.Button11.PerformClick()
        ' TForms.Button6 copies the global Forms.txt into the selected timetable's folder.
        F.TForms.Button6.PerformClick()
        Assert.Equal("7A,7B,8A,", Read("T1", "Forms.txt"))
        ' A second copy overwrites the first.
        F.TForms.Button6.PerformClick()
        ' The second copy rewrites the file, so the line is not doubled.
        Assert.Equal("7A,7B,8A,", Read("T1", "Forms.txt"))
    End Sub
End Class
