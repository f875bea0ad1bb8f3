''' <summary>
''' The daily organiser: absences recorded in DailyOrg, covered in AllotOrg with a free teacher, a
''' relief teacher or undone, the cover file, history and merge file that come of it.
''' </summary>
Public Class DailyTests
    ''' <summary>
    ''' The program's default form instances: every F.X in these tests is one shared instance, so a
    ''' form opened by one helper is the same one the next helper clicks.
    ''' </summary>
    Private Shared ReadOnly F As Global.InClass.My.MyProject.MyForms = Global.InClass.My.MyProject.Forms
    ''' <summary>
    ''' Read once, when the class is first used, so the day-file names (Doy &amp; "A.txt", Doy &amp;
    ''' "C.txt") and the history position that Flag reads agree within a run.
    ''' </summary>
    Private Shared ReadOnly Doy As Integer = Date.Now.DayOfYear
    Private Shared ReadOnly Days As String() = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DayNames
    ''' <summary>
    ''' DayNames starts with Sunday, as DayOfWeek numbers it, so this is the culture's name for
    ''' today; Init.txt lists the same array, so today is always a teaching day.
    ''' </summary>
    Private Shared ReadOnly Day As String = Days(Date.Now.DayOfWeek)

    ''' <summary>A current timetable of all seven days; today 7A has JS at 8:45 and 9:35, 7B has AB.</summary>
    Private Shared Sub WriteTimetable()
        Directory.CreateDirectory(TestEnv.Work("Globals"))
        Directory.CreateDirectory(TestEnv.Work("Current"))
        File.WriteAllText(TestEnv.Work("Globals", "Forms.txt"), "7A,7B")
        ' The code is the third field and a percentage the fourth; KL and CD teach nothing today,
        ' which makes them the free teachers the cover tests expect.
        File.WriteAllLines(TestEnv.Work("Globals", "Staff.txt"), {"Brown,Anna,AB,100,ENG", "Davis,Carl,CD,80,SCI", "Lee,Kim,KL,50,MAT", "Smith,John,JS,80,MAT"})
        File.WriteAllLines(TestEnv.Work("Globals", "Rooms.txt"), {"R01,Room 1", "R02,Room 2", "R03,Room 3"})
        ' Three leading fields, seven day names and seven empty fields put 8:30 at field 17 and
        ' 1250 at field 18, counting from 0.
        File.WriteAllText(TestEnv.Work("Current", "Init.txt"), "7,6,1500," & String.Join(",", Days) & ",,,,,,,,8:30,1250")
        File.WriteAllText(TestEnv.Work("Current", "Times.txt"), "8:45 T 50|9:35 T 50|")
        ' Each day takes two grid columns, one per slot, with Sunday in columns 1 and 2; on a
        ' Wednesday (DayOfWeek 3) c is 7 for 8:45 and c + 1 is 8 for 9:35.
        Dim c As Integer = 1 + 2 * Date.Now.DayOfWeek
        ' Rows 2 and 3 are 7A and 7B in Forms.txt order, so JS teaches 7A and AB teaches 7B in
        ' both of today's slots.
        File.WriteAllLines(TestEnv.Work("Current", "TimeTable2.txt"), {$"2,{c},MAT R01 JS", $"3,{c},ENG R02 AB", $"2,{c + 1},MAT R01 JS", $"3,{c + 1},ENG R02 AB"})
    End Sub

    ''' <summary>Main window, Daily organiser role, then Daily Changes.</summary>
    Private Shared Function OpenDaily() As DailyOrg
        Dim main = F.InClass
        main.Show()
        main.TextBox1.Text = "Dora"
        main.TextBox2.Text = "pw"
        main.Button2.PerformClick()
        F.dailyorgChoice.Button1.PerformClick()
        Return F.DailyOrg
    End Function

    ''' <summary>
    ''' Periods are chosen by their text: one not in ListBox2 gives IndexOf -1 and SetSelected
    ''' throws. An empty replacement records the absence with no one named.
    ''' </summary>
    Private Shared Sub Record(teacher As String, replacement As String, ParamArray periods As String())
        Dim d = F.DailyOrg
        d.ListBox1.SelectedItem = teacher
        d.ListBox2.ClearSelected()
        For Each p In periods
            d.ListBox2.SetSelected(d.ListBox2.Items.IndexOf(p), True)
        Next
        d.TextBox1.Text = replacement
        d.Button1.PerformClick()
    End Sub

    ''' <summary>DailyOrg's Exit, then Cover Changes.</summary>
    Private Shared Function OpenCover() As AllotOrg
        F.DailyOrg.Button4.PerformClick()
        F.dailyorgChoice.Button2.PerformClick()
        Return F.AllotOrg
    End Function

    ''' <summary>
    ''' Sets the selection first, then raises the protected On* method by reflection so the form's
    ''' event handler runs. The point lies 2 pixels inside the item's rectangle, so a handler that
    ''' finds the item from the point finds the same one.
    ''' </summary>
    Private Shared Sub Mouse(lb As ListBox, handler As String, index As Integer)
        lb.SelectedIndex = index
        Dim r = lb.GetItemRectangle(index)
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lb, {New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0)})
    End Sub

    ''' <summary>
    ''' Button6 fills ListBox3 with the free teachers as history entries ("KL_..."), so a teacher is
    ''' found by code and underscore; a code not listed gives index -1, and GetItemRectangle then
    ''' throws.
    ''' </summary>
    Private Shared Sub Cover(a As AllotOrg, lesson As String, teacher As String)
        Mouse(a.ListBox1, "OnMouseClick", a.ListBox1.Items.IndexOf(lesson))
        a.Button6.PerformClick()
        Mouse(a.ListBox3, "OnMouseDown", a.ListBox3.Items.Cast(Of String).ToList.FindIndex(Function(s) s.StartsWith(teacher & "_")))
    End Sub

    ''' <summary>
    ''' Each history line is the code, an underscore and one character per day of the year; dayNo 0
    ''' means today. For Doy 45, the character read is at index 44. Single throws if the code has no
    ''' line or more than one.
    ''' </summary>
    Private Shared Function Flag(id As String, Optional dayNo As Integer = 0) As Char
        Dim line = File.ReadAllLines(TestEnv.Work("Globals", "CoverHistory.txt")).Single(Function(l) l.StartsWith(id & "_"))
        Return line.Split("_"c)(1)(If(dayNo = 0, Doy, dayNo) - 1)
    End Function

    Private Shared Function DayFile(name As String) As String
        Return TestEnv.Work("Globals", Global.InClass.fileaction2.daylyorg, name)
    End Function

    <Fact>
    Public Sub Absence_recorded_in_DailyOrg_is_a_timeslot_to_cover()
        TestEnv.Fresh()
        WriteTimetable()
        ' Written before DailyOrg opens, so today's unavailability is read together with the
        ' absences.
        File.WriteAllLines(TestEnv.Work("Globals", "Unavailable.txt"), {$"CD 3,2,{Day},9:35"})
        Dim d = OpenDaily()
        Assert.Equal(Day, d.ComboBox1.Text)
        Assert.Equal({"8:45", "9:35"}, d.ListBox2.Items.Cast(Of String))
        Record("JS", "KL", "8:45")
        Record("JS", "", "9:35")
        ' One line per recorded absence, with the replacement after "->" when one was named.
        Assert.Equal({$"{Day} JS 8:45 ->KL", $"{Day} JS 9:35"}, File.ReadAllLines(DayFile(Doy & "A.txt")))
        Assert.Equal({$"{Day} JS 8:45 ->KL", $"{Day} JS 9:35"}, d.ListBox3.Items.Cast(Of String))
        ' ListBox4 lists the absences in comma form, followed by today's unavailability from
        ' Unavailable.txt.
        Assert.Equal({$"{Day},JS,8:45,Absent,KL", $"{Day},JS,9:35,Absent,", $"{Day},9:35,CD,Unavailable"}, d.ListBox4.Items.Cast(Of String))
        Dim a = OpenCover()
        ' KL replaces JS at 8:45, so 9:35 alone is to cover; CD, free then, is unavailable.
        Assert.Equal({$"{Day} 9:35 JS 7A"}, a.ListBox1.Items.Cast(Of String))
        Mouse(a.ListBox1, "OnMouseClick", 0)
        a.Button6.PerformClick()
        ' The first two characters of each entry are the teacher's code.
        Assert.Equal({"KL"}, a.ListBox3.Items.Cast(Of String).Select(Function(s) s.Substring(0, 2)))
        ' Once named to replace AB at 9:35, KL is not free to cover then.
        a.Close()
        ' Back to Daily Changes through the choice form, since AllotOrg was closed.
        F.dailyorgChoice.Button1.PerformClick()
        Record("AB", "KL", "9:35")
        a = OpenCover()
        Mouse(a.ListBox1, "OnMouseClick", 0)
        a.Button6.PerformClick()
        Assert.Empty(a.ListBox3.Items)
    End Sub

    <Fact>
    Public Sub Covering_with_a_free_teacher_writes_cover_file_history_and_merge()
        TestEnv.Fresh()
        WriteTimetable()
        OpenDaily()
        ' JS is absent in both slots but CD only at 8:45, so CD is free again at 9:35.
        Record("JS", "", "8:45", "9:35")
        Record("CD", "", "8:45")
        Dim a = OpenCover()
        Mouse(a.ListBox1, "OnMouseClick", 0)
        a.Button6.PerformClick()
        ' AB teaches 7B then, JS is the lesson's absent teacher and CD, though free, is absent.
        Assert.Equal({"KL"}, a.ListBox3.Items.Cast(Of String).Select(Function(s) s.Substring(0, 2)))
        Cover(a, $"{Day} 8:45 JS 7A", "KL")
        Dim line = $"{Day} 8:45 JS 7A Covered by:  KL"
        Assert.Equal({line}, a.ListBox2.Items.Cast(Of String))
        Assert.Equal({$"{Day} 9:35 JS 7A"}, a.ListBox1.Items.Cast(Of String))
        ' The history mark is set as soon as the cover is picked, before anything is saved.
        Assert.Equal("1"c, Flag("KL"))
        ' Saving writes today's cover file, each line led by the day of the year, and adds the
        ' same line to merge.txt.
        a.Button4.PerformClick()
        Assert.Equal({$"{Doy} {line}"}, File.ReadAllLines(DayFile(Doy & "C.txt")))
        Assert.Equal({$"{Doy} {line}"}, File.ReadAllLines(DayFile("merge.txt")))
        a.Button3.PerformClick()
        Assert.Contains(a.ListBox3.Items.Cast(Of String), Function(s) s.StartsWith("KL_") AndAlso s.EndsWith("1"))
    End Sub

    <Fact>
    Public Sub Undoing_a_saved_cover_keeps_the_others()
        TestEnv.Fresh()
        WriteTimetable()
        OpenDaily()
        Record("JS", "", "8:45", "9:35")
        ' KL covered the same lesson a week ago.
        Dim lastWeek = $"{Doy - 7} {Day} 8:45 JS 7A Covered by:  KL"
        ' An earlier day's cover file; it must survive the undo below and come first in merge.txt.
        File.WriteAllLines(DayFile(Doy - 7 & "C.txt"), {lastWeek})
        Dim a = OpenCover()
        Cover(a, $"{Day} 9:35 JS 7A", "CD")
        ' KL, picked last, is the cover undone below.
        Cover(a, $"{Day} 8:45 JS 7A", "KL")
        a.Button4.PerformClick()
        ' Double-clicking a saved cover undoes it: the lesson returns to ListBox1, KL's mark for
        ' today is cleared, and today's cover file is rewritten without that line.
        Mouse(a.ListBox2, "OnMouseDoubleClick", a.ListBox2.Items.IndexOf($"{Day} 8:45 JS 7A Covered by:  KL"))
        Assert.Equal({$"{Day} 8:45 JS 7A"}, a.ListBox1.Items.Cast(Of String))
        Assert.Equal("0"c, Flag("KL"))
        Assert.Equal("1"c, Flag("CD"))
        Dim kept = $"{Doy} {Day} 9:35 JS 7A Covered by:  CD"
        Assert.Equal({kept}, File.ReadAllLines(DayFile(Doy & "C.txt")))
        Assert.Equal({lastWeek, kept}, File.ReadAllLines(DayFile("merge.txt")))
        ' A room cover flags no one, though KL was the last teacher picked; choosing it merges again.
        Mouse(a.ListBox1, "OnMouseClick", 0)
        ' Button2 lists the rooms in ListBox3 in place of teachers.
        a.Button2.PerformClick()
        Mouse(a.ListBox3, "OnMouseDown", a.ListBox3.Items.IndexOf("R03,Room 3"))
        Assert.Contains($"{Day} 8:45 JS 7A Covered by:  R03", a.ListBox2.Items.Cast(Of String))
        Assert.Equal("0"c, Flag("KL"))
        Assert.Equal({lastWeek, kept}, File.ReadAllLines(DayFile("merge.txt")))
    End Sub

    <Fact>
    Public Sub Relief_teacher_added_then_covers_and_is_undone()
        TestEnv.Fresh()
        WriteTimetable()
        Dim d = OpenDaily()
        Record("JS", "", "8:45")
        ' Button2 opens the relief teacher form from DailyOrg.
        d.Button2.PerformClick()
        Dim r = F.ReliefTeacher
        r.TextBox1.Text = "RE"
        r.Button1.PerformClick()
        ' A two-letter code is refused with a message, and nothing is saved.
        Assert.Contains("A relief teacher needs a code of 3 characters", Dialogs.Seen)
        r.TextBox1.Text = "REL"
        r.TextBox2.Text = "Rita Lane"
        r.Button1.PerformClick()
        Assert.Equal({"REL,Rita Lane"}, File.ReadAllLines(TestEnv.Work("Globals", "Relief.txt")))
        ' Adding a relief teacher also gives it a history line, unmarked for today.
        Assert.Equal("0"c, Flag("REL"))
        Dim a = OpenCover()
        ' Button5 lists the relief teachers from Relief.txt in ListBox4.
        a.Button5.PerformClick()
        Assert.Equal({"REL,Rita Lane"}, a.ListBox4.Items.Cast(Of String))
        Mouse(a.ListBox1, "OnMouseClick", 0)
        ' A press below the entry, with none picked, covers nothing.
        a.ListBox4.ClearSelected()
        ' Called directly rather than through Mouse, so the selection stays empty; the point is 3
        ' pixels above the bottom of the client area, below the one entry.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(a.ListBox4, {New MouseEventArgs(MouseButtons.Left, 1, 5, a.ListBox4.ClientSize.Height - 3, 0)})
        Assert.Empty(a.ListBox2.Items)
        Mouse(a.ListBox4, "OnMouseDown", 0)
        Dim line = $"{Day} 8:45 JS 7A Covered by:  REL"
        Assert.Equal({line}, a.ListBox2.Items.Cast(Of String))
        Assert.Equal("1"c, Flag("REL"))
        a.Button4.PerformClick()
        Assert.Equal({$"{Doy} {line}"}, File.ReadAllLines(DayFile(Doy & "C.txt")))
        ' Undoing the saved relief cover also returns the lesson to the list.
        Mouse(a.ListBox2, "OnMouseDoubleClick", 0)
        Assert.Equal({$"{Day} 8:45 JS 7A"}, a.ListBox1.Items.Cast(Of String))
        a.Button1.PerformClick()
        ' AllotOrg's Button1 leaves the relief form hidden.
        Assert.False(r.Visible)
    End Sub

    <Fact>
    Public Sub Cover_rules_no_data_yet_past_date_and_undo_before_saving()
        TestEnv.Fresh()
        WriteTimetable()
        OpenDaily()
        F.DailyOrg.Button4.PerformClick()
        ' Directory.Delete without the recursive flag needs the folder to be empty, which holds
        ' here because nothing has been recorded yet.
        Directory.Delete(TestEnv.Work("Globals", Global.InClass.fileaction2.daylyorg))
        F.dailyorgChoice.Button2.PerformClick()
        Assert.Contains("No data recorded" & vbCrLf & "Use Daily Changes first!", Dialogs.Seen)
        F.dailyorgChoice.Button1.PerformClick()
        Record("JS", "", "8:45", "9:35")
        ' KL's history line holds no days, so the list shows it ending with the underscore.
        Dim history = TestEnv.Work("Globals", "CoverHistory.txt")
        File.WriteAllLines(history, File.ReadAllLines(history).Select(Function(l) If(l.StartsWith("KL_"), "KL_", l)))
        Dim a = OpenCover()
        ' A past date is refused with a message, and no lessons are listed.
        a.DateTimePicker1.Value = Date.Now.AddDays(-1)
        Assert.Contains("Selected time is in the past" & vbCrLf & "and can't get edited!", Dialogs.Seen)
        Assert.Empty(a.ListBox1.Items)
        a.DateTimePicker1.Value = Date.Now
        Cover(a, $"{Day} 8:45 JS 7A", "KL")
        Cover(a, $"{Day} 9:35 JS 7A", "CD")
        ' Nothing saved yet: undoing one leaves the other. KL's line is warned of, on cover and undo.
        Mouse(a.ListBox2, "OnMouseDoubleClick", 0)
        Assert.Equal(1, a.ListBox2.Items.Count)
        ' One warning when KL was picked and one when the cover was undone.
        Assert.Equal(2, Dialogs.Seen.Where(Function(m) m = "Invalid cover history entry: _").Count)
        ' Undoing before saving writes no cover file.
        Assert.False(File.Exists(DayFile(Doy & "C.txt")))
    End Sub

    <Fact>
    Public Sub Rebuild_history_from_the_daily_side_replays_the_merged_covers()
        TestEnv.Fresh()
        WriteTimetable()
        Dim d = OpenDaily()
        ' History starts with AB alone, so the rebuild must create the other lines.
        File.WriteAllLines(TestEnv.Work("Globals", "CoverHistory.txt"), {"AB_0"})
        File.WriteAllLines(TestEnv.Work("Globals", "Relief.txt"), {"REL,Rita Lane"})
        File.WriteAllLines(DayFile("merge.txt"), {"45 Monday 8:45 JS 7A Covered by:  CD", $"{Doy} {Day} 8:45 JS 7A Covered by:  KL", $"{Doy} {Day} 9:35 JS 7A Covered by:  REL"})
        d.Button3.PerformClick()
        ' Four staff lines plus the line for REL make five.
        Assert.Equal(5, File.ReadAllLines(TestEnv.Work("Globals", "CoverHistory.txt")).Length)
        ' The day-45 cover marks CD at position 45.
        Assert.Equal("1"c, Flag("CD", 45))
        Assert.Equal("1"c, Flag("KL"))
        ' The relief teacher, not in Staff.txt, keeps a history line and the cover.
        Assert.Equal("1"c, Flag("REL"))
    End Sub

    <Fact>
    Public Sub Removing_a_teacher_keeps_the_relief_teacher_and_room_whose_codes_hold_theirs()
        TestEnv.Fresh()
        WriteTimetable()
        ' AB is not timetabled, but the room LAB is; the relief teacher ABE has a history line.
        File.WriteAllLines(TestEnv.Work("Current", "TimeTable2.txt"), {"2,1,MAT R01 JS", "3,1,SCI LAB CD"})
        File.WriteAllText(TestEnv.Work("Globals", "Subject.txt"), "ENG,ENGLISH,English")
        File.WriteAllLines(TestEnv.Work("Globals", "Unavailable.txt"), {$"AB 3,2,{Day},9:35", $"LAB 3,2,{Day},9:35"})
        F.ReliefTeacher.Show()
        F.ReliefTeacher.TextBox1.Text = "ABE"
        F.ReliefTeacher.Button1.PerformClick()
        F.TimeTablerTools.Show()
        F.TimeTablerTools.ListBox1.SelectedItem = "Current"
        F.TStaff.Show()
        F.TStaff.ListBox4.SelectedItem = "AB"
        F.TStaff.Button3.PerformClick()
        Assert.DoesNotContain("Teacher is still timetabled. Please remove from timetable!", Dialogs.Seen)
        ' AB's history line is removed; ABE's stays, though its code starts with AB.
        Assert.Equal({"ABE_", "CD_", "JS_", "KL_"}, File.ReadAllLines(TestEnv.Work("Globals", "CoverHistory.txt")).Select(Function(l) l.Split("_"c)(0) & "_"))
        ' AB's unavailability line is removed while LAB's stays.
        Assert.Equal({$"LAB 3,2,{Day},9:35"}, File.ReadAllLines(TestEnv.Work("Globals", "Unavailable.txt")))
    End Sub
End Class
