''' <summary>
''' The second file module: cases the callers reach through Myfileaction2. Its numbers are its
''' own and mean other things than the same numbers of FileAction.Myfileaction.
''' </summary>
Module fileaction2
    Friend int1 As Integer
    Friend int3 As Integer
    Friend TempListC As New List(Of String)
    Friend allTeachers As New List(Of String)
    Friend AllRooms As New List(Of String)
    Friend AllprintForms As New List(Of String)
    Friend flexflag As Integer = 0
    Friend yardstringT As New List(Of String)
    Friend daylyorg As String = myYear & "DailyOrg"

    Friend Sub Myfileaction2(num As Integer)
        Select Case num
            Case 0
                ' Rewrites the timetable's TimetabledBlocks.txt from the block ("*") cells of the main
                ' grid: the cell "*MAT|Ma R1 AB|En R2 CD|" gives the line "*MAT, Ma R1 AB, En R2 CD",
                ' the layout Myfileaction(23), (2301) and (1291) read. One line per block name.
                If timetableselected = "" OrElse Maintt.DataGridView1.RowCount < 3 OrElse Maintt.DataGridView1.ColumnCount < 2 Then Exit Select
                Dim blockLines As New List(Of String)
                Dim blockNames As New List(Of String)
                For col As Integer = 1 To Maintt.DataGridView1.ColumnCount - 1
                    For row As Integer = 2 To Maintt.DataGridView1.RowCount - 1
                        Dim cellText As String = Trim(CStr(Maintt.DataGridView1(col, row).Value))
                        If Not cellText.StartsWith("*") Then Continue For
                        Dim parts As String() = cellText.Split("|"c)
                        Dim blockName As String = parts(0).Split(" "c)(0)
                        If blockNames.Contains(blockName) Then Continue For
                        blockNames.Add(blockName)
                        blockLines.Add(blockName & String.Concat(parts.Skip(1).Select(Function(x) x.Trim()).Where(Function(x) x <> "").Select(Function(x) ", " & x)))
                    Next
                Next
                File.WriteAllLines(Path.Combine(mypath, constfoldername, timetableselected, "TimetabledBlocks.txt"), blockLines)

            Case 5
                ' One line per Staff.txt teacher: code, percentage, maximum minutes and committed
                ' minutes, also kept sorted in the timetable's Teacherallot.txt.
                allTeachers.Clear()
                Dim staffFile As String = Path.Combine(mypath, constfoldername, "Globals", "Staff.txt")
                If Not File.Exists(staffFile) OrElse Not File.Exists(Path.Combine(mypath, constfoldername, timetableselected, "Init.txt")) Then Exit Select
                ' MaximumTeachingLessons works on currentteacher and shows its figures in the TformTT
                ' and Staffttable labels: each teacher's figures are read from there, and the teacher
                ' and the labels are put back afterwards.
                Dim keepTeacher As String = currentteacher
                Dim keepLabels() As Label = {TformTT.Label14, TformTT.Label11, Staffttable.Label5, Staffttable.Label3}
                Dim keepTexts() As String = keepLabels.Select(Function(l) l.Text).ToArray()
                Dim keepColors() As Color = keepLabels.Select(Function(l) l.BackColor).ToArray()
                For Each line As String In File.ReadAllLines(staffFile)
                    Dim fields As String() = line.Split(","c)
                    If fields.Length < 4 Then Continue For
                    Dim pct As Integer
                    If Not Integer.TryParse(fields(3).Trim(), pct) Then pct = 100
                    currentteacher = fields(2).Trim()
                    TformTT.Label14.Text = ""
                    MaximumTeachingLessons()
                    ' A blank label means the helper stopped on a bad Init.txt, and has said so.
                    If TformTT.Label14.Text = "" Then Exit For
                    allTeachers.Add(currentteacher.PadRight(9) & pct.ToString().PadRight(13) & TformTT.Label14.Text.PadRight(19) & TformTT.Label11.Text)
                Next
                currentteacher = keepTeacher
                For i As Integer = 0 To keepLabels.Length - 1
                    keepLabels(i).Text = keepTexts(i)
                    keepLabels(i).BackColor = keepColors(i)
                Next
                If allTeachers.Count > 0 Then
                    Dim sortedLines As New List(Of String)(allTeachers)
                    sortedLines.Sort()
                    File.WriteAllLines(Path.Combine(mypath, constfoldername, timetableselected, "Teacherallot.txt"), sortedLines)
                End If

            Case 12
                ' The teacher allotment lines of case 5 for printing; without a built main grid, the
                ' lines last kept in Teacherallot.txt.
                printListstaff.Clear()
                If Maintt.DataGridView1.RowCount > 2 Then
                    Myfileaction2(5)
                    printListstaff.AddRange(allTeachers)
                Else
                    Dim allotFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Teacherallot.txt")
                    If File.Exists(allotFile) Then printListstaff.AddRange(File.ReadAllLines(allotFile))
                End If

            Case 17
                ' Saves the unavailability records of TempListC into Globals\Unavailable.txt. A record
                ' replaces the stored ones with the same id; records of other ids stay.
                Dim unavailFile As String = Path.Combine(mypath, constfoldername, "Globals", "Unavailable.txt")
                Dim ids As List(Of String) = TempListC.Select(Function(r) r.Trim().Split(" "c)(0)).ToList()
                Dim records As New List(Of String)
                Try
                    If File.Exists(unavailFile) Then records.AddRange(File.ReadAllLines(unavailFile).Where(Function(r) Not ids.Contains(r.Trim().Split(" "c)(0))))
                    records.AddRange(TempListC)
                    File.WriteAllLines(unavailFile, records.Where(Function(r) r.Trim() <> "").ToArray())
                Catch ex As IOException
                    MessageBox.Show("Could not save Unavailable.txt: " & ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try

            Case 18
                ' Loads the unavailability records, one "<id> row,col,day,slot ..." per line.
                TempListC.Clear()
                Dim unavailFile As String = Path.Combine(mypath, constfoldername, "Globals", "Unavailable.txt")
                If File.Exists(unavailFile) Then TempListC.AddRange(File.ReadAllLines(unavailFile).Select(Function(r) r.Trim()).Where(Function(r) r <> ""))

            Case 25
                ' AllotOrg: every room line; the code is its first three characters
                AllRooms.Clear()
                Dim roomspath As String = Path.Combine(mypath, constfoldername, "Globals", "Rooms.txt")
                If File.Exists(roomspath) Then
                    For Each line As String In File.ReadAllLines(roomspath)
                        If Trim(line) <> "" Then AllRooms.Add(line.PadRight(3))
                    Next
                End If

            Case 33
                ' AllotOrg: the covers saved for the day in mytxt; a covered lesson leaves the list
                ' to cover
                AllotOrg.ListBox2.Items.Clear()
                Dim coverfile As String = Path.Combine(mypath, constfoldername, "Globals", daylyorg, mytxt & "C.txt")
                If File.Exists(coverfile) Then
                    For Each line As String In File.ReadAllLines(coverfile)
                        Dim item As String = Trim(line)
                        If Not item.Contains(" Covered by:") Then Continue For
                        If item.StartsWith(mytxt & " ") Then item = item.Substring(mytxt.Length + 1)
                        AllotOrg.ListBox2.Items.Add(item)
                        AllotOrg.ListBox1.Items.Remove(item.Substring(0, item.IndexOf(" Covered by:")))
                    Next
                End If

            Case 34
                ' AllotOrg: the day's covers into <day>C.txt, each line starting with the day
                ' number that the merge and the history rebuild read
                Dim doy As String = CStr(AllotOrg.DateTimePicker1.Value.DayOfYear)
                Dim dayfolder As String = Path.Combine(mypath, constfoldername, "Globals", daylyorg)
                Directory.CreateDirectory(dayfolder)
                Dim coverlines As New List(Of String)
                For Each item As String In AllotOrg.ListBox2.Items
                    coverlines.Add(doy & " " & item)
                Next
                File.WriteAllLines(Path.Combine(dayfolder, doy & "C.txt"), coverlines)

            Case 35
                ' AllotOrg: the lessons the absences of the day in mytxt leave with no replacement
                ' named ("->XY"), as "Day Period Teacher Form"
                AllotOrg.ListBox1.Items.Clear()
                Dim allotfile As String = Path.Combine(mypath, constfoldername, "Globals", daylyorg, mytxt & "A.txt")
                If File.Exists(allotfile) Then
                    Dim grid As DataGridView = Maintt.DataGridView1
                    For Each line As String In File.ReadAllLines(allotfile)
                        Dim parts() As String = Trim(line).Split(" "c)
                        If parts.Length < 3 OrElse (parts.Length > 3 AndAlso parts(3).Replace("->", "") <> "") Then Continue For
                        For col As Integer = 1 To grid.ColumnCount - 1
                            If Convert.ToString(grid.Item(col, 0).Value) <> parts(0) OrElse Convert.ToString(grid.Item(col, 1).Value).Split(" "c)(0) <> parts(2) Then Continue For
                            For row As Integer = 2 To grid.RowCount - 1
                                Dim item As String = parts(0) & " " & parts(2) & " " & parts(1) & " " & Convert.ToString(grid.Item(0, row).Value)
                                If Convert.ToString(grid.Item(col, row).Value).Contains(" " & parts(1)) AndAlso Not AllotOrg.ListBox1.Items.Contains(item) Then AllotOrg.ListBox1.Items.Add(item)
                            Next
                        Next
                    Next
                End If

            Case 40
                ' The year's daily folder, and the cover history before anything reads or adds to it
                Directory.CreateDirectory(Path.Combine(mypath, constfoldername, "Globals", daylyorg))
                Mycover(1)

            Case 42
                ' Every teacher code (Staff.txt field 2)
                allTeachers.Clear()
                Dim staffpath As String = Path.Combine(mypath, constfoldername, "Globals", "Staff.txt")
                If File.Exists(staffpath) Then
                    For Each line As String In File.ReadAllLines(staffpath)
                        Dim fields() As String = line.Split(","c)
                        If fields.Length >= 3 AndAlso Trim(fields(2)) <> "" Then allTeachers.Add(Trim(fields(2)))
                    Next
                End If

            Case 44
                ' DailyOrg: the days of the loaded timetable (today's chosen where it is one), the
                ' teachers, and the teaching periods of the chosen day
                Dim grid As DataGridView = Maintt.DataGridView1
                If DailyOrg.ComboBox1.Items.Count = 0 Then
                    For col As Integer = 1 To grid.ColumnCount - 1
                        Dim dayname As String = Convert.ToString(grid.Item(col, 0).Value)
                        If dayname <> "" AndAlso Not DailyOrg.ComboBox1.Items.Contains(dayname) Then DailyOrg.ComboBox1.Items.Add(dayname)
                    Next
                    Dim todayname As String = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DayNames(Now.DayOfWeek)
                    If DailyOrg.ComboBox1.Items.Count > 0 Then DailyOrg.ComboBox1.SelectedIndex = Math.Max(0, DailyOrg.ComboBox1.FindStringExact(todayname))
                End If
                DailyOrg.ListBox1.Items.Clear()
                DailyOrg.ListBox1.Items.AddRange(allTeachers.ToArray())
                DailyOrg.ListBox2.Items.Clear()
                For col As Integer = 1 To grid.ColumnCount - 1
                    Dim slot As String = Convert.ToString(grid.Item(col, 1).Value)
                    If Convert.ToString(grid.Item(col, 0).Value) = DailyOrg.ComboBox1.Text AndAlso slot <> "" AndAlso Not slot.Contains(" N ") Then DailyOrg.ListBox2.Items.Add(slot.Split(" "c)(0))
                Next

            Case 46
                ' AllotOrg keeps no list of students: nothing to load

            Case 48
                ' DailyOrg: today's absences as recorded, and MergeTocover's list of them with the
                ' day's unavailabilities
                Dim allotfile As String = Path.Combine(mypath, constfoldername, "Globals", daylyorg, coveraction.dayOfYear & "A.txt")
                DailyOrg.ListBox3.Items.Clear()
                If File.Exists(allotfile) Then
                    For Each line As String In File.ReadAllLines(allotfile)
                        If Trim(line) <> "" Then DailyOrg.ListBox3.Items.Add(line)
                    Next
                End If
                MergeTocover()
                DailyOrg.ListBox4.Items.Clear()
                DailyOrg.ListBox4.Items.AddRange(File.ReadAllLines(Path.Combine(mypath, constfoldername, "Globals", "mergetocover.txt")))

            Case 50
                ' AllotOrg: the relief teachers (Relief.txt lines, code first)
                AllotOrg.ListBox4.Items.Clear()
                Dim reliefpath As String = Path.Combine(mypath, constfoldername, "Globals", "Relief.txt")
                If File.Exists(reliefpath) Then
                    For Each line As String In File.ReadAllLines(reliefpath)
                        If Len(Trim(line)) >= 3 Then AllotOrg.ListBox4.Items.Add(Trim(line))
                    Next
                End If

            Case 60
                ' The forms of Globals\Forms.txt for the "Keep Notes for Forms" print, which has no
                ' guard for an empty list.
                Myfileaction2(63)
                mytxt = "Forms on list " & AllprintForms.Count
                If AllprintForms.Count = 0 Then AllprintForms.Add("No forms on list")

            Case 63
                ' The same forms for the block member lookup; mytxt is left as it is.
                AllprintForms.Clear()
                Dim formsFile As String = Path.Combine(mypath, constfoldername, "Globals", "Forms.txt")
                If File.Exists(formsFile) Then AllprintForms.AddRange(File.ReadAllText(formsFile).Split(","c).Select(Function(f) f.Trim()).Where(Function(f) f.Length > 0))

            Case 65
                ' Numbered lines of Globals\Rooms.txt for the "All Rooms" print, whose heading is
                ' mytxt followed straight by "Page:".
                printListRooms.Clear()
                Dim roomsFile As String = Path.Combine(mypath, constfoldername, "Globals", "Rooms.txt")
                If File.Exists(roomsFile) Then
                    For Each roomLine As String In File.ReadAllLines(roomsFile).Where(Function(l) l.Trim().Length > 0)
                        Dim parts As String() = roomLine.Split(","c)
                        printListRooms.Add((printListRooms.Count + 1).ToString.PadRight(5) & parts(0).Trim().PadRight(6) & " " & String.Join(", ", parts.Skip(1)))
                    Next
                End If
                mytxt = "Rooms on list " & printListRooms.Count & ":  "
                If printListRooms.Count = 0 Then printListRooms.Add("No rooms on list")

            Case 70
                ' The timetable's settings line (Init.txt), or "" without one.
                Dim initFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Init.txt")
                mytxt = ""
                If File.Exists(initFile) Then mytxt = Trim(File.ReadLines(initFile).FirstOrDefault())

            Case 80
                ' The number of teaching (T) slots in Times.txt, "0" without one.
                Dim timesFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Times.txt")
                mytxt = "0"
                If File.Exists(timesFile) Then mytxt = File.ReadAllText(timesFile).Split("|"c).Count(Function(x) x.Contains(" T ")).ToString()

            Case 101
                ' Day names and every slot (T and N) into arrinit and arrtime, and the break times
                ' into yardstringT: from YardTimes.txt, else the N slots of Times.txt.
                Mconstr.Timeconstruct()
                yardstringT.Clear()
                Dim yardFile As String = Path.Combine(mypath, constfoldername, timetableselected, "YardTimes.txt")
                If File.Exists(yardFile) Then
                    yardstringT.AddRange(File.ReadAllText(yardFile).Split("|"c))
                Else
                    yardstringT.AddRange(Mconstr.arrtime.Where(Function(t) t IsNot Nothing AndAlso t.Contains(" N ")))
                End If

            Case 130
                ' AllotOrg Save with no covers: a cover file that undoing left without covers goes
                Dim coverfile As String = Path.Combine(mypath, constfoldername, "Globals", daylyorg, AllotOrg.DateTimePicker1.Value.DayOfYear & "C.txt")
                If File.Exists(coverfile) AndAlso Not File.ReadAllText(coverfile).Contains(" Covered by:") Then File.Delete(coverfile)
                MsgBox("No covers to save")

            Case 200
                ' Today's covers for the Daily Changes print
                TempListC.Clear()
                Dim coverfile As String = Path.Combine(mypath, constfoldername, "Globals", daylyorg, DateTime.Now.DayOfYear & "C.txt")
                If File.Exists(coverfile) Then
                    For Each line As String In File.ReadAllLines(coverfile)
                        If line.Contains(" Covered by:") Then TempListC.Add(line)
                    Next
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Marks "Unavailable" in the TformTT cells where the current teacher (kind 1) or room (kind 2)
    ''' is recorded unavailable, after clearing earlier marks. A cell holding a lesson is never
    ''' marked, because Commit blanks every "Unavailable" cell.
    ''' </summary>
    Friend Sub EnterUnavailable(kind As Integer, idC As String)
        Dim key As String = Trim(If(kind = 1, currentteacher, currentroom))
        Dim grid As DataGridView = TformTT.DataGridView1
        For col As Integer = 1 To grid.ColumnCount - 1
            For row As Integer = 1 To grid.RowCount - 1
                If CStr(grid(col, row).Value) = "Unavailable" Then grid(col, row).Value = ""
            Next
        Next
        If key = "" Then Exit Sub
        Myfileaction2(18)
        For Each record As String In TempListC
            Dim tokens As String() = record.Split(" "c)
            If tokens(0) <> key Then Continue For
            ' Each later token is "row,col,day,slot" in TformTT grid indices.
            For Each token As String In tokens.Skip(1)
                Dim cell As String() = token.Split(","c)
                Dim r, c As Integer
                If cell.Length > 1 AndAlso Integer.TryParse(cell(0), r) AndAlso Integer.TryParse(cell(1), c) AndAlso
                    r >= 1 AndAlso r < grid.RowCount AndAlso c >= 1 AndAlso c < grid.ColumnCount AndAlso
                    String.IsNullOrWhiteSpace(CStr(grid(c, r).Value)) Then
                    grid(c, r).Value = "Unavailable"
                End If
            Next
        Next
    End Sub
End Module

Public Class ListItemWithData
    Public ReadOnly Property Display As String
    Public ReadOnly Property Data As String

    Public Sub New(display As String, data As String)
        Me.Display = display
        Me.Data = data
    End Sub

    Public Overrides Function ToString() As String
        Return Display
    End Function
End Class
