''' <summary>
''' Every print of the Print menu (PrintingForm, PrintingOptions) and of Analyser on the sample
''' timetable T1: what each page is built from, and the pages printed through a
''' PreviewPrintController (one job goes to the CUPS PDF queue and is read back).
''' </summary>
Public Class PrintTests
    ''' <summary>
    ''' Default instances, so every read of these properties reaches the same form.
    ''' </summary>
    Private ReadOnly Property PF As PrintingForm
        Get
            Return Global.InClass.My.MyProject.Forms.PrintingForm
        End Get
    End Property

    Private ReadOnly Property PO As PrintingOptions
        Get
            Return Global.InClass.My.MyProject.Forms.PrintingOptions
        End Get
    End Property

    ''' <summary>The sample school: Globals lists and timetable T1, opened from the timetabler side.</summary>
    Private Sub Fixture()
        TestEnv.Fresh()
        ' Built from FileAction.mypath, the same IcWork folder the program reads.
        Dim g As String = Path.Combine(FileAction.mypath, "IcWork", "Globals")
        Dim t As String = Path.Combine(FileAction.mypath, "IcWork", "T1")
        Directory.CreateDirectory(g)
        Directory.CreateDirectory(t)
        ' The trailing comma leaves an empty entry; the class list later shows only 7A, 7B and 8A.
        File.WriteAllText(Path.Combine(g, "Forms.txt"), "7A,7B,8A," & vbCrLf)
        File.WriteAllText(Path.Combine(g, "Rooms.txt"), "GYM,Gymnasium" & vbCrLf & "LAB,Science lab" & vbCrLf & "R01,Room 1" & vbCrLf & "R02,Room 2" & vbCrLf & "R03,Room 3" & vbCrLf)
        File.WriteAllText(Path.Combine(g, "Subject.txt"), "ENG,ENGLISH,English" & vbCrLf & "HIS,HUMAN,History" & vbCrLf & "MAT,MATHS,Mathematics" & vbCrLf & "SCI,SCIENCE,Science" & vbCrLf & "STU,STUDY,Study period" & vbCrLf)
        File.WriteAllText(Path.Combine(g, "Staff.txt"), "Brown,Anna,AB,100,ENG,HIS" & vbCrLf & "Davis,Carl,CD,80,SCI" & vbCrLf & "Lee,Kim,KL,50,MAT" & vbCrLf & "Smith,John,JS,80,MAT,ENG" & vbCrLf)
        ' Five days and 1250 teaching minutes at 100%; the allotment test gets 1250 for AB at 100%
        ' and 625 for KL at 50%.
        File.WriteAllText(Path.Combine(t, "Init.txt"), "5,6,1500,Monday,Tuesday,Wednesday,Thursday,Friday,,,,,,,,,,8:30,1250" & vbCrLf)
        ' 10:25 is a non-teaching slot (N), which the class timetable collects in yardstringT.
        File.WriteAllText(Path.Combine(t, "Times.txt"), "8:45 T 50|9:35 T 50|10:25 N 20|10:45 T 50|" & vbCrLf)
        File.WriteAllText(Path.Combine(t, "Classes.txt"), "7A,13,MAT 5,ENG 4,STU 1" & vbCrLf & "7B,9,MAT 5,ENG 4" & vbCrLf)
        File.WriteAllText(Path.Combine(t, "Blocks.txt"), "BLK1,Option block,3,7A,7B,MAT,ENG" & vbCrLf)
        ' Rows 2, 3 and 4 are 7A, 7B and 8A; columns 1 to 4 are Monday's slots and 5 to 8
        ' Tuesday's. "HIS R09 ZZ" names a room and teacher in no list, "MAT R01" has no teacher,
        ' and "Study R02" is a short cell.
        File.WriteAllLines(Path.Combine(t, "TimeTable2.txt"), {"2,1,MAT R01 JS", "3,1,ENG R02 AB", "4,1,SCI R01 CD", "2,2,ENG R02 JS",
            "3,2,MAT R03 JS", "2,5,*BLK1|MAT R01 JS|ENG R02 AB|", "3,5,*BLK1|MAT R01 JS|ENG R02 AB|", "4,5,HIS R03 JS",
            "4,6,HIS R09 ZZ", "2,6,MAT R01", "3,6,Study R02"})
        FileAction.daysincycle = 0
        Dim tools As TimeTablerTools = Global.InClass.My.MyProject.Forms.TimeTablerTools
        tools.Show()
        tools.ListBox1.SelectedItem = "T1"
        ' Opens T1 from TimeTablerTools; the prints below read that timetable.
        tools.Button17.PerformClick()
        ' With the preview box cleared, a job prints straight through the document's controller.
        PF.CheckBox1.Checked = False
        ' Pages are drawn to images, and nothing reaches a printer.
        PF.PrintDocument1.PrintController = New PreviewPrintController()
    End Sub

    ''' <summary>Runs a print job and gives the pages it drew; the program reports no error.</summary>
    Private Function Pages(doc As PrintDocument, job As Action) As Integer
        ' The counting handler is attached only for this job, so pages of other jobs are not
        ' counted. DoEvents lets pending messages run before the check, such as the Dialogs timer
        ' that answers message boxes.
        Dim n As Integer = 0
        Dim count As PrintPageEventHandler = Sub(s, e) n += 1
        AddHandler doc.PrintPage, count
        job()
        Application.DoEvents()
        RemoveHandler doc.PrintPage, count
        Assert.DoesNotContain(Dialogs.Seen, Function(m) m.StartsWith("Line:"))
        Return n
    End Function

    ''' <summary>Closes the next print preview once it has drawn its pages.</summary>
    Private Sub ClosePreviewSoon()
        ' A Windows Forms timer, so Tick runs on the UI thread while the preview dialog pumps
        ' messages. It waits for more than 10 ticks (over a second) so the pages are drawn, and it
        ' keeps ticking until a preview appears.
        Dim ticks As Integer = 0
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    ticks += 1
                                    Dim dlg = Application.OpenForms.OfType(Of PrintPreviewDialog)().FirstOrDefault()
                                    If dlg IsNot Nothing AndAlso ticks > 10 Then
                                        closer.Stop()
                                        dlg.Close()
                                    End If
                                End Sub
        closer.Start()
    End Sub

    ''' <summary>Runs a print job through the printing controller and gives the text of the PDF the CUPS queue wrote.</summary>
    Private Function Printed(job As Action) As String
        ' This controller stays set for the rest of the test; Fixture sets the preview controller
        ' again. The start time is taken one second back so a file stamped within the same second
        ' still counts.
        PF.PrintDocument1.PrintController = New StandardPrintController()
        Dim since As DateTime = DateTime.Now.AddSeconds(-1)
        ' The two folders where a CUPS PDF queue writes its files, searched with their subfolders.
        Dim folders = {Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"), "/var/spool/cups-pdf"}
        job()
        Dim pdf As FileInfo = Nothing
        ' Up to 100 tries, 300 ms apart (about 30 seconds); the newest PDF written since the job
        ' started is taken.
        For wait As Integer = 1 To 100
            pdf = folders.Where(Function(d) Directory.Exists(d)).SelectMany(Function(d) New DirectoryInfo(d).GetFiles("*.pdf", SearchOption.AllDirectories)).
                Where(Function(f) f.LastWriteTime >= since).OrderByDescending(Function(f) f.LastWriteTime).FirstOrDefault()
            If pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(300)
        Next
        Assert.NotNull(pdf)
        ' Gives the queue time to finish writing the file before it is read.
        Threading.Thread.Sleep(500)
        ' -layout keeps each line's columns, and "-" sends the text to standard output, which is
        ' read to the end before WaitForExit so a full pipe cannot block the process.
        Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

    Private Function Column(col As Integer) As String()
        ' Indexing is (column, row); this gives one value per row of the given column.
        Return Enumerable.Range(0, PO.DataGridView1.RowCount).Select(Function(r) CStr(PO.DataGridView1(col, r).Value)).ToArray()
    End Function

    <Fact>
    Public Sub Daily_timetable_shows_the_picked_day_merges_blocks_and_prints()
        Fixture()
        PF.Button1.PerformClick()
        ' Only the five days named in Init.txt are listed.
        Assert.Equal({"Monday", "Tuesday", "Wednesday", "Thursday", "Friday"}, PO.ListBox1.Items.Cast(Of String)())
        PO.ListBox1.SelectedItem = "Tuesday"
        PO.DataGridView1.Refresh()
        ' One label column plus one column for each of the four slots.
        Assert.Equal(5, PO.DataGridView1.ColumnCount)
        Assert.Equal({"Day", "Frm", "7A", "7B", "8A"}, Column(0).Take(5))
        Assert.Equal("8:45 T 50", PO.DataGridView1(1, 1).Value)
        ' In 7A's row, the block is expanded to its lessons, one per line.
        Assert.Equal("*BLK1" & vbCrLf & "MAT R01 JS" & vbCrLf & "ENG R02 AB" & vbCrLf, PO.DataGridView1(1, 2).Value)
        ' 7B's row holds the same block and shows only its name.
        Assert.Equal("*BLK1", PO.DataGridView1(1, 3).Value)
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PO.Button1.PerformClick()))
        Assert.Equal("Tuesday", FileAction.dayToPrint)
        ' The next list print starts at page 1.
        Assert.Equal(1, GetType(PrintingForm).GetField("PageNumber", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(PF))
        ' After the print every day of the main grid is shown again.
        Assert.True(Global.InClass.My.MyProject.Forms.Maintt.DataGridView1.Columns.Cast(Of DataGridViewColumn)().All(Function(c) c.Visible))
    End Sub

    <Fact>
    Public Sub Staff_by_day_lists_busy_or_free_teachers_per_slot()
        Fixture()
        PF.Button2.PerformClick()
        PO.ListBox1.SelectedItem = "Monday"
        Assert.Equal({"8:45 T 50", "9:35 T 50", "10:25 N 20", "10:45 T 50"}, Enumerable.Range(1, 4).Select(Function(c) CStr(PO.DataGridView1(c, 1).Value)))
        ' Codes in code order, each followed by a space. Monday 8:45 has JS (7A), AB (7B) and CD
        ' (8A); at 9:35 JS teaches both 7A and 7B and is listed once; nothing is taught at 10:25
        ' or 10:45.
        Assert.Equal({"AB CD JS ", "JS ", "", ""}, Enumerable.Range(1, 4).Select(Function(c) GetTeacher(c)))
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PO.Button1.PerformClick()))
        PO.RadioButton2.Checked = True
        ' Free teachers are the others in Staff.txt: KL alone at 8:45; AB, CD and KL at 9:35; all
        ' four in the last two slots.
        Assert.Equal({"KL ", "AB CD KL ", "AB CD JS KL ", "AB CD JS KL "}, Enumerable.Range(1, 4).Select(Function(c) GetTeacher(c)))
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PO.Button1.PerformClick()))
        ' A day that fills a page prints every line on the paper: each of 400 teachers is free in all 4 slots.
        Dim staff = Enumerable.Range(1, 400).Select(Function(n) "T" & n.ToString("000")).ToArray()
        ' Staff.txt is replaced after the day was picked; the count below shows that the print
        ' reads the new list.
        File.WriteAllLines(Path.Combine(FileAction.mypath, "IcWork", "Globals", "Staff.txt"), staff.Select(Function(t) "Name,First," & t & ",80,MAT"))
        Dim text As String = Printed(Sub() PO.Button1.PerformClick())
        ' 400 teachers free in 4 slots give 1600 codes in the text.
        Assert.Equal(staff.Length * 4, text.Split().Count(Function(w) staff.Contains(w)))
    End Sub

    <Fact>
    Public Sub Rooms_by_day_lists_taken_or_free_rooms_and_reads_short_cells()
        Fixture()
        PF.Button3.PerformClick()
        PO.ListBox1.SelectedItem = "Monday"
        ' Monday 8:45 uses R01 twice (7A and 8A) plus R02; 9:35 uses R02 and R03.
        Assert.Equal({"R01 R02 ", "R02 R03 ", "", ""}, Enumerable.Range(1, 4).Select(Function(c) GetRooms(c)))
        PO.RadioButton2.Checked = True
        ' Free rooms are the Rooms.txt entries not in use, GYM and LAB in every slot.
        Assert.Equal({"GYM LAB R03 ", "GYM LAB R01 ", "GYM LAB R01 R02 R03 ", "GYM LAB R01 R02 R03 "}, Enumerable.Range(1, 4).Select(Function(c) GetRooms(c)))
        ' Tuesday holds a block, a room-only lesson (MAT R01) and a study period (Study R02).
        PO.RadioButton1.Checked = True
        PO.ListBox1.SelectedItem = "Tuesday"
        PO.DataGridView1.Refresh()
        ' Tuesday 8:45 has the block's R01 and R02 plus 8A's R03. At 9:35 the two short cells give
        ' R01 and R02, and R09, absent from Rooms.txt, is left out.
        Assert.Equal({"R01 R02 R03 ", "R01 R02 "}, Enumerable.Range(1, 2).Select(Function(c) GetRooms(c)))
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PO.Button1.PerformClick()))
    End Sub

    ''' <summary>The roster grid is the documented YardDutyCover shape: row 0 days, row 1 slots.</summary>
    <Fact>
    Public Sub Yard_duty_prints_one_day_or_every_day()
        Fixture()
        PF.Button4.PerformClick()
        Dim yard As DataGridView = Global.InClass.My.MyProject.Forms.YardDutyCover.DataGridView1
        ' Built by hand: three columns and three rows, with days in row 0 and slots in row 1.
        yard.Columns.Clear()
        yard.ColumnCount = 3
        yard.Rows.Add("Day", "Monday", "Tuesday")
        yard.Rows.Add("Slot", "10:25 20", "10:25 20")
        yard.Rows.Add("Duty", "JS", "KL")
        PO.ListBox1.SelectedItem = "Tuesday"
        ' Picking a day keeps only the label column and that day's column.
        Assert.Equal(2, PO.DataGridView1.ColumnCount)
        Assert.Equal({"Day", "Slot", "Duty"}, Column(0).Take(3))
        Assert.Equal({"Tuesday", "10:25 20", "KL"}, Column(1).Take(3))
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PO.Button1.PerformClick()))
        ' All days: each day of the list prints the whole roster.
        PO.Show()
        ' No day is picked, so RadioButton4 prints every day.
        PO.ListBox1.SelectedIndex = -1
        ' One page for each of the five days, each page printing the whole roster.
        Assert.Equal(5, Pages(PF.PrintDocument1, Sub() PO.RadioButton4.PerformClick()))
        ' Afterwards the grid has all three columns again.
        Assert.Equal(3, PO.DataGridView1.ColumnCount)
    End Sub

    <Fact>
    Public Sub Class_timetable_lays_out_days_and_every_slot_for_the_class()
        Fixture()
        PF.Button6.PerformClick()
        Assert.Equal({"7A", "7B", "8A"}, PO.ListBox1.Items.Cast(Of String)())
        ' The class print collects the non-teaching slots.
        Assert.Equal({"10:25 N 20"}, yardstringT)
        Assert.Equal({"7A", "8:45 T 50", "9:35 T 50", "10:25 N 20", "10:45 T 50"}, Column(0).Take(5))
        Assert.Equal({"Monday", "MAT R01 JS", "ENG R02 JS"}, Column(1).Take(3))
        ' The block cell keeps its raw text, and the 9:35 cell is the teacher-less MAT R01.
        Assert.Equal({"Tuesday", "*BLK1|MAT R01 JS|ENG R02 AB|", "MAT R01"}, Column(2).Take(3))
        ' Each day is one column, so the fifth day is in column 5.
        Assert.Equal("Friday", PO.DataGridView1(5, 0).Value)
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PO.Button1.PerformClick()))
        ' On A5 the days run over two pages; the next print starts at page 1.
        PF.PrintDocument1.DefaultPageSettings.PaperSize = PF.PrintDocument1.PrinterSettings.PaperSizes.Cast(Of PaperSize)().First(Function(p) p.PaperName = "A5")
        Assert.Equal(2, Pages(PF.PrintDocument1, Sub() PO.Button1.PerformClick()))
        Assert.Equal(1, GetType(PrintingForm).GetField("PageNumber", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(PF))
    End Sub

    <Fact>
    Public Sub Staff_timetable_shows_form_subject_room_and_all_staff_print_each()
        Fixture()
        PF.Button7.PerformClick()
        Assert.Equal(4, PO.ListBox1.Items.Count)
        ' Staff entries begin with a space, so FindString looks for " JS".
        PO.ListBox1.SelectedIndex = PO.ListBox1.FindString(" JS")
        Assert.Equal({" JS", "8:45 T 50", "9:35 T 50", "10:25 N 20", "10:45 T 50"}, Column(0).Take(5))
        Assert.Equal({"Monday", "7A MAT R01", "7B MAT R03", "", ""}, Column(1).Take(5))
        ' Tuesday 8:45 shows 8A's HIS lesson, which names JS in the same slot as the block.
        Assert.Equal("8A HIS R03", PO.DataGridView1(2, 1).Value)
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PO.Button1.PerformClick()))
        PO.Show()
        ' One page for each of the four teachers.
        Assert.Equal(4, Pages(PF.PrintDocument1, Sub() PO.RadioButton4.PerformClick()))
        ' A teacher whose code is part of another's (J, JS) has none of the other's lessons.
        File.AppendAllText(Path.Combine(FileAction.mypath, "IcWork", "Globals", "Staff.txt"), "Jones,Jo,J,50,HIS" & vbCrLf)
        PO.Button2.PerformClick()
        ' Reopened so that Staff.txt, now including J, is read again.
        PF.Button7.PerformClick()
        PO.ListBox1.SelectedItem = " J"
        Assert.Equal({"Monday", "", "", "", ""}, Column(1).Take(5))
        Assert.Equal({"Tuesday", "", "", "", ""}, Column(2).Take(5))
    End Sub

    <Fact>
    Public Sub Room_timetable_shows_form_subject_teacher()
        Fixture()
        PF.Button8.PerformClick()
        Assert.Equal({"GYM", "LAB", "R01", "R02", "R03"}, PO.ListBox1.Items.Cast(Of String)())
        PO.ListBox1.SelectedItem = "R01"
        ' The corner cell is empty, and the slot names follow it.
        Assert.Equal({"", "8:45 T 50", "9:35 T 50", "10:25 N 20", "10:45 T 50"}, Column(0).Take(5))
        ' Both 7A and 8A use R01 on Monday at 8:45; the cell shows 8A's lesson.
        Assert.Equal({"Monday", "8A SCI CD", ""}, Column(1).Take(3))
        ' Tuesday 8:45 is the block's MAT R01 with JS, shown for 7B; 9:35 is the teacher-less
        ' lesson.
        Assert.Equal({"Tuesday", "7B MAT JS", "7A MAT"}, Column(2).Take(3))
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PO.Button1.PerformClick()))
        ' All rooms prints each room; OK then prints the one selected and each room once more.
        PO.Show()
        Assert.Equal(5, Pages(PF.PrintDocument1, Sub() PO.RadioButton4.PerformClick()))
        Dim printed As New List(Of String)
        ' Records the room being printed on each page; this handler stays attached for the rest of
        ' the test.
        Dim room As PrintPageEventHandler = Sub(s, e) printed.Add(currentroom)
        AddHandler PF.PrintDocument1.PrintPage, room
        Pages(PF.PrintDocument1, Sub() PO.Button1.PerformClick())
        Assert.Equal({"R03", "GYM", "LAB", "R01", "R02", "R03"}, printed)
        ' A room whose code starts another's (R0, R01) has none of the other's lessons.
        File.AppendAllText(Path.Combine(FileAction.mypath, "IcWork", "Globals", "Rooms.txt"), "R0,Room 0" & vbCrLf)
        PF.Button8.PerformClick()
        PO.ListBox1.SelectedItem = "R0"
        Assert.Equal({"Monday", "", ""}, Column(1).Take(3))
        Assert.Equal({"Tuesday", "", ""}, Column(2).Take(3))
    End Sub

    <Fact>
    Public Sub Lists_print_their_heading_and_lines()
        Fixture()
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PF.Button9.PerformClick()))
        ' mytxt holds the heading that the list page prints.
        Assert.Equal("Teachers on list 4", mytxt)
        ' Number, code, surname and first name are padded to fixed widths, followed by the
        ' remaining Staff.txt fields joined with commas.
        Assert.Equal("1    AB  Brown      Anna           100,ENG,HIS,", printListstaff(0))
        Assert.Equal("4    JS  Smith      John           80,MAT,ENG,", printListstaff(3))
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PF.Button10.PerformClick()))
        Assert.Equal("Rooms on list 5:  ", mytxt)
        Assert.Equal({"1    GYM    Gymnasium", "2    LAB    Science lab", "3    R01    Room 1", "4    R02    Room 2", "5    R03    Room 3"}, printListRooms)
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PF.Button11.PerformClick()))
        Assert.Equal("Subjects on record 5", mytxt)
        Assert.Equal("1    English                            ENG     ENGLISH", printList(0))
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PF.Button14.PerformClick()))
        ' printList holds the lines of Blocks.txt.
        Assert.Contains("BLK1,Option block,3,7A,7B,MAT,ENG", printList)
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PF.Button16.PerformClick()))
        Assert.Equal({"7A,13,MAT 5,ENG 4,STU 1", "7B,9,MAT 5,ENG 4"}, printList.Cast(Of String)().Where(Function(l) l.StartsWith("7")))
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PF.Button12.PerformClick()))
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PF.Button20.PerformClick()))
        Assert.Equal("Forms on list 3", mytxt)
        Assert.Equal({"7A", "7B", "8A"}, AllprintForms)
        ' On a landscape page (Page Setup) the page number stands at the page's foot.
        PF.PrintDocument1.DefaultPageSettings.Landscape = True
        ' Printed to the PDF queue so the text of the real page can be checked.
        Assert.Contains("PAGE 1", Printed(Sub() PF.Button11.PerformClick()))
    End Sub

    ''' <summary>The page lists printListstaff, filled by fileaction2 case 12.</summary>
    <Fact>
    Public Sub Teacher_allotment_always_previews_one_line_per_teacher()
        Fixture()
        ClosePreviewSoon()
        Assert.True(Pages(PF.PrintDocument1, Sub() PF.Button18.PerformClick()) >= 1)
        ' The maximum is the percentage of 1250. Committed minutes count 50 per slot taught: JS
        ' has Monday 8:45, Monday 9:35 (two lessons in one slot) and Tuesday 8:45 (block and HIS),
        ' giving 150. AB has 100, CD 50 and KL none, listed in Staff.txt order.
        Assert.Equal({"AB       100          1250               100", "CD       80           1000               50",
                      "KL       50           625                0", "JS       80           1000               150"}, printListstaff)
    End Sub

    ''' <summary>Rests on fileaction2 case 200 (today's changes, written on another branch).</summary>
    <Fact>
    Public Sub Daily_changes_print_today_or_say_there_are_none()
        Fixture()
        FileAction.generalflag = 21
        Pages(PF.PrintDocument1, Sub() PF.Button15.PerformClick())
        ' There is no cover file for today yet.
        Assert.Contains("Today no absences recorded", Dialogs.Seen)
        Dim day As Integer = DateTime.Now.DayOfYear
        Dim dir As String = Path.Combine(FileAction.mypath, "IcWork", "Globals", daylyorg)
        Directory.CreateDirectory(dir)
        Dim covers = {day & " Monday 8:45 JS 7A Covered by:  KL", day & " Monday 9:35 JS 7A Covered by:  CD"}
        ' Today's cover file in the daily folder, named by day of the year.
        File.WriteAllLines(Path.Combine(dir, day & "C.txt"), covers)
        Assert.True(Pages(PF.PrintDocument1, Sub() PF.Button15.PerformClick()) >= 1)
        ' TempListC receives the file's lines in order.
        Assert.Equal(covers, TempListC)
        ' A list longer than a page prints every cover on the paper.
        Dim absent = Enumerable.Range(1, 60).Select(Function(n) "T" & n.ToString("000")).ToArray()
        ' Sixty covers are more than one page holds.
        File.WriteAllLines(Path.Combine(dir, day & "C.txt"), absent.Select(Function(t) day & " Monday 8:45 " & t & " 7A Covered by:  KL"))
        Dim text As String = Printed(Sub() PF.Button15.PerformClick())
        ' Every absent code appears on the paper.
        Assert.Equal(absent, absent.Where(Function(t) text.Contains(t & " 7A")))
        ' The next list print starts at page 1.
        Assert.Equal(1, GetType(PrintingForm).GetField("PageNumber", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(PF))
    End Sub

    ''' <summary>
    ''' On the Current timetable the analysis adds the covers of merge.txt: its lines (Mymerge 10),
    ''' the covers per teacher (30) and per room (35). The page prints the box's text.
    ''' </summary>
    <Fact>
    Public Sub Analyser_shows_the_covers_of_the_current_timetable_and_previews_them()
        Fixture()
        Dim work As String = Path.Combine(FileAction.mypath, "IcWork")
        Directory.CreateDirectory(Path.Combine(work, "Current"))
        Directory.CreateDirectory(Path.Combine(work, "Globals", daylyorg))
        ' Copies T1 into Current, the timetable whose analysis reads merge.txt.
        For Each f As String In Directory.GetFiles(Path.Combine(work, "T1"))
            File.Copy(f, Path.Combine(work, "Current", Path.GetFileName(f)), True)
        Next
        ' KL covers twice, CD once and room R02 once.
        Dim merge = {"45 Monday 8:45 JS 7A Covered by:  KL", "46 Monday 9:35 JS 7A Covered by:  KL", "46 Monday 9:35 AB 7B Covered by:  CD", "47 Tuesday 8:45 CD 8A Covered by:  R02"}
        File.WriteAllLines(Path.Combine(work, "Globals", daylyorg, "merge.txt"), merge)
        Dim tools As TimeTablerTools = Global.InClass.My.MyProject.Forms.TimeTablerTools
        tools.Show()
        tools.ListBox1.SelectedItem = "Current"
        tools.Button18.PerformClick()
        Dim an As Analyser = Global.InClass.My.MyProject.Forms.Analyser
        Dim lines = an.TextBox1.Lines
        ' The four merge lines follow the line that begins "(Daynumber".
        Assert.Equal(merge, lines.SkipWhile(Function(l) Not l.StartsWith("(Daynumber")).Skip(1).Take(4))
        Assert.Equal({"CD 1 Covered in Total", "KL 2 Covered in Total"}, lines.Where(Function(l) l.EndsWith("Total") AndAlso Not l.Contains(",")))
        ' Room totals show the whole Rooms.txt line, comma included, which tells them apart from
        ' teacher totals.
        Assert.Equal({"R02,Room 2 1 Covered in Total"}, lines.Where(Function(l) l.EndsWith("Total") AndAlso l.Contains(",")))
        ClosePreviewSoon()
        Assert.True(Pages(an.PrintDocument1, Sub() an.Button2.PerformClick()) >= 1)
    End Sub

    ''' <summary>
    ''' A real print: the forms notes list is previewed, then printed with the preview off, which
    ''' goes to the CUPS PDF queue; the PDF is read back.
    ''' </summary>
    <Fact>
    Public Sub Forms_notes_print_to_the_pdf_queue_after_a_preview_with_the_trial_watermark()
        Fixture()
        ' With the box checked, the job opens a preview, which ClosePreviewSoon closes.
        PF.CheckBox1.Checked = True
        ClosePreviewSoon()
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PF.Button20.PerformClick()))
        PF.CheckBox1.Checked = False
        Dim text As String = Printed(Sub() PF.Button20.PerformClick())
        Assert.Contains("Test School : T1 : TimeTabler", text)
        ' -layout keeps the heading and the page number on one line, separated by spaces.
        Assert.Matches("Forms on list 3: +Page: 1", text)
        Assert.Contains("Keep Notes for Forms:", text)
        Assert.Contains("8A", text)
        ' Unlicensed: the watermark ends with the print date.
        Assert.False(IsLicensed())
        Assert.Contains(DateTime.Now.ToString("yyyy-MM-dd"), text)
    End Sub

    ''' <summary>Each preview of one opening of the Print menu draws its pages as a preview, printing nothing.</summary>
    <Fact>
    Public Sub A_second_preview_in_the_same_print_menu_shows_its_pages()
        Fixture()
        Dim previewed As New List(Of Boolean)
        ' Records IsPreview for each page drawn.
        Dim kind As PrintPageEventHandler = Sub(s, e) previewed.Add(PF.PrintDocument1.PrintController.IsPreview)
        AddHandler PF.PrintDocument1.PrintPage, kind
        For n As Integer = 1 To 2
            ClosePreviewSoon()
            PF.Button18.PerformClick()
        Next
        RemoveHandler PF.PrintDocument1.PrintPage, kind
        ' Both jobs drew through a preview controller, the second as well as the first.
        Assert.Equal({True, True}, previewed)
        Assert.Empty(Dialogs.Seen)
    End Sub

    <Fact>
    Public Sub Daily_timetable_prints_every_line_of_a_block_within_its_row()
        Fixture()
        PF.Button1.PerformClick()
        PO.ListBox1.SelectedItem = "Tuesday"
        PO.DataGridView1.Refresh()
        Dim lines As Integer = 0
        ' Runs during the page: MeasureString fits the cell's text into the column width and row
        ' height and sets lines to the number of lines that fit.
        Dim measure As PrintPageEventHandler = Sub(s, e) e.Graphics.MeasureString(CStr(PO.DataGridView1(1, 2).Value), PO.DataGridView1.Font,
            New SizeF(PO.DataGridView1.Columns(1).Width, PO.DataGridView1.Rows(2).Height), StringFormat.GenericDefault, 0, lines)
        AddHandler PF.PrintDocument1.PrintPage, measure
        Assert.Equal(1, Pages(PF.PrintDocument1, Sub() PO.Button1.PerformClick()))
        RemoveHandler PF.PrintDocument1.PrintPage, measure
        ' The block name and its two lessons; the closing line break adds no line.
        Assert.Equal(3, lines)
    End Sub
End Class
