' Loads a selected timetable's settings from text files and projects the class timetable in
' Maintt's grid onto per-teacher and per-room grids. Timeconstruct fills the module-level arrays
' arrinit and arrtime from Init.txt and Times.txt. Teachertable and Roomtable clear Staffttable's
' grid and refill it. Each walks that grid column by column, mapping every cell to one Maintt
' column through a running counter, and scans each class row for the current teacher or room.
' Upgrade and Noclashes work on TformTT's grid: Upgrade lowers remaining-lesson counts in
' Tformttools' list, and Noclashes marks cells where a given teacher or room is already used in
' Maintt.
Imports System.IO

Module Mconstr
    ''' <summary>
    ''' Holds one trimmed, non-blank entry of Times.txt per element; Timeconstruct replaces it with
    ''' an array sized exactly to those entries, so the initial 16 slots last only until a
    ''' successful load.
    ''' </summary>
    Friend arrtime(15) As String
    ''' <summary>
    ''' Holds entries of Init.txt taken after its first three comma fields; Timeconstruct resizes it
    ''' to the count given in the first field.
    ''' </summary>
    Friend arrinit(14) As String

    ''' <summary>
    ''' If Init.txt is missing, blank or malformed, the method returns before Times.txt is read, so
    ''' both arrays keep their previous contents; if only Times.txt is missing, arrinit is replaced
    ''' and arrtime is kept.
    ''' </summary>
    Public Sub Timeconstruct()
        Dim initPath As String = Path.Combine(FileAction.mypath, FileAction.constfoldername, FileAction.timetableselected, "Init.txt")
        If Not File.Exists(initPath) Then Return
        Dim initContent As String = File.ReadAllText(initPath).Trim()
        If initContent = "" Then Return
        Dim parts() As String = initContent.Split(","c)
        Dim count As Integer
        ' Fields 1 and 2 are never read; at least four fields are required so that one entry
        ' follows the count.
        If parts.Length < 4 OrElse Not Integer.TryParse(parts(0), count) OrElse count <= 0 Then Return
        ' ReDim without Preserve drops the old entries. Example: "3,x,y,P1, ,P2,P3,P4" gives P1,
        ' P2, P3, because the blank field is skipped and P4 lies past the count; with too few
        ' non-blank fields the trailing slots stay Nothing.
        ReDim arrinit(count - 1)
        Dim index As Integer = 0
        For i As Integer = 3 To parts.Length - 1
            Dim t As String = parts(i).Trim()
            If t = "" Then Continue For
            arrinit(index) = t
            index += 1
            If index >= count Then Exit For
        Next
        Dim timesPath As String = Path.Combine(FileAction.mypath, FileAction.constfoldername, FileAction.timetableselected, "Times.txt")
        If Not File.Exists(timesPath) Then Return
        Dim tokens() As String = File.ReadAllText(timesPath).Split("|"c)
        ' The first pass counts non-blank tokens so the array can be sized exactly, and the second
        ' copies them trimmed, so "9:00| |9:40|" yields two entries.
        Dim nonEmpty As Integer = 0
        For Each t In tokens
            If t.Trim().Length > 0 Then nonEmpty += 1
        Next
        If nonEmpty = 0 Then Return
        ReDim arrtime(nonEmpty - 1)
        Dim k As Integer = 0
        For Each t In tokens
            If t.Trim().Length > 0 Then
                arrtime(k) = t.Trim()
                k += 1
            End If
        Next
    End Sub
    Public Sub Teachertable()
        Dim lessons, i, ii, iii, iiii, filled As Integer
        Dim lesson, teacher, toadd As String
        toadd = ""
        If FileAction.currentteacher = "" Then Exit Sub
        lessons = Maintt.DataGridView1.RowCount - 1
        filled = 0
        For i = 1 To Staffttable.DataGridView1.ColumnCount - 1
            For ii = 1 To Staffttable.DataGridView1.RowCount - 1
                Staffttable.DataGridView1.Item(i, ii).Value = ""
            Next ii
        Next i
        ' iii is the Maintt column for the staff cell being filled; with staff rows 1 to 5, cell
        ' (2,3) maps to column 5+3 = 8.
        iii = 0
        For i = 1 To Staffttable.DataGridView1.ColumnCount - 1
            For ii = 1 To Staffttable.DataGridView1.RowCount - 1
                iii += 1
                teacher = FileAction.currentteacher
                ' Each later matching class row overwrites the cell, so if two classes name the
                ' teacher in one slot, only the last row is shown.
                For iiii = 2 To lessons
                    lesson = CStr(Maintt.DataGridView1.Item(iii, iiii).Value)
                    If String.IsNullOrWhiteSpace(lesson) Then lesson = " "
                    Dim localcls As String = CStr(Maintt.DataGridView1.Item(0, iiii).Value)
                    ' A lesson starting with * holds several parts separated by |; the part ending
                    ' in the teacher's name supplies its first two words, prefixed by the class
                    ' from column 0.
                    If Left(lesson, 1) = "*" Then
                        If lesson.Contains(" " & teacher & "|") Then
                            Dim parts() As String = lesson.Split("|"c)
                            For jj = 0 To parts.Length - 1
                                If parts(jj).EndsWith(" " & teacher) Then
                                    Dim words() As String = parts(jj).Split(" "c)
                                    toadd = localcls & " " & words(0) & " " & words(1)
                                End If
                            Next
                            Staffttable.DataGridView1.Item(i, ii).Value = toadd
                        End If
                    End If
                    ' A plain lesson matches only when it ends with a space and the teacher's
                    ' name, so a name that merely ends the same way does not match; the cell shows
                    ' the class and the first two words.
                    If Len(lesson) > 0 And Not lesson.StartsWith("*") Then
                        If lesson.EndsWith(" " & teacher) Then
                            Dim parts() As String = lesson.Split(" "c)
                            Staffttable.DataGridView1.Item(i, ii).Value = Trim(localcls & " " & parts(0) & " " & parts(1))
                        End If
                    End If
                Next iiii
            Next ii
        Next i

        ' The count of non-empty cells after filling is shown on both Staffttable and TformTT.
        For i = 1 To Staffttable.DataGridView1.ColumnCount - 1
            For ii = 1 To Staffttable.DataGridView1.RowCount - 1
                If Staffttable.DataGridView1.Item(i, ii).Value.ToString <> "" Then filled += 1
            Next
        Next i
        Staffttable.Label3.Text = filled.ToString
        TformTT.Label11.Text = filled.ToString

    End Sub
    ''' <summary>
    ''' Uses the same cell-to-column walk as Teachertable but is keyed on FileAction.currentroom,
    ''' with no check for an empty room and no filled count.
    ''' </summary>
    Public Sub Roomtable()
        Dim rows As Integer = Maintt.DataGridView1.RowCount - 1
        Dim toadd As String = ""
        For i = 1 To Staffttable.DataGridView1.ColumnCount - 1
            For ii = 1 To Staffttable.DataGridView1.RowCount - 1
                Staffttable.DataGridView1.Item(i, ii).Value = ""
            Next ii
        Next i
        Dim room As String = FileAction.currentroom
        Dim lesson As String
        Dim iii As Integer = 0
        For i = 1 To Staffttable.DataGridView1.ColumnCount - 1
            For ii = 1 To Staffttable.DataGridView1.RowCount - 1
                iii += 1
                For iiii = 2 To rows
                    lesson = CStr(Maintt.DataGridView1.Item(iii, iiii).Value)
                    If String.IsNullOrWhiteSpace(lesson) Then lesson = " "
                    Dim localcls As String = CStr(Maintt.DataGridView1.Item(0, iiii).Value)
                    If Left(lesson, 1) = "*" Then
                        ' In a block part the room is the word between the subject and the teacher.
                        If lesson.Contains(" " & room & " ") Then
                            Dim parts() As String = lesson.Split("|"c)
                            For jj = 0 To parts.Length - 1
                                If parts(jj).Contains(" " & room & " ") Then
                                    Dim words() As String = parts(jj).Split(" "c)
                                    toadd = localcls & " " & words(0) & " " & words(1)
                                End If
                            Next jj
                            Staffttable.DataGridView1.Item(i, ii).Value = toadd
                        End If
                    End If
                    If Len(lesson) > 0 AndAlso Not lesson.StartsWith("*") Then
                        Dim parts() As String = lesson.Split(" "c)
                        ' In a plain lesson the room must be exactly the second word; the cell
                        ' shows the class, the first word and the third word, or only the class
                        ' and the first word when there is no third.
                        If parts.Length >= 2 AndAlso parts(1) = room Then
                            Dim tt As String = If(parts.Length >= 3, parts(2), "")
                            Staffttable.DataGridView1.Item(i, ii).Value = Trim(localcls & " " & parts(0) & " " & tt)
                        End If
                    End If
                Next iiii
            Next ii
        Next i

    End Sub
    ''' <summary>
    ''' For each list item, written as a subject and a number, counts the TformTT cells that begin
    ''' with that subject and rewrites the item with the number reduced by that count. Items are
    ''' read by selecting each in turn, so the list's selection moves.
    ''' </summary>
    Friend Sub Upgrade()
        Dim x, y, i, lessonsLeft, itemCount, parsed, lessonCount As Integer
        Dim subject, newItem As String
        Dim grabbed As String = ""
        Dim matched As Integer = 0

        itemCount = Tformttools.ListBox1.Items.Count
        For i = 0 To itemCount - 1
            Tformttools.ListBox1.SelectedIndex = i
            ' grab(1) must exist, so each item needs at least two space-separated words; a
            ' non-numeric second word counts as 0.
            Dim grab() As String = CStr(Tformttools.ListBox1.SelectedItem).Split(" "c)
            If Integer.TryParse(Trim(grab(1)), parsed) Then
                lessonCount = parsed
            Else
                lessonCount = 0
            End If

            subject = Trim(grab(0))
            ' STU is looked for in the grid as Study and written back as STU.
            If subject = "STU" Then subject = "Study"
            For x = 1 To TformTT.DataGridView1.ColumnCount - 1
                For y = 1 To TformTT.DataGridView1.RowCount - 1
                    If Len(Trim(CStr(TformTT.DataGridView1.Item(x, y).Value))) > 0 Then
                        grabbed = Trim(CStr(TformTT.DataGridView1.Item(x, y).Value))
                        Dim clean() As String
                        ' Block cells compare their first |-separated part, and plain cells their
                        ' first word, against the whole subject.
                        If grabbed.StartsWith("*") Then
                            clean = grabbed.Split("|"c)
                        Else
                            clean = grabbed.Split(" "c)
                        End If
                        If clean(0) = subject Then
                            matched += 1
                            ' matched counts matches for this item only, so lessonsLeft always counts
                            ' down from the item's original number.
                            lessonsLeft = lessonCount - matched
                            newItem = subject & " " & CStr(lessonsLeft)
                            ' Replacing the item at the same index keeps the outer loop's position
                            ' valid. Example: "Maths 4" with three matching cells ends as "Maths
                            ' 1"; the number goes negative when more cells match than the item
                            ' listed.
                            Tformttools.ListBox1.Items.RemoveAt(i)
                            If Not newItem.Contains("Study") Then
                                Tformttools.ListBox1.Items.Insert(i, newItem)
                            Else
                                newItem = "STU " & CStr(lessonsLeft)
                                Tformttools.ListBox1.Items.Insert(i, newItem)
                            End If
                        End If
                    End If
                Next y
            Next x
            matched = 0
        Next i
    End Sub
    ''' <summary>
    ''' Writes idC(teachOrroom) into TformTT cells whose Maintt column uses teachOrroom in any class
    ''' row from index 2. Example with idC "R" and "B12": an empty cell becomes "R(B12)", and
    ''' "T(Smith)" becomes "T(Smith) R(B12)".
    ''' </summary>
    Public Sub Noclashes(ByVal teachOrroom As String, ByVal idC As String)
        Dim x, y As Integer
        Dim value As Object
        Dim dataval As String
        Dim frrows, chk As Integer
        frrows = Maintt.DataGridView1.RowCount - 1
        chk = 0
        Dim tokens() As String
        Dim repstudy As String = idC & "(" & teachOrroom & ")"

        For x = 1 To TformTT.DataGridView1.ColumnCount - 1
            For y = 1 To TformTT.DataGridView1.RowCount - 1
                dataval = TformTT.DataGridView1.Item(x, y).Value.ToString
                ' An earlier R( mark is removed by keeping only the first word, so a repeat call
                ' starts from the T( content; dataval still holds the text read before this step.
                If dataval.Contains("R(") Then
                    tokens = dataval.Split(" "c)
                    TformTT.DataGridView1(x, y).Value = tokens(0)
                End If
                value = TformTT.DataGridView1.Item(x, y).Value
                chk += 1
                Dim ii As Integer
                For ii = 2 To frrows
                    If Len(Maintt.DataGridView1.Rows(ii).Cells(chk).Value) > 0 Then
                        ' Splitting on both space and | makes this an exact word match in plain
                        ' and block lessons, so B1 does not match B12.
                        If CStr(Maintt.DataGridView1.Rows(ii).Cells(chk).Value).Split(" "c, "|"c).Contains(teachOrroom) Then
                            ' dataval is not updated inside the row loop, so several matching rows
                            ' write the same text rather than appending the mark more than once.
                            If dataval = "" Then
                                TformTT.DataGridView1.Item(x, y).Value = repstudy
                            ElseIf dataval <> "" And dataval.StartsWith("T(") And Not dataval.Contains(repstudy) Then
                                TformTT.DataGridView1.Item(x, y).Value = value.ToString & " " & repstudy
                            End If

                        End If
                    End If
                Next ii
            Next y
        Next x
    End Sub
    ''' <summary>
    ''' Hides these Maintt and TformTT controls; no code in this module shows them again.
    ''' </summary>
    Friend Sub MainHider()
        Maintt.Button1.Hide()
        Maintt.Button2.Hide()
        Maintt.Button3.Hide()
        Maintt.Button4.Hide()
        Maintt.Button8.Hide()
        Maintt.Button9.Hide()
        Maintt.Label1.Hide()
        Maintt.Label2.Hide()
        TformTT.ButtonExit.Hide()
    End Sub

End Module
