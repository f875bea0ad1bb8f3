''' <summary>
''' Tests the timetable file actions on a small two-day timetable, T1. The areas covered are the
''' analyser's settings text, teacher allotments and Teacherallot.txt, the rewrite of
''' TimetabledBlocks.txt and its readers, and the unavailability records kept in Unavailable.txt and
''' shown in Staffttable and TformTT. Fixture writes the Globals lists and T1's files, then points
''' FileAction.timetableselected at T1; most tests then open Maintt on that data. Some tests set
''' shared FileAction fields (selrow, formselected, currentteacher, generalflag) before showing the
''' forms that read them, and set generalflag back to 0 at their end. Forms are default instances,
''' so tests dispose TformTT and TTblocktabler to get fresh ones.
''' </summary>
Public Class FileAction2Tests
    Private Shared ReadOnly Property F As Global.InClass.My.MyProject.MyForms
        Get
            Return Global.InClass.My.MyProject.Forms
        End Get
    End Property

    ' Main grid from this data: columns 1-2 Monday 8:45 / 9:35, 3-4 Tuesday; rows 2 7A, 3 7B.
    Private Shared Sub Fixture(Optional times As String = "8:45 T 50|9:35 T 50|")
        Directory.CreateDirectory(TestEnv.Work("Globals"))
        Directory.CreateDirectory(TestEnv.Work("T1"))
        File.WriteAllText(TestEnv.Work("Globals", "Forms.txt"), "7A,7B")
        ' JS's percentage is "x"; the allotment test expects 100 for JS, as for AB.
        File.WriteAllLines(TestEnv.Work("Globals", "Staff.txt"), {"Brown,Anna,AB,100,ENG", "Davis,Carl,CD,80,SCI", "Smith,John,JS,x,MAT"})
        File.WriteAllLines(TestEnv.Work("Globals", "Rooms.txt"), {"R01,Room 1", "R02,Room 2"})
        File.WriteAllLines(TestEnv.Work("T1", "Init.txt"), {"2,6,1500,Monday,Tuesday,,,,,,,,,,,,,8:30,1000"})
        File.WriteAllText(TestEnv.Work("T1", "Times.txt"), times)
        File.WriteAllLines(TestEnv.Work("T1", "TimeTable2.txt"), {"2,1,MAT R01 AB", "3,2,SCI R02 CD",
            "2,3,*BLK1|MAT R01 JS|ENG R02 AB|", "3,3,*BLK1|MAT R01 JS|ENG R02 AB|", "2,4,*BLK2|SCI R01 CD|"})
        FileAction.timetableselected = "T1"
    End Sub

    Private Shared Function Allot(code As String, pct As String, max As String, committed As String) As String
        ' Fixed widths of 9, 13 and 19 characters for the code, the percentage and the maximum,
        ' followed by the committed minutes.
        Return code.PadRight(9) & pct.PadRight(13) & max.PadRight(19) & committed
    End Function

    <Fact>
    Public Sub Analyser_shows_settings_and_teaching_slots_per_day()
        TestEnv.Fresh()
        Fixture("8:45 T 50|9:35 T 50|10:25 N 20|10:45 T 50|")
        F.Analyser.Show()
        Dim text As String = F.Analyser.TextBox1.Text
        Assert.Contains(String.Format("{0,-40}{1,5}", "School starts at:", "8:30"), text)
        Assert.Contains(String.Format("{0,-40}{1,5}", "Number of lessons per day:", 3), text)
        ' Days × lessons per day × forms = 2 × 3 × 2 = 12; 10:25 is marked N, so only three of the
        ' four slots are lessons.
        Assert.Contains(String.Format("{0,-40}{1,5}", "Number of lessons to cover:", 2 * 3 * 2), text)
        Assert.Contains(String.Format("{0,-40}{1,7}", "Teaching times in minutes per teacher (100%):", "1000"), text)
        Assert.Empty(Dialogs.Seen)
    End Sub

    <Fact>
    Public Sub Allotments_list_every_teacher_and_keep_Teacherallot()
        TestEnv.Fresh()
        Fixture()
        F.Maintt.Show()
        F.Maintt.Button8.PerformClick()
        ' The maximum is the percentage of Init's 1000 (CD at 80% gets 800). Committed minutes
        ' count 50 per slot taught: AB has columns 1 and 3 (100), CD columns 2 and 4 (100), and JS
        ' only column 3 (50).
        Dim expected = {Allot("AB", "100", "1000", "100"), Allot("CD", "80", "800", "100"), Allot("JS", "100", "1000", "50")}
        Assert.Equal(expected, F.Allotmentform.ListBox1.Items.Cast(Of String)())
        Assert.Equal(expected, File.ReadAllLines(TestEnv.Work("T1", "Teacherallot.txt")))
        Assert.Empty(Dialogs.Seen)
    End Sub

    <Fact>
    Public Sub Timetabled_blocks_are_rewritten_from_the_grid_for_the_readers()
        TestEnv.Fresh()
        Fixture()
        ' A stale line that the rewrite must drop.
        File.WriteAllLines(TestEnv.Work("T1", "TimetabledBlocks.txt"), {"*OLD, MAT R09 ZZ"})
        F.Maintt.Show()
        Myfileaction2(0)
        ' Each block is written once, with its lessons after the name, though BLK1 fills two rows.
        Assert.Equal({"*BLK1, MAT R01 JS, ENG R02 AB", "*BLK2, SCI R01 CD"}, File.ReadAllLines(TestEnv.Work("T1", "TimetabledBlocks.txt")))
        Myfileaction(1291)
        Assert.Equal(2, printList.Count)
        F.TformTT.Label3.Text = "*BLK1"
        Myfileaction(2301)
        ' The rooms and teachers of the block named in TformTT.Label3, read from the rewritten
        ' file.
        Assert.Equal({"R01", "R02"}, F.TTblocktabler.ListBox4.Items.Cast(Of String)())
        Assert.Equal({"JS", "AB"}, F.TTblocktabler.ListBox3.Items.Cast(Of String)())
        F.TformTT.Dispose()
        F.TTblocktabler.Dispose()
    End Sub

    <Fact>
    Public Sub Unavailability_saved_in_Staffttable_comes_back_after_reopening()
        TestEnv.Fresh()
        Fixture()
        ' ABC's code starts with AB, so saving AB's records must keep that line.
        File.WriteAllLines(TestEnv.Work("Globals", "Unavailable.txt"), {"CD 1,1,Monday,8:45", "ABC 2,1,Monday,9:35"})
        F.Maintt.Show()
        ' Column 4, row 3 is 7B on Tuesday at 9:35, the slot in which AB is marked unavailable
        ' below.
        F.Maintt.DataGridView1(4, 3).Value = "SCI LAB CD"
        FileAction.selrow = 2
        FileAction.formselected = "7A"
        F.TformTT.Show()
        FileAction.generalflag = 1
        FileAction.currentteacher = "AB"
        F.Staffttable.Show()
        ' Cell (2, 2) of Staffttable is saved below as "AB 2,2,Tuesday,9:35".
        F.Staffttable.DataGridView1.CurrentCell = F.Staffttable.DataGridView1(2, 2)
        ' The time beside the slot is selected too; it stays the time.
        F.Staffttable.DataGridView1(0, 2).Selected = True
        F.Staffttable.Button2.PerformClick()
        F.Staffttable.Button3.PerformClick()
        Assert.Equal({"CD 1,1,Monday,8:45", "ABC 2,1,Monday,9:35", "AB 2,2,Tuesday,9:35"}, File.ReadAllLines(TestEnv.Work("Globals", "Unavailable.txt")))
        ' CD's lesson in room LAB stays although "LAB" holds "AB".
        Assert.Equal("SCI LAB CD", CStr(F.Maintt.DataGridView1(4, 3).Value))
        ' Emptied so that the reopened form reads Unavailable.txt again.
        fileaction2.TempListC.Clear()
        F.Staffttable.Close()
        F.Staffttable.Show()
        Assert.Equal("Unavailable", CStr(F.Staffttable.DataGridView1(2, 2).Value))
        Assert.Equal("7A MAT R01", CStr(F.Staffttable.DataGridView1(1, 1).Value))
        Assert.Equal("", CStr(F.Staffttable.DataGridView1(1, 2).Value))
        ' Marked and saved in the room view before a room is picked: nothing is saved.
        F.Staffttable.Close()
        ' Button3 switches Staffttable to the room view, with no room chosen.
        F.Tformttools.Button3.PerformClick()
        F.Staffttable.DataGridView1.CurrentCell = F.Staffttable.DataGridView1(1, 1)
        F.Staffttable.Button2.PerformClick()
        F.Staffttable.Button3.PerformClick()
        Assert.Equal("MAT R01 AB", CStr(F.Maintt.DataGridView1(1, 2).Value))
        Assert.Equal({"CD 1,1,Monday,8:45", "ABC 2,1,Monday,9:35", "AB 2,2,Tuesday,9:35"}, File.ReadAllLines(TestEnv.Work("Globals", "Unavailable.txt")))
        ' generalflag is shared by every test, so it is set back to 0.
        FileAction.generalflag = 0
    End Sub

    <Fact>
    Public Sub Marking_a_teacher_s_lesson_unavailable_takes_it_from_the_open_form()
        TestEnv.Fresh()
        Fixture()
        F.Maintt.Show()
        FileAction.selrow = 2
        FileAction.formselected = "7A"
        F.TformTT.Show()
        FileAction.generalflag = 1
        FileAction.currentteacher = "AB"
        F.Staffttable.Show()
        F.Staffttable.DataGridView1.CurrentCell = F.Staffttable.DataGridView1(1, 1)
        Assert.Equal("MAT R01 AB", CStr(F.TformTT.DataGridView1(1, 1).Value))
        F.Staffttable.Button2.PerformClick()
        Assert.Equal("", CStr(F.TformTT.DataGridView1(1, 1).Value))
        FileAction.generalflag = 0
    End Sub

    <Fact>
    Public Sub Saving_replaces_only_the_records_of_the_same_id()
        TestEnv.Fresh()
        Directory.CreateDirectory(TestEnv.Work("Globals"))
        ' Includes a blank line and a trailing space; after the save the blank line is gone and
        ' the space is trimmed.
        File.WriteAllLines(TestEnv.Work("Globals", "Unavailable.txt"), {"AB 1,1,Monday,8:45", "ABC 2,2,Tuesday,9:35", "", "CD 1,2,Monday,9:35 "})
        fileaction2.TempListC.Clear()
        fileaction2.TempListC.Add("AB 2,1,Monday,9:35")
        Myfileaction2(17)
        Myfileaction2(18)
        ' Only AB's own records are replaced: ABC's line stays, and the new AB record comes last.
        Assert.Equal({"ABC 2,2,Tuesday,9:35", "CD 1,2,Monday,9:35", "AB 2,1,Monday,9:35"}, fileaction2.TempListC)
    End Sub

    Private Shared Function Marks(grid As DataGridView) As String()
        ' Grid indexing is (column, row), so the first two marks are column 1, rows 1 and 2.
        Return {CStr(grid(1, 1).Value), CStr(grid(1, 2).Value), CStr(grid(2, 1).Value), CStr(grid(2, 2).Value)}
    End Function

    <Fact>
    Public Sub Unavailable_marks_spare_lessons_and_replace_earlier_marks()
        TestEnv.Fresh()
        Directory.CreateDirectory(TestEnv.Work("Globals"))
        ' AB's third record names a cell outside the 3 × 3 grid and must raise no message.
        File.WriteAllLines(TestEnv.Work("Globals", "Unavailable.txt"), {"AB 1,1,Monday,8:45 2,2,Tuesday,9:35 9,9,x,y", "CD 1,2,Monday,9:35", "R01 1,2,Tuesday,8:45"})
        Dim grid As DataGridView = F.TformTT.DataGridView1
        grid.ColumnCount = 3
        grid.RowCount = 3
        For Each row As DataGridViewRow In grid.Rows
            For Each cell As DataGridViewCell In row.Cells
                cell.Value = ""
            Next
        Next
        grid(1, 1).Value = "MAT R01 AB"
        grid(1, 2).Value = "Unavailable"
        FileAction.currentteacher = "AB"
        EnterUnavailable(1, "T")
        ' Cell (1, 1) keeps AB's lesson, the old mark in (1, 2) is cleared, and AB's record for
        ' (2, 2) is marked.
        Assert.Equal({"MAT R01 AB", "", "", "Unavailable"}, Marks(grid))
        FileAction.currentroom = "R01"
        EnterUnavailable(2, "R")
        ' For room R01, AB's mark is cleared and R01's record is marked in column 2, row 1.
        Assert.Equal({"MAT R01 AB", "", "Unavailable", ""}, Marks(grid))
        Assert.Empty(Dialogs.Seen)
        ' Disposed so that the next test gets a fresh default TformTT.
        F.TformTT.Dispose()
    End Sub
End Class
