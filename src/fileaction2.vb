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

            Case 33

            Case 34

            Case 35

            Case 40

            Case 42

            Case 44

            Case 46

            Case 48

            Case 50

            Case 60

            Case 63

            Case 65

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

            Case 130

            Case 200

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
