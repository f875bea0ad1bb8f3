Option Explicit On

Module TimetablePrinting

    ''' <summary>
    ''' printNum picks the form to prepare: 6 is the class timetable form, 7 the staff form and 8
    ''' the room form, the last two both on Staffttable. Any other value only runs
    ''' EnsureClassTimetableLoaded.
    ''' </summary>
    Friend Sub PreparePage()
        '
        '   Make sure the class timetable data is loaded before preparing the page
        '
        EnsureClassTimetableLoaded()

        Dim i, t As Integer
        If printNum = 6 Then
            TformTT.Show() 'display the timetable display form
            TformTT.Text = "Class Timetable"
            Myfileaction(109)  'load the message array

            ' Hide unnecessary controls
            TformTT.Button1.Visible = False
            TformTT.Button2.Visible = False
            TformTT.Label7.Visible = False
            TformTT.Label8.Visible = False
            TformTT.Label9.Visible = False
            TformTT.Label10.Visible = False
            TformTT.Label11.Visible = False
            TformTT.Label13.Visible = False
            TformTT.Label5.Visible = False
            TformTT.Label12.Visible = False
            TformTT.Label14.Visible = False
            TformTT.Label15.Visible = False
            TformTT.Label16.Visible = False

            TformTT.Label2.Text = "Class to print"

            '************** Class Timetable *************
            ' Load the class timetable into the display table with code from dgTransferCTT_defaultTT.
            '
            ' ================================
            '
            ' Transfer data from the class timetable to the display table
            ' Add column of time slots for printing to the left of the timetable
            ' =================================
            '
            ' Initialise the displayed timetable 
            ' Make Column Headings
            ' ====================
            TformTT.DataGridView1.ColumnCount = daysincycle + 1
            TformTT.DataGridView1.RowCount = numbertimeslots + 1
            ' Add data headings
            TformTT.DataGridView1.Item(0, 0).Value = "Print"
            For i = 1 To TformTT.DataGridView1.RowCount - 1
                ' t starts at 0, so row 1 takes arrtime(0) and rows 1 to numbertimeslots take the
                ' first numbertimeslots entries.
                TformTT.DataGridView1.Item(0, i).Value = Mconstr.arrtime(t)  ' add the time slots
                t = t + 1
            Next i
            ' Reset so weekday names are read from the start of arrinit, not from where the time
            ' slot loop stopped.
            t = 0
            For i = 1 To daysincycle    'number of days to schedule
                ' Add the days of the week as headings
                If Len(Trim(Mconstr.arrinit(t))) > 0 Then
                    TformTT.DataGridView1.Item(i, 0).Value = Mconstr.arrinit(t) ' add the initial weekday names
                Else
                    ' A blank entry uses up no column: stepping i back makes Next return to the
                    ' same column with the next arrinit entry. For example, "Mon", "", "Tue" fill
                    ' columns 1 and 2 with Mon and Tue and leave t at 3.
                    i = i - 1
                End If
                t = t + 1
            Next i

            '
            ' copy to print options display
            PrintingOptions.DataGridView1.ColumnCount = TformTT.DataGridView1.ColumnCount
            ' PrintingOptions takes the same column count and one more row than TformTT. Its own
            ' headers are hidden because row 0 and column 0 carry the headings.
            PrintingOptions.DataGridView1.RowCount = TformTT.DataGridView1.RowCount + 1
            PrintingOptions.DataGridView1.RowHeadersVisible = False
            PrintingOptions.DataGridView1.ColumnHeadersVisible = False
            '******************* Class Timetable ************************

        End If

        Dim irow As Integer
        If printNum = 7 Then
            Maintt.Show()
            MainHider()
            Staffttable.Show() 'display the timetable display form
            ' Hide unnecessary controls
            Staffttable.Button1.Visible = False
            Staffttable.Button2.Visible = False
            Staffttable.Button3.Visible = False
            Staffttable.Label2.Text = ""
            Staffttable.Label3.Visible = False
            Staffttable.Label4.Visible = False
            Staffttable.Label5.Visible = False
            Staffttable.Label1.Visible = False
            Staffttable.Label6.Text = "Staff to print:"
            Staffttable.Text = "Staff Timetable"

            '***************** Staff Timetable ************************
            ' Transfer data to the display table with code from dgTransferMainSTT.
            '
            '********************************************************************************
            ' Transfer data to the display table
            ' Copy from dgTransferCTTtoS

            Staffttable.DataGridView1.ColumnCount = daysincycle + 1 'called "Master" in the class timetable code
            Staffttable.DataGridView1.RowCount = numbertimeslots + 1 'called "Master" in the class timetable code
            ' Add data headings
            Staffttable.DataGridView1.Item(0, 0).Value = "Staff"
            For i = 1 To Staffttable.DataGridView1.RowCount - 1
                ' irow starts at 0, so row i shows arrtime(i - 1).
                Staffttable.DataGridView1.Item(0, i).Value = Mconstr.arrtime(irow) ' add the time slots
                irow = irow + 1
            Next i
            irow = 0
            For i = 1 To daysincycle    'number of days to schedule
                ' Add the days of the week as headings
                If Len(Trim(Mconstr.arrinit(irow))) > 0 Then
                    Staffttable.DataGridView1.Item(i, 0).Value = Mconstr.arrinit(irow) ' add the initial weekday names
                Else
                    ' Same skip as for the class timetable: a blank arrinit entry leaves column i
                    ' free for the next name.
                    i = i - 1
                End If
                irow = irow + 1
            Next i
            '******************* Staff Timetable ***********************
        End If

        If printNum = 8 Then
            Maintt.Show()
            Staffttable.Show() 'display the timetable display form
            ' Hide unnecessary controls
            Staffttable.Button1.Visible = False
            Staffttable.Button2.Visible = False
            Staffttable.Button3.Visible = False
            Staffttable.Label2.Text = ""
            Staffttable.Label3.Visible = False
            Staffttable.Label4.Visible = False
            Staffttable.Label5.Visible = False
            Staffttable.Label1.Visible = False
            Staffttable.Label6.Text = "Rooms to print:"

            '************************ Room Timetable *********************
            ' Transfer data to the display table with code from dgTransferRTTtoR.
            ' About rooms to print
            Myfileaction(1281)
            Staffttable.Text = "Room Timetable"

            ' Make Column Headings
            ' ====================
            Staffttable.DataGridView1.ColumnCount = daysincycle + 1
            Staffttable.DataGridView1.RowCount = numbertimeslots + 1
            ' Add data headings
            Staffttable.DataGridView1.Item(0, 0).Value = "Room"
            Dim weekIndex As Integer ' Correct index for backing arrays
            For i = 1 To Staffttable.DataGridView1.RowCount - 1
                Staffttable.DataGridView1.Item(0, i).Value = Mconstr.arrtime(weekIndex) ' add the time slots
                weekIndex = weekIndex + 1
            Next i
            weekIndex = 0
            Dim dayCol As Integer = 1
            ' Stops when all daysincycle columns are named or arrinit runs out. If the names run
            ' out first, the later heading cells keep whatever they held.
            While dayCol <= daysincycle AndAlso weekIndex < Mconstr.arrinit.Length
                Dim weekdayName As String = Mconstr.arrinit(weekIndex).Trim()
                weekIndex += 1
                ' Blank or whitespace-only names are skipped without using a column, matching the
                ' i = i - 1 step in the other two branches.
                If weekdayName.Length > 0 Then
                    Staffttable.DataGridView1.Item(dayCol, 0).Value = weekdayName
                    dayCol += 1
                End If
            End While

        End If
        '******************** Room Timetable ***************************  
    End Sub
    ''' <summary>
    ''' Loads only when the day or slot count is zero or either heading array is Nothing, so once
    ''' these are set, later calls do nothing. For printNum 6, Myfileaction(109) is also called
    ''' again in PreparePage.
    ''' </summary>
    Private Sub EnsureClassTimetableLoaded()
        If daysincycle = 0 OrElse numbertimeslots = 0 OrElse
       Mconstr.arrtime Is Nothing OrElse Mconstr.arrinit Is Nothing Then

            ' Load data into the class timetable arrays
            Myfileaction(123)
            Myfileaction2(101)

            If printNum = 6 Then
                Myfileaction(109)
            End If
            ' Clean up yardstringT
            yardstringT = yardstringT _
                .Where(Function(s) Not String.IsNullOrWhiteSpace(s)) _
                .Select(Function(s) s.Trim()) _
                .ToList()

            ' Clean up weekdays
            weekdays = weekdays _
                .Where(Function(s) Not String.IsNullOrWhiteSpace(s)) _
                .Select(Function(s) s.Trim()) _
                .ToList()

            ' Update counts and arrays
            daysincycle = weekdays.Count
            ' arrtime is not filtered, so every entry, blank or not, gets a row.
            numbertimeslots = Mconstr.arrtime.Length
            '
            ' Set up the displayed class timetable
            ' Make Column Headings
            ' ====================
            '
            TformTT.DataGridView1.ColumnCount = daysincycle + 1
            TformTT.DataGridView1.RowCount = numbertimeslots + 1
            TformTT.DataGridView1.Item(0, 0).Value = "Print"

            ' Add time periods to first column and beyond
            For i = 1 To TformTT.DataGridView1.RowCount - 1
                TformTT.DataGridView1.Item(0, i).Value = Mconstr.arrtime(i - 1) ' add the time slots
            Next i

            ' Add initial weekday names to first row
            For j = 1 To daysincycle
                ' Headings here come straight from arrinit(j - 1) with no blank skipping, while
                ' the column count comes from the cleaned weekdays list.
                TformTT.DataGridView1.Item(j, 0).Value = Mconstr.arrinit(j - 1) ' add the initial weekday names
            Next j

            '
            ' copy to print options display
            PrintingOptions.DataGridView1.ColumnCount = TformTT.DataGridView1.ColumnCount
            PrintingOptions.DataGridView1.RowCount = TformTT.DataGridView1.RowCount + 1
            PrintingOptions.DataGridView1.RowHeadersVisible = False
            PrintingOptions.DataGridView1.ColumnHeadersVisible = False

        End If
    End Sub
    Friend Sub RoomTable8()

        ' Transfer data to the room table from the main timetable
        ' Copy from dgTransferMainRTT
        ' Initialise the displayed timetable 
        '

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim mDesc As String
        Dim room As String
        Dim mtime As String
        Dim parts() As String

        Dim sComma As String
        Dim sOutput As String

        ' Clear the display table
        For i = 1 To Staffttable.DataGridView1.ColumnCount - 1
            ' Clearing starts at index 1, so the time slot column and the weekday heading row stay
            ' in place.
            For j = 1 To Staffttable.DataGridView1.RowCount - 1
                Staffttable.DataGridView1.Item(i, j).Value = ""
            Next j
        Next i
        '
        Dim cttRows As Integer = Maintt.DataGridView1.RowCount - 1
        ' preset the Message string
        room = currentroom

        k = 0
        ' loop across columns of main timetable (-1 as master has extra column for time slots)
        For i = 1 To Staffttable.DataGridView1.ColumnCount - 1
            ' loop down rows of main timetable
            For j = 1 To Staffttable.DataGridView1.RowCount - 1
                ' k counts display cells column by column and picks the Maintt column, so cell (i,
                ' j) reads Maintt column (i - 1) * (RowCount - 1) + j. With 5 time slot rows, cell
                ' (2, 1) reads column 6. Once k passes Maintt's last column, the j loop exits on
                ' every remaining cell.
                k = k + 1 ' increment the counter
                If k > Maintt.DataGridView1.ColumnCount - 1 Then
                    Exit For
                End If
                ' rows are timeslots including heading row
                ' columns are weekdays plus first column which contains time slots and unused values
                ' Every column is a weekday, so this loop handles the days of the week
                ' and every row is a time slot
                ' Therefore, the inner loop within the outer loop handles the time slots
                ' Loop down to row (time slot)
                For row = 2 To cttRows
                    ' loop across to next column (the weekday is stored in cell [0, row])

                    ' Perform cell values null checks as part of the if clause to avoid exceptions
                    If Len(CStr(Maintt.DataGridView1.Item(k, row).Value)) > 0 And Len(CStr(Maintt.DataGridView1.Item(0, row).Value)) > 0 Then
                        ' Reached only when both cells are non-empty. Len gives 0 for an unset
                        ' cell, so Nothing never reaches ToString. Rows 0 and 1 of Maintt are
                        ' never read, because the row loop starts at 2.
                        mDesc = Maintt.DataGridView1.Item(k, row).Value.ToString 'callled "CTT" in the class timetable code
                        mtime = Maintt.DataGridView1.Item(0, row).Value.ToString 'callled "CTT" in the class timetable code

                        ' Contains necessary cell value and targeted room: the room is a word
                        ' between spaces, so room R1 does not match R10.
                        If (mDesc & " ").Contains(" " & room & " ") Then

                            ' Sort out the strings from the doubled up entries
                            ' Decide what to do based on the first character being an asterisk
                            If mDesc.StartsWith("*") Then
                                parts = mDesc.Split("|")

                                Dim element As Integer = 0
                                ' Starting at 1 skips the part before the first "|", which holds
                                ' the leading asterisk. For example, "*|a b c" splits into "*" and
                                ' "a b c", and only "a b c" is tested.
                                For element = 1 To parts.Length - 1
                                    If (parts(element) & " ").Contains(" " & room & " ") Then
                                        Dim words() As String
                                        words = parts(element).Split(" ")
                                        ' Parts 0 and 2 are kept and part 1 is dropped, so "a b c"
                                        ' becomes mtime & " a c". A single part writes nothing and
                                        ' the cell keeps any earlier value. Splitting is on one
                                        ' space, so doubled spaces give empty parts that count
                                        ' toward Length.
                                        If words.Length >= 3 Then
                                            sComma = mtime & " " & words(0) & " " & words(2)
                                            ' Every matching row in Maintt column k writes this
                                            ' same cell (i, j), so the last match down the column
                                            ' is the one left showing.
                                            Staffttable.DataGridView1.Item(i, j).Value = sComma
                                        ElseIf words.Length = 2 Then
                                            sComma = mtime & " " & words(0)
                                            Staffttable.DataGridView1.Item(i, j).Value = sComma
                                        End If
                                    End If
                                Next element
                            Else ' Format does not start with asterisk
                                Dim words() As String
                                words = mDesc.Split(" ")
                                ' Same rule as the asterisk branch: three or more parts keep parts
                                ' 0 and 2, two parts keep part 0, and one part writes nothing.
                                If words.Length >= 3 Then
                                    sOutput = mtime & " " & words(0) & " " & words(2)
                                    Staffttable.DataGridView1.Item(i, j).Value = sOutput
                                ElseIf words.Length = 2 Then
                                    sOutput = mtime & " " & words(0)
                                    Staffttable.DataGridView1.Item(i, j).Value = sOutput
                                End If
                            End If
                        End If ' if cell value and target room name are both present

                    End If ' main if handles one cell on main timetable
                Next row

            Next j 'end of inner loop within j 
        Next i ' end of outer loop within i

    End Sub 'end of RoomTable

    Friend Sub StaffTable7()

        ' Transfer data to the staff table from the main timetable
        ' Copy from dgTransferMainSTT
        ' Initialise the displayed timetable 

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim teacher As String
        Dim mtime As String
        Dim mDesc As String
        Dim parts() As String

        ' Clear the display table
        For i = 1 To Staffttable.DataGridView1.ColumnCount - 1
            For j = 1 To Staffttable.DataGridView1.RowCount - 1
                Staffttable.DataGridView1.Item(i, j).Value = ""
            Next j
        Next i

        ' preset the Message string
        teacher = currentteacher
        Dim rows As Integer = Maintt.DataGridView1.RowCount - 1

        ' Main Loop for examining rows and columns
        k = 0
        ' loop across columns of main timetable (less 1 as master has extra column for time slots)
        For i = 1 To Staffttable.DataGridView1.ColumnCount - 1
            ' loop down rows of main timetable
            For j = 1 To Staffttable.DataGridView1.RowCount - 1
                ' Same mapping as RoomTable8: k counts display cells column by column and picks
                ' the Maintt column, so cell (i, j) reads column (i - 1) * (RowCount - 1) + j
                ' until k passes Maintt's last column.
                k = k + 1 ' increment the counter
                If k > Maintt.DataGridView1.ColumnCount - 1 Then
                    Exit For
                End If
                ' rows are timeslots including heading row
                ' columns are weekdays plus first column which contains time slots and unused values
                ' Every column is a weekday, so this loop handles the days of the week
                ' and every row is a time slot
                ' Therefore, the inner loop within the outer loop handles the time slots
                ' Loop down to row (time slot)
                For row = 2 To rows
                    ' loop across to next column (the weekday is stored in cell [0, row])

                    ' Perform cell values null checks as part of the if clause to avoid exceptions
                    Dim descValue = Maintt.DataGridView1.Item(k, row).Value
                    Dim timeValue = Maintt.DataGridView1.Item(0, row).Value

                    ' AndAlso stops before ToString when either cell is Nothing. Descriptions of
                    ' two characters or fewer are skipped even if they contain currentteacher.
                    If descValue IsNot Nothing AndAlso timeValue IsNot Nothing AndAlso
                       descValue.ToString.Length > 2 Then

                        mDesc = descValue.ToString ' Contains description
                        mtime = timeValue.ToString ' Contains timeslot
                        ' Contains necessary cell value and targeted teacher. teacher is a list
                        ' entry such as " JS", so it matches only as the last word of the cell
                        ' or of a block part, and J does not match JS.
                        If (mDesc & "|").Contains(teacher & "|") Then
                            Dim resultString As String
                            ' Decide what to do based on the first character being an asterisk
                            If mDesc.StartsWith("*") Then
                                parts = mDesc.Split("|")

                                ' Unlike RoomTable8, element 0 (the part before the first "|") is
                                ' also tested against currentteacher.
                                For Each element As String In parts
                                    If element.EndsWith(teacher) Then
                                        Dim words() As String = element.Split(" ")
                                        resultString = FormatCell(mtime, words)
                                        If resultString <> String.Empty Then
                                            Staffttable.DataGridView1.Item(i, j).Value = resultString
                                        End If
                                    End If
                                Next element
                            Else ' Format does not start with asterisk
                                Dim words() As String = mDesc.Split(" ")
                                resultString = FormatCell(mtime, words)
                                If resultString <> String.Empty Then
                                    Staffttable.DataGridView1.Item(i, j).Value = resultString
                                End If
                            End If

                        End If ' if cell value and target teacher name are both present
                    End If
                Next

            Next j
        Next i

    End Sub 'end of Staffttable

    ''' <summary>
    ''' Keeps parts 0 and 1, where RoomTable8 keeps 0 and 2, so "a b c" gives timeSlot &amp; " a b".
    ''' Fewer than two parts give String.Empty, which callers treat as leave the cell unchanged.
    ''' </summary>
    Private Function FormatCell(timeSlot As String, parts() As String) As String
        If parts.Length >= 2 Then
            Return timeSlot & " " & parts(0) & " " & parts(1)
        Else
            Return String.Empty
        End If
    End Function

End Module 'End of TimetablePrinting
