''' <summary>
''' Shows a school timetable as a grid: row 0 holds day names, row 1 time-slot labels, column 0 form
''' names, and every other cell holds lesson text for one form at one slot. Load builds the grid
''' from the arrinit days, Times.txt and Forms.txt, then places each "row,col,text" line of
''' TimeTable2.txt. Left clicks store the clicked cell in shared fields (int1, int3, cellcon,
''' formselected, selrow) and feed whichever helper form is visible: ReplaceTeacher, requiredInput,
''' Swapdays or YardDutyCover. The context-menu handlers set numIndex, and the click handler later
''' reads it to pick which word of a cell goes to ReplaceTeacher. A separate button scans every slot
''' column and colours clashes and unknown teachers or rooms.
''' </summary>
Public Class Maintt
    ''' <summary>
    ''' Day-row text of the first column clicked while requiredInput is visible; str2 holds the same
    ''' for the second click.
    ''' </summary>
    Public str1 As String = ""
    Public str2 As String = ""
    ''' <summary>
    ''' Column index of that second click, also written to requiredInput.Label4.
    ''' </summary>
    Public int2 As Integer
    ''' <summary>
    ''' Incremented on every left click. This class never resets it, and requiredInput reads only
    ''' the values 1 and 2, so a third click no longer changes the start or stop columns.
    ''' </summary>
    Friend count As Integer = 0
    ''' <summary>
    ''' Text of the last left-clicked cell, or "" when that cell was empty. The single room and
    ''' single teacher replace commands refuse to run while it is "", and CloseToolStripMenuItem1
    ''' resets it.
    ''' </summary>
    Friend cellcon As String = ""
    ''' <summary>
    ''' Column of the last data-row click made while ReplaceTeacher was hidden.
    ''' </summary>
    Friend colind As Integer = 0
    ''' <summary>
    ''' Column distance from the source day to the target day, passed to Swapdays.mydiff. With six
    ''' slots per day, Monday starting at column 1 and Wednesday at column 13 gives 12.
    ''' </summary>
    Private diff As Integer = 0
    ''' <summary>
    ''' sourceDayColumn ends up as the first column of the day picked first in Swapdays.
    ''' contentClickColumn is the column of the last non-blank cell whose content was clicked.
    ''' </summary>
    Friend sourceDayColumn As Integer = 0, contentClickColumn As Integer = 0
    ''' <summary>
    ''' ij is a field rather than a local, so both Swapdays scans share it and leave it at the
    ''' matched column.
    ''' </summary>
    Dim targetDayColumn As Integer = 0, ij As Integer = 0
    ''' <summary>
    ''' Button9's own text is its toggle state. Button9_Click compares against these two strings, so
    ''' they must stay different from each other.
    ''' </summary>
    Private expandText As String = "<-->"
    Private collapseText As String = ">--<"

    ''' <summary>
    ''' Each source is checked in turn (arrinit, then Times.txt, then Forms.txt), and any empty one
    ''' shows an error and returns before the grid is touched. Timeconstruct runs only after arrinit
    ''' is found non-empty.
    ''' </summary>
    Private Sub Maintt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.ColumnHeadersVisible = False
        DataGridView1.RowHeadersVisible = False
        DataGridView1.DoubleBuffered(True)

        ' Build paths
        Dim timesPath = IO.Path.Combine(mypath, constfoldername, timetableselected, "Times.txt")
        ' Forms.txt comes from a shared Globals folder, while Times.txt and TimeTable2.txt come
        ' from the folder of the selected timetable.
        Dim formsPath = IO.Path.Combine(mypath, constfoldername, "Globals", "Forms.txt")
        Dim timetablePath = IO.Path.Combine(mypath, constfoldername, timetableselected, "TimeTable2.txt")

        ' Check and load Init.txt if empty
        If arrinit Is Nothing OrElse arrinit.Length = 0 Then
            MessageBox.Show("Init.txt missing or empty. Timetable cannot be loaded.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        Timeconstruct()

        ' Load time slots from Times.txt (static definition)
        Dim timeslots() As String = Array.Empty(Of String)()
        If IO.File.Exists(timesPath) Then
            Dim txt = IO.File.ReadAllText(timesPath).Trim()
            If txt <> "" Then
                ' Times.txt is split on "|" and blank pieces are dropped, so "P1|P2||Lunch|" gives
                ' three slots.
                Dim entries = txt.Split("|"c)
                Dim list As New List(Of String)
                For Each entry In entries
                    If entry.Trim() <> "" Then list.Add(entry.Trim())
                Next
                timeslots = list.ToArray()
            End If
        End If
        If timeslots.Length = 0 Then
            MessageBox.Show("Times.txt missing or empty. Timetable cannot be loaded.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        Else
            ' numbertimeslots is left unchanged on the error path, because that path returns
            ' first.
            numbertimeslots = timeslots.Length
        End If

        ' Load forms
        Dim forms() As String = Array.Empty(Of String)()
        If My.Computer.FileSystem.FileExists(formsPath) Then
            Dim fTxt = My.Computer.FileSystem.ReadAllText(formsPath).Trim()
            ' Only the whole text is trimmed. Pieces are kept as written, so "7A,7B," gives three
            ' forms, the last one blank.
            If fTxt <> "" Then forms = fTxt.Split(","c)
        End If
        If forms.Length = 0 Then
            MessageBox.Show("Forms.txt missing or empty. Timetable cannot be loaded.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Count non-empty Init entries (days per form)
        Dim NoDaysPerForm As Integer = 0
        ' This counts every non-blank entry anywhere in arrinit, but the day loop below takes the
        ' first NoDaysPerForm entries. Any blank entries must therefore sit at the end, or a blank
        ' day will be written and a real one dropped.
        For i = 0 To arrinit.Length - 1
            If arrinit(i) IsNot Nothing AndAlso arrinit(i).Trim() <> "" Then NoDaysPerForm += 1
        Next

        ' Calculate grid columns and rows
        Dim totalColumns As Integer = timeslots.Length * NoDaysPerForm + 1 ' +1 for form column
        Dim totalRows As Integer = forms.Length + 2    ' +2 days/timeslots
        DataGridView1.Columns.Clear()
        DataGridView1.Rows.Clear()
        ' With 5 days and 6 slots there are 31 columns (column 0 for forms). With 20 forms there
        ' are 22 rows, because rows 0 and 1 are the day and slot headers.
        DataGridView1.ColumnCount = totalColumns
        DataGridView1.RowCount = totalRows

        ' The grid is sized from the primary screen, not from the form. SizeChanged and ResizeEnd
        ' adjust it again later.
        DataGridView1.Location = New System.Drawing.Point(15, 40)
        DataGridView1.Width = Screen.PrimaryScreen.Bounds.Width
        DataGridView1.Height = Screen.PrimaryScreen.Bounds.Height * 0.9

        ' Day row
        DataGridView1.Item(0, 0).Value = "Day"
        ' Time slot row
        DataGridView1.Item(0, 1).Value = "Frm"
        DataGridView1.Columns(0).Width = 50

        ' Write Init days
        Dim day = 1
        ' day walks the columns from 1, and each day name repeats once per slot. Day index 1, slot
        ' 2 with 6 slots lands in column 1 + 6 + 2 = 9.
        For i = 0 To NoDaysPerForm - 1
            Dim colday As String = arrinit(i)
            For j = 0 To timeslots.Length - 1
                DataGridView1.Item(day, 0).Value = colday
                DataGridView1.Item(day, 1).Value = timeslots(j).Trim()
                day += 1
            Next
        Next

        ' Write Forms
        For i = 0 To forms.Length - 1
            ' Form i goes to row i + 2, under the two header rows.
            DataGridView1.Item(0, i + 2).Value = forms(i)
        Next

        ' Load timetable data from TimeTable2.txt
        If My.Computer.FileSystem.FileExists(timetablePath) Then
            ' Only parts(2) is used as the text, so anything after a second comma in a line is
            ' dropped. Lines with empty text or non-numeric coordinates are skipped.
            For Each line In IO.File.ReadLines(timetablePath)
                Dim parts = line.Split(","c)
                If parts.Length >= 3 Then
                    Dim celltext = parts(2)
                    Dim row, col As Integer
                    If celltext <> "" AndAlso Integer.TryParse(parts(0), row) AndAlso Integer.TryParse(parts(1), col) Then
                        ' Ensure grid is big enough
                        Do While DataGridView1.Rows.Count <= row
                            ' The grid grows to fit saved coordinates that lie beyond the computed
                            ' size. Columns added this way are named "Col" followed by their
                            ' index.
                            DataGridView1.Rows.Add()
                        Loop
                        Do While DataGridView1.Columns.Count <= col
                            DataGridView1.Columns.Add("Col" & DataGridView1.Columns.Count, "Col" & DataGridView1.Columns.Count)
                        Loop
                        If row < DataGridView1.Rows.Count AndAlso col < DataGridView1.Columns.Count Then
                            DataGridView1.Item(col, row).Value = celltext
                        End If
                    End If
                End If
            Next
        End If

        ' Columns whose slot text contains " N " start narrowed to their minimum width. Button9
        ' toggles them later.
        For Each column As DataGridViewColumn In DataGridView1.Columns
            ' Column 0, the form names, is never narrowed.
            If column.Index > 0 AndAlso DataGridView1.Item(column.Index, 1).Value IsNot Nothing AndAlso DataGridView1.Item(column.Index, 1).Value.ToString().Contains(" N ") Then
                column.Width = column.MinimumWidth
            End If
        Next

        '' Set initial button text
        Button9.Text = expandText
        DataGridView1.ClearSelection()
        Label1.Text = "" : Label2.Text = ""
        For q = 0 To DataGridView1.ColumnCount - 1
            ' Both header rows are tinted across every column, including any added while loading
            ' the file.
            DataGridView1.Item(q, 0).Style.BackColor = Color.BlanchedAlmond
            DataGridView1.Item(q, 1).Style.BackColor = Color.BlanchedAlmond
        Next

        ' Ensure the timetable folder/file exist so that Savemytimetable can write later
        EnsureTimetableExists()

        ' Row 2 always exists here, because at least one form was required.
        DataGridView1.Rows(2).Cells(0).Selected = True
    End Sub

    ''' <summary>
    ''' Runs last in Load, so the grid is fully built before Maittools.Savemytimetable is called.
    ''' That call happens only when TimeTable2.txt is absent.
    ''' </summary>
    Private Sub EnsureTimetableExists()
        Dim folder = IO.Path.Combine(mypath, constfoldername, timetableselected)
        Dim file = IO.Path.Combine(folder, "TimeTable2.txt")
        If Not IO.Directory.Exists(folder) Then IO.Directory.CreateDirectory(folder)
        If Not IO.File.Exists(file) Then Maittools.Savemytimetable()
    End Sub

    Private Sub Datagridview1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseClick

        ' Only the left button is handled. The right button opens the Contx menu instead.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ChangeMainttSafe("exceptblue")

            '/// Prep to select change grid first click sets start point
            count += 1
            Dim row As Integer = DataGridView1.CurrentRow.Index
            ' int1 holds the column and int3 the row of the current cell, which has already moved
            ' to the clicked cell by the time this event runs.
            int1 = DataGridView1.CurrentCellAddress.X ' This is COL  
            int3 = DataGridView1.CurrentCellAddress.Y
            Dim cellValue = DataGridView1.CurrentCell?.Value
            cellcon = If(cellValue Is Nothing, "", cellValue.ToString())

            ' Show teachers to replace
            If row > 1 Then

                ' Guard: if ReplaceTeacher is visible and clicked cell is empty, skip the rest
                If ReplaceTeacher.Visible AndAlso String.IsNullOrWhiteSpace(cellcon) Then
                    ' The jump goes to the end of the Sub, so the Swapdays and YardDutyCover
                    ' handling below is skipped as well.
                    GoTo SkipReplaceTeacherBlock
                End If

                ' Header rows 0 and 1 never reach this block, because of the row > 1 test above.
                If Not ReplaceTeacher.Visible Then
                    Dim row1 As Integer = DataGridView1.CurrentRow.Index
                    Dim col1 As Integer = DataGridView1.CurrentCell.ColumnIndex

                    colind = col1
                    ' A click on a form name in column 0 takes that name directly. A click
                    ' elsewhere takes the form name from column 0 of the same row.
                    If col1 = 0 Then
                        If DataGridView1.SelectedCells.Count = 0 Then GoTo SkipReplaceTeacherBlock
                        formselected = DataGridView1.SelectedCells(0).Value
                    Else

                        If DataGridView1.SelectedCells.Count = 0 Then GoTo SkipReplaceTeacherBlock
                        col1 = DataGridView1.SelectedCells(0).ColumnIndex
                        row1 = DataGridView1.CurrentRow.Index
                        formselected = DataGridView1.Item(0, row1).Value
                    End If
                    selrow = row1
                End If

                ' Set label4 based on the clicked cell and ReplaceTeacher visibility
                If ReplaceTeacher.Visible AndAlso DataGridView1.CurrentCell IsNot Nothing AndAlso DataGridView1.CurrentCell IsNot Nothing Then
                    ' numIndex picks the word. With 5 (single teacher) the third word goes to
                    ' Label4, and with 3 (single room) the second. For "X Y Z" that gives "Z" or
                    ' "Y". Cells starting with "*", or with too few words, change nothing.
                    Dim cellText As String = If(DataGridView1.CurrentCell.Value?.ToString(), "")
                    ' Only process if the cell does not start with "*"
                    If Not cellText.StartsWith("*") Then
                        Dim words() As String = Nothing
                        If Not String.IsNullOrWhiteSpace(cellText) Then
                            words = cellText.Split(New String() {" "}, StringSplitOptions.RemoveEmptyEntries)
                        End If
                        If words IsNot Nothing AndAlso words.Length > 2 AndAlso numIndex = 5 Then
                            Dim selectedTeacher As String = words(2)
                            ReplaceTeacher.Label4.Text = selectedTeacher
                            DataGridView1.CurrentCell.Style.BackColor = Color.LightGreen
                            DataGridView1.ClearSelection()
                        ElseIf words IsNot Nothing AndAlso words.Length > 1 AndAlso numIndex = 3 Then
                            Dim selectedTeacher As String = words(1)
                            ReplaceTeacher.Label4.Text = selectedTeacher
                            DataGridView1.CurrentCell.Style.BackColor = Color.LightGreen
                            DataGridView1.ClearSelection()
                        End If
                    End If
                End If

                ' Set required input label when start and stop point clicked
                If requiredInput.Visible Then
                    ' The first click sets the start column and the second the stop column, and
                    ' each also reads its day name from row 0.
                    If count = 1 Then
                        int1 = DataGridView1.CurrentCellAddress.X
                        requiredInput.Label2.Text = int1 ' wrong column if use et_text
                        str1 = DataGridView1.Item(int1, 0).Value
                    End If
                    If count = 2 Then
                        int2 = DataGridView1.CurrentCellAddress.X
                        requiredInput.Label4.Text = int2
                        str2 = DataGridView1.Item(int2, 0).Value

                    End If
                End If
            End If

            ' Show teachers in form being swapped
            If Swapdays.Visible Then

                ' The first click, while Label5 is empty, picks the source day. Any later click
                ' picks the target. Row 0 is scanned for the first column with the same day name,
                ' so either click may fall on any slot of the day.
                If Swapdays.Label5.Text = "" Then
                    sourceDayColumn = DataGridView1.CurrentCellAddress.X
                    Dim day As String = CStr(DataGridView1.Item(sourceDayColumn, 0).Value)
                    Swapdays.Label5.Text = day


                    For ij = 0 To DataGridView1.ColumnCount - 1
                        If CStr(DataGridView1.Item(ij, 0).Value) = day Then
                            Swapdays.startcol = ij ' start of selected day column
                            sourceDayColumn = ij
                            Exit For
                        End If
                    Next

                Else
                    targetDayColumn = DataGridView1.CurrentCellAddress.X
                    Dim targetDay As String = CStr(DataGridView1.Item(targetDayColumn, 0).Value)
                    Swapdays.Label6.Text = targetDay
                    For ij = 0 To DataGridView1.ColumnCount - 1
                        If CStr(DataGridView1.Item(ij, 0).Value) = targetDay Then
                            targetDayColumn = ij
                            Exit For
                        End If
                    Next


                    ' With a source starting at column 1 and a target at column 7, diff is 6.
                    diff = targetDayColumn - sourceDayColumn
                    Swapdays.mydiff = diff

                End If
            End If
            '' Display yard duty sl for cover
            If YardDutyCover.Visible Then
                ' Only clicks on the two header rows add a column. The new column copies the day
                ' and slot text, so both header cells must hold values. newColumn supplies just
                ' the name.
                Dim newColumn As New DataGridViewColumn
                Dim row1 As Integer = DataGridView1.CurrentRow.Index
                Dim col1 As Integer = DataGridView1.CurrentCell.ColumnIndex

                If row1 < 2 Then
                    newColumn.Name = DataGridView1.Item(col1, 0).Value.ToString
                    YardDutyCover.DataGridView1.Columns.Add(newColumn.Name, " ")
                    Dim newColIndex As Integer = YardDutyCover.DataGridView1.Columns.Count - 1
                    YardDutyCover.DataGridView1.Item(newColIndex, 0).Value = DataGridView1.Item(col1, 0).Value.ToString
                    YardDutyCover.DataGridView1.Item(newColIndex, 1).Value = DataGridView1.Item(col1, 1).Value.ToString
                End If
            End If
        End If
' Every early exit of the click handler lands here.
SkipReplaceTeacherBlock:
    End Sub
    ' Set label1 and label2 to row col under cursor
    Private Sub DataGridView1_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseMove
        Dim col = e.ColumnIndex
        Dim rw = e.RowIndex
        ' Row 0, row 1 and column 0 are excluded, so the labels show only lesson cells, with their
        ' form, day and slot.
        If rw > 1 And col > 0 Then
            Label1.Text = "Form:  " & DataGridView1.Item(0, rw).Value
            Label2.Text = DataGridView1.Item(col, rw).Value & "  :::  " & DataGridView1.Item(col, 0).Value & " " & DataGridView1.Item(col, 1).Value
        End If
    End Sub

    Private Sub Maintt_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ' Matches the grid height to the form after a drag-resize. SizeChanged resets it to 90% of
        ' the screen.
        DataGridView1.Height = Me.Height

    End Sub
    Private Sub Maintt_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing this form also closes the TimeSlots and InitialSetup forms.
        TimeSlots.Close()
        InitialSetup.Close()
    End Sub
    Private Sub Maintt_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged

        DataGridView1.Width = Screen.PrimaryScreen.Bounds.Width
        ' On a 1080-pixel screen this is 1080 - 108 = 972.
        DataGridView1.Height = Screen.PrimaryScreen.Bounds.Height - Screen.PrimaryScreen.Bounds.Height / 100 * 10

    End Sub
    Private Sub Minus_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Minusgrid()

    End Sub
    Private Sub Plus_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Plusgrid()

    End Sub
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        ' Blank cells leave contentClickColumn unchanged.
        If Len(Trim(DataGridView1.CurrentCell.Value.ToString)) = 0 Then
            Exit Sub
        Else
            contentClickColumn = DataGridView1.CurrentCellAddress.X
        End If

    End Sub

    Private Sub ToolStripMenuItem_Click(sender As Object, e As ToolStripItemClickedEventArgs) Handles Contx.ItemClicked
        ' Find the index of the clicked item in the Items collection
        numIndex = Contx.Items.IndexOf(e.ClickedItem)

    End Sub
    Private Sub Contx_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Contx.Opening
        ' Maittools is hidden before the Button3 test, so it stays hidden even when that test
        ' cancels the menu.
        If Tformttools.Visible Then
            MessageBox.Show(TformTT, "Please exit Form tools to use context menu")
            e.Cancel = True
        Else
            Maittools.Hide()
        End If
        If Button3.Visible = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub LoadTeachersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadTeachersToolStripMenuItem.Click
        ' Set here as the replace items do: Mono raises the menu's ItemClicked after this Click.
        numIndex = 0
        ChangeMainttSafe("all")
        ' Closing and then showing the default instance reopens for_teacherReplace fresh.
        If for_teacherReplace.Visible Then
            for_teacherReplace.Close()
        End If
        for_teacherReplace.Show()
        DataGridView1.ClearSelection()

    End Sub

    Private Sub LoadRoomsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadRoomsToolStripMenuItem.Click
        numIndex = 1
        ChangeMainttSafe("all")
        If for_teacherReplace.Visible Then
            for_teacherReplace.Close()
        End If
        for_teacherReplace.Show()
        DataGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' Makes three passes: it resets the colours, marks same-slot clashes in red, and then marks
    ''' missing (orange) or unknown (yellow) teachers and rooms. Each column is one day-slot, so
    ''' clashes are checked within a single column only.
    ''' </summary>
    Private Sub CheckAllforClashes_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Set temporary cursor and wait window
        Me.Cursor = Cursors.WaitCursor

        Dim waitForm As New pleaseWait()
        waitForm.Show()
        ' DoEvents lets the wait form paint before the long loops block the UI thread.
        My.Application.DoEvents()

        ' Clear lists and load staff/rooms
        printListstaff.Clear()
        printListRooms.Clear()
        ' printListstaff and printListRooms are read below, after these two calls.
        Myfileaction(1261)
        Myfileaction(1282)

        ' Track detected issues
        Dim ClashesFound As Boolean = False
        Dim NoTeacherFound As Boolean = False
        Dim OrphanedTeachersRoomsFound As Boolean = False


        ' Reset background colors
        For a As Integer = 1 To DataGridView1.ColumnCount - 1
            ' Only lesson cells are reset, so LightGreen marks left by the replace tools are
            ' cleared too.
            For b As Integer = 2 To DataGridView1.Rows.Count - 1
                DataGridView1.Item(a, b).Style.BackColor = Color.White
            Next
        Next

        ' Detect Clashes and highlight
        For col As Integer = 1 To DataGridView1.ColumnCount - 1
            ' The dictionaries keep the first row where each staff or room code appears in this
            ' column. If "AB" is in rows 3, 7 and 9, row 3 turns red with 7 and again with 9.
            Dim usedStaff As New Dictionary(Of String, Integer)
            Dim usedRooms As New Dictionary(Of String, Integer)
            Dim specialNamesProcessed As New HashSet(Of String)
            For row As Integer = 2 To DataGridView1.Rows.Count - 1
                Dim cellValueObj = DataGridView1.Item(col, row).Value
                If cellValueObj Is Nothing Then Continue For
                Dim cellText = cellValueObj.ToString().Trim()
                If cellText = "" Then Continue For

                Dim words() As String = cellText.Split(New String() {" ", "|"}, StringSplitOptions.RemoveEmptyEntries)
                If words.Length = 0 Then Continue For

                ' Staff clash (words form)
                Dim specialName As String = ""
                If words(0).StartsWith("*") Then
                    specialName = words(0)
                    ' The first cell starting with a given "*" word is checked and later ones in
                    ' the same column are skipped, so one shared block across several forms does
                    ' not clash with itself.
                    If specialNamesProcessed.Contains(specialName) = True Then Continue For
                    specialNamesProcessed.Add(specialName)
                End If

                For Each staff In printListstaff
                    ' Staff names match whole words and are case-sensitive, while room codes below
                    ' ignore case.
                    If words.Contains(staff) Then
                        If usedStaff.ContainsKey(staff) Then
                            ClashesFound = True
                            Dim firstRow As Integer = usedStaff(staff)
                            DataGridView1.Item(col, firstRow).Style.BackColor = Color.Red
                            DataGridView1.Item(col, row).Style.BackColor = Color.Red
                        Else
                            usedStaff(staff) = row
                        End If
                    End If
                Next

                ' Room clash (code form)
                For Each room In printListRooms
                    ' The room code is the first space-separated token of each room-list entry.
                    Dim roomNumber = room.Split(" "c)(0).Trim()
                    If words.Contains(roomNumber, StringComparer.OrdinalIgnoreCase) Then
                        If usedRooms.ContainsKey(roomNumber) Then
                            ClashesFound = True
                            Dim firstRow As Integer = usedRooms(roomNumber)
                            DataGridView1.Item(col, firstRow).Style.BackColor = Color.Red
                            DataGridView1.Item(col, row).Style.BackColor = Color.Red
                        Else
                            usedRooms(roomNumber) = row
                        End If
                    End If
                Next
            Next
        Next

        ' Detect Missing Teachers and Orphaned Entries
        For col As Integer = 1 To DataGridView1.ColumnCount - 1
            Dim headerText = DataGridView1.Item(col, 1).Value?.ToString()
            ' Slot columns labelled with " N " are skipped in this pass, but not in the clash pass
            ' above.
            If headerText IsNot Nothing AndAlso headerText.Contains(" N ") Then Continue For

            Dim processedCodes As New HashSet(Of String)
            For row As Integer = 2 To DataGridView1.Rows.Count - 1
                Dim classLabel = DataGridView1.Item(0, row).Value?.ToString().Trim()
                ' A null form label gives Nothing, which equals "" in VB, so it is skipped too.
                If classLabel = "" Then Continue For
                Dim timetableValueObj = DataGridView1.Item(col, row).Value
                If timetableValueObj Is Nothing Then Continue For
                Dim timetableValue = timetableValueObj.ToString().Trim()
                If timetableValue = "" Then Continue For

                Dim words() As String = timetableValue.Split(New Char() {" "c, "|"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim firstWord = words(0)

                ' Skip if this is a special name already processed
                If firstWord.StartsWith("*") AndAlso processedCodes.Contains(firstWord) Then
                    Continue For
                ElseIf firstWord.StartsWith("*") Then
                    processedCodes.Add(firstWord)
                End If

                ' A cell turns orange when no known room code appears in it, or when a room
                ' appears but no known staff name does. Both tests ignore case.
                Dim hasKnownStaff = printListstaff.Any(Function(t) words.Contains(t, StringComparer.OrdinalIgnoreCase))
                Dim hasKnownRoom = printListRooms.Any(Function(rm) words.Contains(rm.Split(" "c)(0).Trim(), StringComparer.OrdinalIgnoreCase))

                ' "Study" is an exact, case-sensitive word match, and it exempts the cell from
                ' both the orange and the yellow checks.
                Dim isBreak = words.Contains("Study")

                If Not isBreak Then
                    If Not hasKnownRoom Then
                        DataGridView1.Item(col, row).Style.BackColor = Color.Orange
                        NoTeacherFound = True
                        ClashesFound = True
                    ElseIf Not hasKnownStaff Then
                        DataGridView1.Item(col, row).Style.BackColor = Color.Orange
                        NoTeacherFound = True
                        ClashesFound = True
                    End If

                    ' Split by "|" to treat each parallel block separately
                    Dim subBlocks = timetableValue.Split(New Char() {"|"c}, StringSplitOptions.RemoveEmptyEntries)
                    For Each subBlock In subBlocks
                        Dim subWords = subBlock.Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

                        ' Skip sub-blocks beginning with "*" or too short
                        If subWords.Length < 3 OrElse subWords(0).StartsWith("*") Then Continue For

                        Dim roomCode = subWords(1).Trim()
                        Dim teacher = subWords(subWords.Length - 1).Trim()

                        Dim teacherExists = printListstaff.Any(Function(t) t.Trim().Equals(teacher, StringComparison.OrdinalIgnoreCase))
                        Dim roomExists = printListRooms.Any(Function(r) r.Split(" "c)(0).Trim().Equals(roomCode, StringComparison.OrdinalIgnoreCase))

                        If Not teacherExists OrElse Not roomExists Then
                            DataGridView1.Item(col, row).Style.BackColor = Color.Yellow
                            OrphanedTeachersRoomsFound = True
                            ClashesFound = True
                        End If
                    Next
                End If
            Next
        Next

        ' Finalize and show results
        waitForm.Close()
        Me.Cursor = Cursors.Default
        Maittools.Hide()

        ' The red line is appended whenever any issue was found, even one that is only orange or
        ' yellow.
        If ClashesFound Then
            Dim msg As String = ""
            If NoTeacherFound Then
                msg &= "- Classes with no teacher assigned (orange)" & vbCrLf
            End If
            If OrphanedTeachersRoomsFound Then
                msg &= "- Orphaned teachers/rooms no longer on master lists (yellow)" & vbCrLf
            End If
            msg &= "- Teacher/room clashes (red)"
            MessageBox.Show("Issues found:" & vbCrLf & msg, "Check Timetable", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MessageBox.Show("No issues detected.", "Check Timetable", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Maittools.Show()
        Maittools.Activate()

        ' Clear lists
        printListstaff.Clear()
        printListRooms.Clear()

    End Sub

    Private Sub Artifacts_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        ' After the two file actions, the current cell is moved to the first day header.
        Myfileaction(11802)
        Myfileaction(11803)
        Maittools.Show()
        ChangeMainttSafe("all")
        DataGridView1.CurrentCell = DataGridView1.Item(1, 0)

    End Sub

    Private Sub CloseToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem1.Click

        Myclear()
        cellcon = ""
        ' 100 matches neither 3 nor 5, so clicks stop writing to ReplaceTeacher.Label4.
        numIndex = 100

        If Allotmentform.Visible Then
            Allotmentform.Close()
        End If
        ChangeMainttSafe("all")
        If Not Tformttools.Visible Then
            Maittools.Show()
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Maittools.Hide()
        ' The menu opens at its default position, and the message tells the user to right-click in
        ' the grid.
        Me.Contx.Show()
        MsgBox("Use the right mouse button to click anywhere in the timetable area.")

    End Sub

    Private Sub GlobalRoomReplace(sender As Object, e As EventArgs) Handles GlobaRoomReplceToolStripMenuItem.Click
        ' The global replace commands need no selected cell, unlike the single-cell commands,
        ' which check cellcon first.
        numIndex = 2  ' Room replace
        DataGridView1.ClearSelection()

        ReplaceTeacher.Show()
        for_teacherReplace.Close()
        for_teacherReplace.Show()
        Techmove()

    End Sub

    Private Sub SingleRoomReplace(sender As Object, e As EventArgs) Handles ChangeRoomToolStripMenuItem.Click
        Myclear()
        ' TopMost is put back to True only on the empty-selection path.
        TopMost = False
        numIndex = 3

        If cellcon = "" Then
            MsgBox("Please select the cell with the room to replace!")
            TopMost = True
            Exit Sub
        End If
        ' The current cell is read directly here, so it must be the cell whose text was stored in
        ' cellcon.
        If Len(Trim(DataGridView1.CurrentCell.Value)) > 0 Then
            for_teacherReplace.Show()
            ReplaceTeacher.Show()

        Else
            MsgBox("Selected cell is empty, please select a cell with a room to replace")

        End If

    End Sub


    Private Sub GlobalTeacherReplacement(sender As Object, e As EventArgs) Handles GlobalTeacherReplacementToolStripMenuItem.Click
        numIndex = 4

        ' Global teacher replacement
        DataGridView1.ClearSelection()
        ReplaceTeacher.Show()
        for_teacherReplace.Close()
        for_teacherReplace.Show()
        Techmove()

    End Sub

    Private Sub SingleTeacherReplace(sender As Object, e As EventArgs) Handles ChangeTeacherToolStripMenuItem.Click
        ' numIndex is set before Myclear here, but after it in SingleRoomReplace.
        numIndex = 5    ' Single teacher replacement

        Myclear()

        If cellcon = "" Then
            MsgBox("Please select the cell with the teacher to replace!")
            TopMost = True
            Exit Sub
        End If
        If Len(Trim(DataGridView1.CurrentCell.Value)) > 0 Then 'teachercode
            for_teacherReplace.Show()
            ReplaceTeacher.Show()
        Else
            MsgBox("Selected cell is empty, please select a cell with a teacher to replace")

        End If

    End Sub

    Private Sub Techmove()
        ' Docks for_teacherReplace to the left of ReplaceTeacher with a 20-pixel overlap. With
        ' Left 500 and width 300, it gets Left 220.
        for_teacherReplace.Left = ReplaceTeacher.Left - for_teacherReplace.Width + 20
        for_teacherReplace.Top = ReplaceTeacher.Top
        for_teacherReplace.Height = ReplaceTeacher.Height
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' Teachers are appended to ListBox1 after Myfileaction2(5). ListBox1 is not cleared here
        ' first.
        Myfileaction2(5)
        Allotmentform.Show()
        For Each teacher In allTeachers

            ' Add each teacher to the ListBox in Form2
            Allotmentform.ListBox1.Items.Add(teacher)

        Next

    End Sub
    ''' <summary>
    ''' Only columns from index 2 are changed, so column 1 keeps its width. " N" columns switch
    ''' between 90 and their minimum width, and all others take My.Settings.colwid.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        ' Text other than the two toggle strings does nothing. " N" has no trailing space here, so
        ' a label ending in " N" counts here but not in Load's " N " test.
        If Button9.Text = expandText Then
            For Each column As DataGridViewColumn In Me.DataGridView1.Columns
                If column.Index > 1 Then
                    If DataGridView1.Item(column.Index, 1).Value IsNot Nothing Then
                        If DataGridView1.Item(column.Index, 1).Value.ToString().Contains(" N") Then
                            column.Width = 90
                        Else
                            ' Columns with no slot label in row 1 keep their width in both
                            ' directions.
                            column.Width = My.Settings.colwid
                        End If
                    End If
                End If
            Next
            Button9.Text = collapseText
        ElseIf Button9.Text = collapseText Then
            For Each column As DataGridViewColumn In Me.DataGridView1.Columns
                If column.Index > 1 Then
                    If DataGridView1.Item(column.Index, 1).Value IsNot Nothing Then
                        If DataGridView1.Item(column.Index, 1).Value.ToString().Contains(" N") Then
                            ' Collapsing returns the " N" columns to their minimum width, which is
                            ' how Load leaves them.
                            column.Width = column.MinimumWidth
                        Else
                            column.Width = My.Settings.colwid
                        End If
                    End If
                End If
            Next
            Button9.Text = expandText
        End If
    End Sub
End Class
