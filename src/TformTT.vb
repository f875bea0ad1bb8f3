''' <summary>
''' Shows one form's row of Maintt as a grid: row 0 holds day names, column 0 holds period names,
''' and each cell is one time slot. Maintt slot columns run day by day, so slot column = (day - 1) *
''' periods + period. The load, the commit and the block code all rely on this order.
''' </summary>
Public Class TformTT
    Public wanted As String = ""
    Public Property FirstDisplayedScrollingRowIndex As Integer
    Public greenRows As New List(Of Integer)
    Public greenCols As New List(Of Integer)
    Private rightPress As Boolean

    'Now this is the form that displays the structure of a form for the year heads 
    'They are then able to edit the structure themselves or change the structure to temporarily reflect what will be the final structure. 
    'This then allow the various forms of shortclasses to be adjusted as well.
    'Note that this form provides the ability to select a teacher to adjust thier time table


    Private Sub TformTT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim firstDayName As String
        Dim j As Integer
        Dim k As Integer
        Dim dayCount As Integer
        Dim columnNum As Integer
        If (FileAction.printNum = 0) Then
            Me.Text = Me.Text & " - Timetable: " & FileAction.timetableselected & "  Form: " & FileAction.formselected
            Label1.Text = FileAction.formselected
            Label3.Text = ""
            Label4.Text = "0"
            Label7.Text = ""
            Label11.Text = ""
            Label14.Text = ""


            columnNum = Maintt.DataGridView1.ColumnCount - 1
            firstDayName = Maintt.DataGridView1(1, 0).Value
            ' Periods per day is the number of leading Maintt columns, from column 1, whose row 0
            ' matches column 1's day name. Example: 31 columns with six per day gives columnNum
            ' 30, periodsPerDay 6 and 30 \ 6 = 5 days. Maintt needs at least one slot column, or
            ' periodsPerDay stays 0 and the division below throws.
            Dim periodsPerDay As Integer = 0
            For j = 1 To columnNum
                If CStr(Maintt.DataGridView1(j, 0).Value) <> firstDayName Then
                    Exit For
                Else
                    periodsPerDay = periodsPerDay + 1
                End If
            Next
            'This is the number of periods in the day decided by the period name being the same. It works out the number of time slots in the day.
            'Timeslot - form comes from the Maintt. The Maintt must be correctly setup with the periods displayed in a minimum of 3 rows or more and a maximum of 10 rows.
            FileAction.numbertimeslots = periodsPerDay

            'Now work out the number of days
            dayCount = columnNum \ periodsPerDay
            ' Integer division drops leftover columns, so a partial final day is not shown. The
            ' grid gets one extra column and row for the period and day headers.
            DataGridView1.ColumnCount = dayCount + 1
            ' Mono's rows share the template's style object, so one row's colour would colour all.
            DataGridView1.RowTemplate.DefaultCellStyle = Nothing
            DataGridView1.RowCount = periodsPerDay + 1

            'again we only want to know the day names not how many periods they have
            For k = 0 To dayCount - 1
                ' The day name comes from the first slot of each day: with 6 periods, day 0 reads
                ' column 1 and day 1 reads column 7.
                DataGridView1(k + 1, 0).Value = CStr(Maintt.DataGridView1(k * periodsPerDay + 1, 0).Value)
            Next
            For k = 0 To periodsPerDay - 1
                ' Period names are read from the first day only, so every day is assumed to use
                ' the same names in Maintt row 1.
                Dim temp As String = Maintt.DataGridView1(k + 1, 1).Value
                DataGridView1(0, k + 1).Value = Trim(temp)
            Next
            'Ok so now the DGV contains all the names.

            'Ok lets try and transfer the form to the Ttt form
            For j = 0 To dayCount - 1
                For k = 0 To periodsPerDay - 1
                    ' Example: with 6 periods, day j = 2 and period k = 3 read Maintt column
                    ' 2*6+3+1 = 16.
                    Dim index As Integer = (j * periodsPerDay) + k + 1
                    Dim slotValue As String = Maintt.DataGridView1(index, FileAction.selrow).Value

                    ' Clear cell if equal to form name
                    If Trim(slotValue) = CStr(Maintt.DataGridView1(index, 0).Value) Then
                        ' A slot whose text equals the day name in Maintt row 0 is shown empty,
                        ' not as a lesson.
                        slotValue = ""
                    End If


                    DataGridView1(j + 1, k + 1).Value = Trim(slotValue)
                Next k
            Next j

            'Open a form alongside which is a list box with the class list displayed.

            For i As Integer = 0 To DataGridView1.RowCount - 1
                ' Row 0 is restyled after the pink/white pass, so the header always ends read-only
                ' and BlanchedAlmond.
                If Not IsTeachingRow(i) Then
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.Pink
                Else
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.White
                End If
                With DataGridView1.Rows(0)
                    .ReadOnly = True
                    .DefaultCellStyle.BackColor = Color.BlanchedAlmond
                End With
            Next


            'Now copy the form to the DataGridView1
            Myfileaction2(5)
            Tformttools.Show()
            Me.DataGridView1.Refresh()
            Maittools.Hide()
        End If
    End Sub
    ''' <summary>
    ''' True only when column 0, trimmed and upper-cased, is exactly three single-space-separated
    ''' words with "T" in the middle and an integer last, e.g. "xx t 3". "XX  T 3" with two spaces
    ''' gives four parts and is false. An empty cell is false.
    ''' </summary>
    Friend Function IsTeachingRow(ByVal rowIndex As Integer) As Boolean
        Dim cellValue As Object = Me.DataGridView1.Rows(rowIndex).Cells(0).Value

        ' Check if the value is not empty and is a string
        If Not IsNothing(cellValue) Then
            Dim cellText As String = cellValue.ToString().Trim().ToUpper() ' Convert to uppercase for consistent comparison
            Dim parts As String() = cellText.Split(New Char() {" "c})

            If cellText.Contains(" T ") Then
                ' Now check if it matches the pattern of "XX T <number>"
                If parts.Length = 3 AndAlso parts(1) = "T" AndAlso Integer.TryParse(parts(2), Nothing) Then
                    Return True
                End If
            End If
        End If

        ' Return false if the row is not considered a teaching row
        Return False
    End Function

    Private Sub DataGridView1_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseMove
        Dim row As Integer
        Dim col As Integer

        row = e.RowIndex
        col = e.ColumnIndex

        ' The header row and column are ignored, as are indexes of -1 when the pointer is outside
        ' the cells.
        If row <= 0 OrElse col <= 0 OrElse row >= DataGridView1.RowCount OrElse col >= DataGridView1.ColumnCount Then Exit Sub
        Dim val = DataGridView1(0, row).Value
        If val IsNot Nothing Then
            Me.Label15.Text = val
        Else
            Me.Label15.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Refills the grid from the Maintt row whose column 0 equals the selected form; if none
    ''' matches, the grid is left as it is. Unlike the load, slot text equal to the day header is
    ''' copied as it is.
    ''' </summary>
    Friend Sub IfListbox()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim tempString As String = ""
        Dim formRow As Integer = -1

        Dim l As Integer = 0
        formRow = -1
        For l = 0 To Maintt.DataGridView1.Rows.Count - 1
            If CStr(Maintt.DataGridView1.Item(0, l).Value) = Trim(FileAction.formselected) Then
                formRow = l
                Exit For
            End If
        Next l

        'Now this must be set to the top left hand corner - at the moment it is set to yes and this is intentional as we are using it 
        'like this.
        'But we can change it later
        ' =============================================================================================================================
        If formRow <> -1 Then
            ' Walks the slot columns in the same day-by-day order as the load. With 6 periods,
            ' Maintt column 8 lands in day 2, period 2.
            k = 1
            j = 1
            For i = 1 To Maintt.DataGridView1.ColumnCount - 1
                If Maintt.DataGridView1.Item(i, formRow).Value IsNot Nothing Then
                    tempString = Maintt.DataGridView1.Item(i, formRow).Value
                Else
                    tempString = ""
                End If


                If j > (DataGridView1.ColumnCount - 1) Then Exit For
                DataGridView1(j, k).Value = tempString.Trim
                If k < (DataGridView1.RowCount - 1) Then
                    k = k + 1
                Else
                    k = 1
                    j = j + 1
                End If
            Next
        End If
    End Sub

    Private Sub Notes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Tnotes.Show()
        Tnotes.TopMost = True
    End Sub
    ''' <summary>
    ''' Mono raises CellClick on the press of any button, Windows only for the left one: a right
    ''' press is noted so that it reaches only the removal below.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        rightPress = e.Button = Windows.Forms.MouseButtons.Right
    End Sub
    ''' <summary>
    ''' A right-click removes the lesson or block in the clicked slot and gives one lesson back to
    ''' the count in Label4.
    ''' </summary>
    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        Dim k As Integer
        Dim i As Integer
        Dim formcell As String
        Dim unavailableText As String = "Unavailable"
        Dim a As Integer
        Dim findneedle As String
        Dim allotmentParts() As String
        Dim result As DialogResult
        Dim mymsgbox As MsgBoxStyle
        mymsgbox = MsgBoxStyle.YesNo
        Dim todel As String = ""
        Dim deletePrompt As String = "You are to delete this allottment"
        Dim allotmentLine As String
        Dim cellSpot1 As Integer
        Dim thisrow As Integer
        Dim topBlockCells As Integer
        Dim cellorigin1 As Integer


        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub

        If TTblocktabler.Visible Then
            MsgBox("Please close block tabler to remove lessons")
            Exit Sub
        End If
        ' Makes the clicked cell current. The code below reads it through CurrentCell, CurrentRow
        ' and SelectedCells.
        DataGridView1.CurrentCell = DataGridView1(e.ColumnIndex, e.RowIndex)
        formcell = DataGridView1.CurrentCell.Value
        If formcell = "Study" Then                              ' Study
            If Label3.Text.Contains("STU") Then
                ' keep STU unchanged
            End If
        Else
            Label3.Text = formcell                          'we need the full description
        End If


        ' A cell never set also ends here, since a Nothing string equals "" in VB.
        If formcell = "" Then
            Label3.Text = "Nothing to remove"
            Exit Sub
        End If
        'so after this we have the day and the period selected on the right hand side of the grid

        ' Convert "Study" to "STU"

        If formcell.Contains("Study") Then
            ' Any cell containing "Study", such as "Study R12", is handled under the allotment key
            ' "STU". Answering No does not return; the cell goes on to the general removal below.
            formcell = "STU"

            result = MsgBox(deletePrompt, mymsgbox)
            If result = MsgBoxResult.Yes Then
                DataGridView1.CurrentCell.Value = ""
                Label3.Text = ""
                Dim i3 As Integer
                ' If Label4 is not a number, k stays 0 and the matching listbox lines become "STU
                ' 0" while Label4 is unchanged.
                If Integer.TryParse(Label4.Text, i3) Then
                    k = i3 + 1
                    Label4.Text = k.ToString()
                End If
                For i = 0 To Tformttools.ListBox1.Items.Count - 1

                    If Tformttools.ListBox1.Items(i).ToString.Contains(formcell) Then       ' split the listbox1 line into three sections

                        ' Using the whole line as the search text replaces the entire line with
                        ' "<key> <count>".
                        Tformttools.ListBox1.Items(i) = Tformttools.ListBox1.Items(i).ToString.Replace(Tformttools.ListBox1.Items(i).ToString, formcell & " " & k)
                    End If
                Next
                Me.DataGridView1.Refresh()
                Exit Sub
            End If
        End If
        ' Skip main cell deletion if "Yard Duty"
        If Me.Text <> "Yard Duty" AndAlso Not TTblocktabler.Visible Then

            ' Entries of four characters or fewer, and the exact texts in unavailableText and
            ' "Study", are not removed here.
            'Because dgv is not showing any backcolor property 
            If Len(formcell) > 4 And formcell <> unavailableText And formcell <> "Study" Then

                result = MsgBox(deletePrompt, mymsgbox)
                If result = MsgBoxResult.No Then Exit Sub
                ' Allotment lines have the form "<key> <count>", and lines starting with "*" are
                ' blocks. Label4 takes each examined line's count, so after an unmatched pass it
                ' holds the last line's count.
                For a = 0 To Tformttools.ListBox1.Items.Count - 1
                    allotmentLine = Tformttools.ListBox1.Items(a)
                    allotmentParts = allotmentLine.Split(CChar(" "))
                    If allotmentLine.StartsWith("*") Then

                        ' A block cell's key is the text before its first "|", kept with its "*".
                        ' It must equal the line's first word.
                        Dim findRemove As String() = formcell.Split(CChar("|"))
                        Dim findRemove1 As String = findRemove(0)

                        Label3.Text = Trim(findRemove1)
                        TTblocktabler.Label6.Text = Trim(formcell)
                        todel = findRemove(0)
                        Label4.Text = allotmentParts(1)

                        If findRemove1 = allotmentParts(0) Then     ' find the day
                            ' i is still 0 here and MultiSelect is off, so this is the clicked
                            ' cell.
                            DataGridView1.SelectedCells.Item(i).Value = ""
                            If Label4.Text = "" Then Label4.Text = "0"
                            Dim i3 As Integer
                            If Integer.TryParse(Label4.Text, i3) Then
                                Dim newValue As Integer = i3 + 1
                                Label4.Text = newValue.ToString()
                            End If
                            ' Removing and inserting at the same index keeps the line's position
                            ' in the list.
                            Tformttools.ListBox1.Items.RemoveAt(a)
                            Tformttools.ListBox1.Items.Insert(a, findRemove1 & " " & Label4.Text)
                            Tformttools.ListBox1.SelectedIndex = a
                            Me.DataGridView1.Refresh()
                            ' Converts the clicked cell to its Maintt slot column by counting
                            ' cells day by day. With 6 periods, day column 3 and period row 2 give
                            ' (3-1)*6+2 = 14.
                            cellSpot1 = DataGridView1.SelectedCells.Item(i).ColumnIndex
                            thisrow = DataGridView1.CurrentRow.Index
                            Dim countBlockCells As Integer = 0
                            topBlockCells = DataGridView1.RowCount
                            For cols = 1 To DataGridView1.ColumnCount - 1
                                For rows = 1 To topBlockCells - 1
                                    countBlockCells = countBlockCells + 1
                                    If cellSpot1 = cols And thisrow = rows Then
                                        cellorigin1 = countBlockCells
                                    End If
                                Next
                            Next
                            ' Clears the block from every Maintt row in that slot column, not only
                            ' this form's row.
                            RemoveBlockMain(cellorigin1, todel)
                            Exit Sub
                        End If

                    End If
                    If Not allotmentLine.StartsWith("*") Then
                        Label4.Text = allotmentParts(1)
                        ' A single lesson's key is the cell's first word, e.g. "MAT" from "MAT R12
                        ' ABC".
                        Dim foundneedle As String = formcell.Split(CChar(" "))(0)
                        Label3.Text = Trim(foundneedle)

                        If foundneedle = allotmentParts(0) Then
                            findneedle = DataGridView1.SelectedCells.Item(i).Value.ToString
                            DataGridView1.SelectedCells.Item(i).Value = ""

                            ' Integer.Parse throws if the line's count is not a whole number.
                            k = Integer.Parse(Label4.Text)
                            k = k + 1
                            Label4.Text = k.ToString  ' increase the no. of allocations by 1

                            Label3.Text = ""
                            Tformttools.ListBox1.Items.RemoveAt(a)
                            Tformttools.ListBox1.Items.Insert(a, foundneedle & " " & Label4.Text)
                            Tformttools.ListBox1.SelectedIndex = a
                            Me.DataGridView1.Refresh()


                            Exit Sub

                        End If
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' A click places into an empty slot: a lesson from Label3, a study period, or a block when
    ''' TTblocktabler is open. Green slots take the assembled block directly.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        'This code is if the user clicks on the cell. He can either delete a cell back to empty - right mouse click 
        'or he can add a cell for a subject if all is correct. A correct addition is where the teacher code is ABC 2T and it matches
        'Label3 (subject), Label 6 (teacher) and Label11(day) and Label13 (period) 
        'imatching has been done before the cell is clicked.
        'Finally he is able to select where the cell is wrong and alter the time slot 


        Dim k As Integer
        Dim i As Integer
        Dim j As Integer
        Dim newValue As Integer
        Dim thisRow As Integer
        Dim thisCell As Integer
        If rightPress Then Exit Sub
        'We are now saying if the column has not been previously clicked....
        ' Mono raises CellClick before it moves the selection, so SelectedCells below would still
        ' hold the cell selected before.
        DataGridView1.ClearSelection()
        DataGridView1.CurrentCell.Selected = True

        ' Handle live selection of green cells


        If e.RowIndex > 0 AndAlso e.ColumnIndex > 0 Then
            ' LightGreen is a per-cell Style colour, so only cells given that colour explicitly
            ' count here. The row default colour does not.
            Dim cell As DataGridViewCell = DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)

            ' From living timetable.....Handle green cell selection
            If cell.Style.BackColor = Color.LightGreen Then
                ' Count how many green cells remain

                If Label4.Text = "0" Then
                    MsgBox("Nothing to place")
                    Exit Sub
                End If

                Dim GreenCount As Integer = 0
                For Each row As DataGridViewRow In DataGridView1.Rows
                    For Each c As DataGridViewCell In row.Cells
                        If c.Style.BackColor = Color.LightGreen Then
                            GreenCount += 1
                        End If
                    Next
                Next
                Dim lessonsToPlace As Integer = 0

                If Not Integer.TryParse(Label4.Text, lessonsToPlace) Then lessonsToPlace = 0

                If cell.Style.BackColor = Color.LightGreen Then
                    ' With no assembled block in TTblocktabler.Label6, clicking a green slot lists
                    ' free teachers and rooms instead of placing.
                    If TTblocktabler.Label6.Text = "" Then
                        ShowFreeResourcesForGreenSlots()
                        Exit Sub
                    Else
                        Dim blockText As String = TTblocktabler.Label6.Text
                        cell.Value = blockText

                        cell.Style.BackColor = Color.White

                        ' Get the row and column index
                        Dim rowIndex As Integer = e.RowIndex
                        Dim colIndex As Integer = e.ColumnIndex
                        Dim dayName As String = DataGridView1.Rows(0).Cells(colIndex).Value.ToString().Trim()
                        Dim periodName As String = DataGridView1.Rows(rowIndex).Cells(0).Value.ToString().Trim()

                        'Now we need to find the corresponding column in Maintt
                        Dim cellSpot As Integer = -1

                        ' The Maintt slot column is the first one whose row 0 is the day and row 1
                        ' is the period name. If none matches, cellSpot stays -1 and Maintt is not
                        ' written.
                        For mainColumn As Integer = 1 To Maintt.DataGridView1.ColumnCount - 1
                            Dim dayValue As Boolean = If(Maintt.DataGridView1.Rows(0).Cells(mainColumn).Value IsNot Nothing, Maintt.DataGridView1.Rows(0).Cells(mainColumn).Value.ToString().Trim() = dayName, False)
                            Dim periodValue As Boolean = If(Maintt.DataGridView1.Rows(1).Cells(mainColumn).Value IsNot Nothing, Maintt.DataGridView1.Rows(1).Cells(mainColumn).Value.ToString().Trim() = periodName, False)

                            If dayValue = True Then
                                If periodValue = True Then
                                    cellSpot = mainColumn
                                    Exit For
                                End If
                            End If

                        Next


                        'Now if the column is found get the room reassigned in the correct non block portion of the timetable
                        If cellSpot <> -1 Then

                            For Each blocklistitem In TTblocktabler.ListBox1.Items    ' Checking the items in the block tabler listbox 
                                Dim blocklistitemString As String = blocklistitem.ToString().Trim()
                                'We have an item string that should be on the block table and the timetable
                                For Each rows As DataGridViewRow In Maintt.DataGridView1.Rows
                                    ' Rows 0 and 1 hold the day and period headers, so member rows
                                    ' start at 2. Only the first row whose column 0 equals the
                                    ' member name is written.
                                    If rows.Index > 1 AndAlso rows.Cells(0).Value IsNot Nothing AndAlso rows.Cells(0).Value.ToString.Trim = blocklistitemString Then
                                        Maintt.DataGridView1.Rows.Item(rows.Index).Cells(cellSpot).Value = blockText

                                        Exit For
                                    End If
                                Next
                            Next
                        End If
                        ' so now reduce the listbox value by 1

                        If Integer.TryParse(Label4.Text, lessonsToPlace) Then
                            ' The count never goes below 0.
                            If lessonsToPlace > 0 Then
                                lessonsToPlace = lessonsToPlace - 1
                                Label4.Text = lessonsToPlace.ToString()
                            End If
                        End If

                        ' The allotment key is the text before the first "|" without its "*".
                        ' Every listbox line containing it is replaced by "*<key> <count>".
                        Dim findRemove As String() = blockText.Split(CChar("|"))
                        Dim findRemove1 As String = findRemove(0).TrimStart("*"c).Trim() ' Remove the asterisk


                        For i3 As Integer = 0 To Tformttools.ListBox1.Items.Count - 1

                            If Tformttools.ListBox1.Items(i3).ToString.Contains(findRemove1) Then       ' split the listbox1 line into three sections
                                Tformttools.ListBox1.Items(i3) = "*" & findRemove1 & " " & Label4.Text
                            End If

                        Next


                        Exit Sub


                    End If
                End If

            End If

        End If

        If e.RowIndex = 0 OrElse e.RowIndex = 0 Then Exit Sub

        ' From here on a slot holding any text is refused, so the placement code below only sees
        ' an empty cell.
        If Len(DataGridView1.CurrentCell.Value) = 0 Then
            If Label3.Text = "STU" Then
                If Label4.Text = "0" Then
                    MsgBox("All lessons are allocated")
                    Exit Sub
                End If
                If Label6.Text = "" Then
                    MsgBox("You need to select a room for this lesson")
                    Exit Sub
                Else
                    ' A study period is written as "Study <room>", with the room taken from
                    ' Label6.
                    DataGridView1.CurrentCell.Value = "Study " & Label6.Text
                    Dim i3 As Integer
                    ' If Label4 does not parse as a positive number, newValue stays 0 and the
                    ' "STU" lines are set to "STU 0".
                    If Integer.TryParse(Label4.Text, i3) AndAlso i3 > 0 Then
                        newValue = i3 - 1
                        Label4.Text = newValue.ToString()
                    End If

                    Dim foundneedle As String = Label3.Text.Trim()
                    For j3 As Integer = 0 To Tformttools.ListBox1.Items.Count - 1
                        If Tformttools.ListBox1.Items(j3).ToString.Contains(foundneedle) Then
                            Tformttools.ListBox1.Items(j3) = Tformttools.ListBox1.Items(j3).ToString.Replace(
                            Tformttools.ListBox1.Items(j3).ToString, foundneedle & " " & newValue)
                        End If
                    Next
                    Exit Sub  ' Exit here only after the replacement is done
                End If

            End If
        ElseIf Len(DataGridView1.CurrentCell.Value) > 0 Then
            MsgBox("Timeslot is taken")
            Exit Sub

        End If

        If FileAction.printNum = 0 Then


            Dim foundneedle As String = ""
            If Trim(DataGridView1.CurrentCell.Value) <> "" Then
                MsgBox("Subject can't be placed here." & vbCrLf & _
                   "Timeslot is taken!", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf Len(DataGridView1.CurrentCell.Value) > 0 Then
                Label3.Text = Trim(DataGridView1.CurrentCell.Value.ToString)
                If Trim(DataGridView1.CurrentCell.Value.ToString).StartsWith("*") Then
                    Dim findRemove As String() = DataGridView1.CurrentCell.Value.ToString.Remove(0, 1).Split(CChar("|"))
                    wanted = findRemove(0)
                    FileAction.blockselected = wanted
                    TTblocktabler.Show()
                    Myfileaction2(63)
                    Myfileaction(28)                    'this is the allotments for now
                    For i = 0 To AllprintForms.Count - 1
                        If wanted.Contains(AllprintForms(i)) Then       ' split the listbox1 line into three sections
                            TTblocktabler.ListBox1.Items.Add(AllprintForms(i))
                        End If
                    Next
                    Exit Sub
                End If
                Exit Sub
            End If

            If TTblocktabler.Visible = False Then
                ' CheckValid only shows a message. Its Exit Sub returns here, so placement is
                ' decided by the condition below.
                CheckValid()


                thisRow = DataGridView1.CurrentRow.Index
                thisCell = DataGridView1.CurrentCell.ColumnIndex
                ' One row one cell entry

                If Label3.Text <> "" And Len(Trim(DataGridView1(thisCell, thisRow).Value)) = 0 And _
                    Label6.Text <> "" And thisRow > 0 And thisCell > 0 Then


                    If Label4.Text = "0" Then
                        MsgBox("All lessons are allocated")
                        Exit Sub
                    End If
                    Dim i3 As Integer

                    If Integer.TryParse(Label4.Text, i3) AndAlso i3 > 0 Then
                        newValue = i3 - 1
                        Label4.Text = newValue.ToString()
                    End If

                    ' j is 0 and MultiSelect is off, so this writes the clicked cell as "<subject>
                    ' <room> <teacher>", e.g. "MAT R12 ABC".
                    DataGridView1.SelectedCells.Item(j).Value = Label3.Text _
                        & " " & Label6.Text & " " & Label7.Text
                    ' Every listbox line containing the subject is replaced by "<subject>
                    ' <count>". A subject contained in another key also matches.
                    foundneedle = Trim(Label3.Text)
                    For j3 As Integer = 0 To Tformttools.ListBox1.Items.Count - 1
                        If Tformttools.ListBox1.Items(j3).ToString.Contains(foundneedle) Then       ' split the listbox1 line into three sections
                            Tformttools.ListBox1.Items(j3) = Tformttools.ListBox1.Items(j3).ToString.Replace(Tformttools.ListBox1.Items(j3).ToString, foundneedle & " " & newValue)
                        End If
                    Next

                End If


            Else

                If Len(Trim(DataGridView1(thisCell, thisRow).Value)) <> 0 Then
                    MsgBox("Timeslot is taken")

                End If

            End If                    'end of non block processing except the first timeslot originally working

        End If


        ' .........................................................................
        ' Now we can do block placement and handover to a routine..

        If TTblocktabler.Visible = True Then                 'Ok then it is in block tabler and we are going to fill the dgv first with pink colored cells
            Dim cellCount As Integer
            Dim countBackRows As Integer
            ' k is 0 and MultiSelect is off, so this is the clicked cell. cellCount becomes its
            ' Maintt slot column, counted day by day as in the load.
            Dim cellSpot As Integer = DataGridView1.SelectedCells.Item(k).ColumnIndex
            Dim blockRow As Integer = DataGridView1.CurrentRow.Index
            Dim countBlockCells As Integer = 0
            countBackRows = DataGridView1.RowCount
            For cols2 = 1 To DataGridView1.ColumnCount - 1
                For rows2 = 1 To countBackRows - 1
                    countBlockCells = countBlockCells + 1
                    If cellSpot = cols2 And blockRow = rows2 Then
                        cellCount = countBlockCells
                    End If
                Next
            Next

            'Our 2 tries at placing a block 

            If TTblocktabler.Label6.Text <> "" Then

                Placeblocks(cellCount)           ' this will do alot of checking and looping stuff.
                'and should place the block if nothing is wrong 


            Else
                MsgBox("Please assemble block")
                Exit Sub

            End If
        End If
    End Sub
    ''' <summary>
    ''' Lists the teachers and rooms from Flexible that are not used in any examined slot, and shows
    ''' them in FrmFreeResources. greenRows and greenCols here are locals and hide the form's public
    ''' fields of the same names.
    ''' </summary>
    Private Sub ShowFreeResourcesForGreenSlots()
        ' Build List of All Green Cell Slots
        Dim greenRows As New List(Of Integer)
        Dim greenCols As New List(Of Integer)

        For Each row As DataGridViewRow In DataGridView1.Rows
            For Each cell As DataGridViewCell In row.Cells
                If cell.RowIndex > 0 AndAlso cell.ColumnIndex > 0 Then

                    ' Slots are collected when their own Style colour is LightGreen or White.
                    ' Cells still on the default (Empty) colour are left out.
                    If cell.Style.BackColor = Color.LightGreen OrElse cell.Style.BackColor = Color.White Then
                        greenRows.Add(cell.RowIndex)
                        greenCols.Add(cell.ColumnIndex)
                    End If
                End If
            Next
        Next

        If greenRows.Count = 0 Then
            MsgBox("No green slots found on the timetable.")
            Exit Sub
        End If
        ' Initialize Free Resource Lists
        Dim freeTeachersSet As New HashSet(Of String)
        Dim freeRoomsSet As New HashSet(Of String)

        ' The teacher code is the first space-separated word of each Flexible.ListBox1 line. The
        ' room code is the first comma-separated part of each ListBox2 line. Duplicates collapse
        ' in the set.
        For Each item In Flexible.ListBox1.Items
            Dim parts = item.ToString().Trim().Split(" "c)
            freeTeachersSet.Add(parts(0).Trim)
        Next

        For Each item In Flexible.ListBox2.Items
            Dim parts = item.ToString().Trim().Split(","c)
            freeRoomsSet.Add(parts(0).Trim)
        Next
        Dim allTeachersSet As New HashSet(Of String)(freeTeachersSet)
        Dim allRoomsSet As New HashSet(Of String)(freeRoomsSet)

        Dim blockedTeachers As New HashSet(Of String)
        Dim blockedRooms As New HashSet(Of String)
        Dim matchedCols As New HashSet(Of Integer)
        For k As Integer = 0 To greenRows.Count - 1
            Dim r = greenRows(k)
            Dim c = greenCols(k)

            ' Get the day name from this grid's row 0
            Dim dayName As String = DataGridView1.Rows(0).Cells(c).Value.ToString().Trim()

            ' Get the period name from DataGridView1 column 0 (e.g., "XX T 1")
            Dim periodName As String = DataGridView1.Rows(r).Cells(0).Value.ToString().Trim()

            ' Find matching column index in Maintt row 0 and row 1
            Dim matchedColIndex As Integer = -1
            For p As Integer = 1 To Maintt.DataGridView1.ColumnCount - 1
                Dim dayValue As Boolean = If(Maintt.DataGridView1.Rows(0).Cells(p).Value IsNot Nothing, Maintt.DataGridView1.Rows(0).Cells(p).Value.ToString().Trim() = dayName, False)
                Dim periodValue As Boolean = If(Maintt.DataGridView1.Rows(1).Cells(p).Value IsNot Nothing, Maintt.DataGridView1.Rows(1).Cells(p).Value.ToString().Trim() = periodName, False)

                If dayValue AndAlso periodValue Then
                    matchedColIndex = p
                    Exit For
                End If
            Next

            ' A slot with no matching Maintt column adds nothing to the blocked sets.
            If matchedColIndex <> -1 Then
                matchedCols.Add(matchedColIndex)
                ' Look in rows > 1 to find what is assigned in this column
                For Each row As DataGridViewRow In Maintt.DataGridView1.Rows
                    If row.Index > 1 Then
                        Dim cell As DataGridViewCell = row.Cells(matchedColIndex)
                        If cell.Value IsNot Nothing AndAlso Len(Trim(cell.Value.ToString)) > 0 Then
                            Dim blockInfo As String = cell.Value.ToString.Trim

                            ' Entries starting with HOM or HOG do not block any teacher or room.
                            If blockInfo.StartsWith("HOM") OrElse blockInfo.StartsWith("HOG") Then Continue For

                            Dim resources = blockInfo.Split("|")
                            For Each res As String In resources
                                Dim cleaned = res.Trim.TrimStart("*")
                                If Len(cleaned) = 0 Then Continue For

                                ' Each "|" part, with any "*" removed, reads as "<key> <room>
                                ' <teacher> ..." here. For example, "*ENG R12 ABC" blocks room R12
                                ' and teacher ABC. Parts under three words block nothing, and a
                                ' double space shifts the words.
                                Dim parts = cleaned.Split(" ")
                                If parts.Length >= 3 Then
                                    blockedTeachers.Add(parts(2).Trim) ' Teacher
                                    blockedRooms.Add(parts(1).Trim) ' Room
                                End If
                            Next
                        End If
                    End If
                Next
            End If

        Next

        ' Scan All Timetable Cells for occupied teachers and rooms on the timetable
        ' The Maintt slot columns of the green cells, not the editor's day columns.
        For Each columnIndex As Integer In matchedCols
            For Each row As DataGridViewRow In Maintt.DataGridView1.Rows

                ' Rows whose column 0 contains " N " are not scanned for used teachers and rooms.
                If row.Index <> 0 AndAlso row.Cells(0).Value IsNot Nothing AndAlso Not row.Cells(0).Value.ToString().Contains(" N ") AndAlso Not row.Cells(0).Value.ToString().Contains(" N ") AndAlso Not row.Cells(0).Value.ToString().Contains(" N ") Then
                    ' Regular teacher row

                    Dim cell As DataGridViewCell = row.Cells(columnIndex)

                    If cell.Value IsNot Nothing AndAlso Len(Trim(cell.Value.ToString)) > 0 Then
                        Dim blockInfo As String = cell.Value.ToString.Trim

                        Dim resources = blockInfo.Split("|")
                        For Each res As String In resources
                            Dim cleaned = res.Trim.TrimStart("*")
                            If Len(cleaned) = 0 Then Continue For

                            Dim parts = cleaned.Split(" ")
                            If parts.Length >= 3 Then
                                blockedTeachers.Add(parts(2).Trim) ' Teacher
                                blockedRooms.Add(parts(1).Trim) ' Room
                            End If
                        Next
                    End If
                End If
            Next
        Next

        ' What is left is free in every collected slot at once, hence "(none free in all slots)"
        ' when a list is empty.
        allTeachersSet.ExceptWith(blockedTeachers)
        allRoomsSet.ExceptWith(blockedRooms)
        allTeachersSet.ExceptWith(blockedTeachers)
        allRoomsSet.ExceptWith(blockedRooms)

        ' Display Results
        Dim displayedTeachers As New List(Of String)
        Dim displayedRooms As New List(Of String)

        ' Results keep the original Flexible list order and full line text. The sets only decide
        ' membership.
        For Each item In Flexible.ListBox1.Items
            Dim parts = item.ToString().Trim().Split(" "c)
            If allTeachersSet.Contains(parts(0).Trim()) Then
                displayedTeachers.Add(item.ToString().Trim())
            End If
        Next

        For Each item In Flexible.ListBox2.Items
            Dim parts = item.ToString().Trim().Split(","c)
            If allRoomsSet.Contains(parts(0).Trim()) Then
                displayedRooms.Add(item.ToString().Trim())
            End If
        Next

        If displayedTeachers.Count = 0 Then displayedTeachers.Add("(none free in all slots)")
        If displayedRooms.Count = 0 Then displayedRooms.Add("(none free in all slots)")

        ' This is -1 when nothing is selected in TTblocktabler.ListBox2.
        Dim selectedBlock As Integer = TTblocktabler.ListBox2.SelectedIndex

        Dim dlg As New InClass.FrmFreeResources(displayedTeachers, displayedRooms, greenRows.Count, selectedBlock)
        dlg.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Clears, in Maintt slot column cellCount, every row whose first five characters, trimmed,
    ''' equal todel. "*ENG" matches "*ENG R12 ABC", while a key over five characters never matches.
    ''' Cells of three characters or fewer, including empty ones, are skipped.
    ''' </summary>
    Private Sub RemoveBlockMain(ByVal cellCount As Integer, ByVal todel As String)

        Dim counto As Integer = 0
        For counto = 0 To Maintt.DataGridView1.RowCount - 1
            If Len(Maintt.DataGridView1(cellCount, counto).Value) > 3 Then
                If Trim(Mid(Maintt.DataGridView1(cellCount, counto).Value.ToString, 1, 5)) = Trim(todel) Then
                    Maintt.DataGridView1(cellCount, counto).Value = ""
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the assembled block in Label3 into Maintt slot column cellCount for every member row
    ''' listed in TTblocktabler.ListBox1. Every clash check runs before the first write, so a
    ''' refused block leaves Maintt unchanged.
    ''' </summary>
    Private Sub Placeblocks(ByVal cellCount As Integer)

        Dim m As Integer
        Dim j As Integer
        Dim memberName As String = ""
        Dim findRemove1 As String = ""
        Dim lessonsLeft As Integer

        ' First we need to check if the correct blockdata areas are on the cell clicked
        '==============================================================================


        If Label3.Text.StartsWith("*") And Len(Label3.Text) < 6 Then               ' no block info so let do something else
            ' A "*" name under six characters has no member lessons yet.
            MsgBox("Please assemble blockdata")
            Exit Sub
        End If
        CheckValid()

        ' =================================================================================================
        ' Block replacement .......12 April 2020


        If Label4.Text = "0" Then
            Exit Sub
        Else
            Dim result As Integer
            Dim stringTo = Trim(Label4.Text)
            ' Label4 must be a positive number to place. Otherwise only the listbox update below
            ' runs, with ko still 0.
            If Integer.TryParse(stringTo, result) AndAlso result > 0 Then
                ' Split Label3.Text into individual lessons
                Dim requiredTeachers As New List(Of String)

                ' Extract teacher names from Label3.Text
                ' Example: "*MAT T1 ROOM X | ENG T2 RM25 |"
                Dim lines As String() = Label3.Text.Trim().Split("|"c)
                ' The teacher is the second word of each "|" part, upper-cased. "*MAT T1 ROOM X |
                ' ENG T2 RM25 |" gives T1 and T2. The empty part after the last "|" is ignored.
                For Each line In lines
                    Dim parts = line.Trim().Split(" "c)
                    If parts.Length >= 3 Then
                        Dim teacherName = parts(1).Trim() ' still uppercase for now

                        If teacherName <> "" Then
                            requiredTeachers.Add(teacherName.ToUpper()) ' convert to uppercase Compare never direct
                        End If
                    End If
                Next

                ' First, scan the whole timetable to check if this room is already used anywhere
                ' in the time slot we are placing into
                For i = 0 To Maintt.DataGridView1.RowCount - 1
                    ' Every row of the slot column is scanned, headers included. Any entry whose
                    ' second word matches a required one stops the placement.
                    Dim cellVal = Maintt.DataGridView1(cellCount, i).Value

                    ' If nothing in the cell, skip
                    If cellVal IsNot Nothing Then
                        Dim cellText = cellVal.ToString().Trim()

                        ' Parse cell text: "*ENG T1 218 | MAT T2 214 |"
                        Dim blocksInCell As String()
                        blocksInCell = cellText.Split("|"c)

                        For Each blockItem In blocksInCell
                            Dim itemText = blockItem.Trim()
                            Dim itemParts As String()
                            itemParts = itemText.Split(" "c)

                            If itemParts.Length >= 3 Then
                                Dim teacherNameInCell = itemParts(1).Trim().ToUpper()


                                ' If this teacher name in the cell matches any required teacher, it's a clash
                                If requiredTeachers.Contains(teacherNameInCell) Then
                                    Dim clashRowName = If(Maintt.DataGridView1(0, i).Value IsNot Nothing, Maintt.DataGridView1(0, i).Value.ToString(), "")
                                    MsgBox("Room clash detected!" & vbCrLf & _
           "Room '" & teacherNameInCell & "' is already used in this timeslot" & vbCrLf & _
           "by class row: " & clashRowName, MsgBoxStyle.Exclamation, "Room Clash")
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                Next




                'First check if all teachers are free in the required timeslot

                For j = 0 To TTblocktabler.ListBox1.Items.Count - 1
                    memberName = Trim(TTblocktabler.ListBox1.Items.Item(j).ToString)        ' take the contents of each listbox line
                    For i = 0 To Maintt.DataGridView1.RowCount - 1      ' and check each row of the first column 
                        ' Empty cells are skipped. Listbox lines are trimmed but Maintt names are
                        ' not, so they must match exactly.
                        If Len(Maintt.DataGridView1(0, i).Value) > 0 Then
                            If Maintt.DataGridView1(0, i).Value.ToString = memberName Then               ' we have a match so lets add to the timetable
                                'Okay we have a match but do we have a conflict?

                                ' If Not we add it
                                Dim currentValue = Maintt.DataGridView1(cellCount, i).Value
                                ' Any text already in a member's slot refuses the whole block.
                                If currentValue IsNot Nothing AndAlso currentValue.ToString().Trim() <> "" Then
                                    MsgBox("Block can't be placed here." & vbCrLf & "Timeslot is taken!" & vbCrLf & "Current value: '" & currentValue.ToString().Trim() & "'", MsgBoxStyle.Exclamation)

                                    Exit Sub
                                End If

                            End If

                        End If
                    Next

                Next
                'If we get here we can put it in the timetable

                For j = 0 To TTblocktabler.ListBox1.Items.Count - 1
                    memberName = Trim(TTblocktabler.ListBox1.Items.Item(j).ToString)        ' take the contents of each listbox line
                    For i = 0 To Maintt.DataGridView1.RowCount - 1      ' and check each row of the first column 

                        If CStr(Maintt.DataGridView1(0, i).Value) = memberName Then               ' we have a match so lets add to the main table
                            Maintt.DataGridView1(cellCount, i).Value = Trim(Label3.Text)   ' we have matched the coulmn and line so put this lesson here in the block
                        End If
                    Next

                Next

                'Finally change the listbox2 value by one
                If Integer.TryParse(Label4.Text, lessonsLeft) Then

                    lessonsLeft = lessonsLeft - 1
                    Label4.Text = lessonsLeft.ToString

                End If
                'Also ensure that the label3text is also shown in the listbox3.
                DataGridView1.SelectedCells.Item(m).Value = Trim(Label3.Text)

            End If

            ' The key keeps its "*" here, e.g. "*MAT" from "*MAT T1 ROOM X | ...".
            findRemove1 = Label3.Text.Trim().Split("|"c)(0)
            For i As Integer = 0 To Tformttools.ListBox1.Items.Count - 1
                If Tformttools.ListBox1.Items(i).ToString.Contains(findRemove1) Then       ' split the listbox1 line into three sections
                    Tformttools.ListBox1.Items(i) = Tformttools.ListBox1.Items(i).ToString.Replace(Tformttools.ListBox1.Items(i).ToString, findRemove1 & " " & lessonsLeft)
                End If
            Next


        End If
        fileaction2.Myfileaction2(0)
        ' ====================================================================================================

    End Sub
    ''' <summary>
    ''' Reports the first missing item: nothing left, no subject, no teacher, no room. Teacher and
    ''' room are only checked when TTblocktabler is closed. It returns no result, so callers do not
    ''' stop on its messages.
    ''' </summary>
    Private Sub CheckValid()
        Dim i As Integer

        If Label4.Text = "0" Then
            MsgBox("Nothing to allocate")
            Exit Sub

        ElseIf DataGridView1.SelectedCells.Item(i).Value Is "" And _
            Label3.Text = "" Then
            DataGridView1.Refresh()
            MsgBox("Please select a subject to timetable")
            Exit Sub
        ElseIf Label7.Text = "" And TTblocktabler.Visible = False Then
            MsgBox("Please select a Teacher")
            ' A missing teacher also clears the room.
            Label6.Text = ""
        ElseIf Label6.Text = "" And TTblocktabler.Visible = False Then
            MsgBox("Please select a Room")
            Exit Sub
        End If

    End Sub
    Sub Commit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim unavailableText As String = "Unavailable"

        k = 0
        ' Display-only entries starting with "R(" or "T(", and the text "Unavailable", are blanked
        ' in the grid first so they are not committed.
        For i = 0 To DataGridView1.ColumnCount - 1
            For j = 0 To DataGridView1.RowCount - 1
                'So we need not to commit any entry of T(2) or R(13) or Unavailable
                If Len(DataGridView1(i, j).Value) > 0 AndAlso _
                    (DataGridView1(i, j).Value.ToString.StartsWith("R(") = True Or DataGridView1(i, j).Value.ToString.StartsWith("T(") = True Or _
                    DataGridView1(i, j).Value.ToString = unavailableText) Then
                    DataGridView1(i, j).Value = ""
                End If
            Next
        Next
        ' Walks days, then periods, so k follows Maintt's day-by-day slot order. With 6 periods,
        ' day 2 period 1 goes to column 7.
        For i = 1 To DataGridView1.ColumnCount - 1
            For j = 1 To DataGridView1.RowCount - 1
                k = k + 1
                Maintt.DataGridView1(k, selrow).Value = DataGridView1(i, j).Value
            Next
        Next

        ' The block tabler state is cleared before it is closed.
        If TTblocktabler.Visible = True Then
            TTblocktabler.Label6.Text = ""          ' box to hold block name
            TTblocktabler.ListBox3.Items.Clear()    ' box to hold data for specified block
            TTblocktabler.ListBox4.Items.Clear()
            TTblocktabler.Close()
        End If
        Label7.Text = ""                 'Teacher
        Label11.Text = ""
        Label14.Text = ""                'Time
        Label6.Text = ""                 'Room
        Label4.Text = "0"
        Label3.Text = ""
        ' Lets pending paint messages run before the save.
        Application.DoEvents()
        Maittools.Savemytimetable()
        Myfileaction2(0)
        Myfileaction2(5)
    End Sub

    ''' <summary>
    ''' Names are appended to Allotmentform.ListBox1 without clearing it, so each click adds them
    ''' again.
    ''' </summary>
    Private Sub GetAllotments_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Myfileaction2(5)
        Allotmentform.Show()

        For Each staffname As String In allTeachers
            Allotmentform.ListBox1.Items.Add(staffname)
        Next

    End Sub


    Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click

        currentteacher = ""
        Maittools.Show()

        Staffttable.Close()
        Flexible.Close()
        Tformttools.Close()
        TTblocktabler.Label6.Text = ""
        TTblocktabler.Close()
        Allotmentform.Close()
        Me.Close()
        ' Close does not end this handler, so the lines after it still run.
        Myfileaction2(5)
        Me.Close()

        Maintt.Button3.Enabled = True
        Maintt.Button4.Enabled = True
        Maintt.Button8.Enabled = True
    End Sub

    ''' <summary>
    ''' Resets per-cell colours on teaching rows so the row colour shows again; pink rows keep
    ''' theirs. Reset cells are no longer LightGreen, so they drop out of green-slot placement.
    ''' </summary>
    Friend Sub ClearBlockHighlighting()

        For rowIndex As Integer = 1 To DataGridView1.RowCount - 1
            If IsTeachingRow(rowIndex) Then
                For colIndex As Integer = 1 To DataGridView1.ColumnCount - 1
                    DataGridView1(colIndex, rowIndex).Style.BackColor = Color.Empty
                Next colIndex
            End If
        Next rowIndex
        DataGridView1.Refresh()

    End Sub


End Class
