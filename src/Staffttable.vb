Public Class Staffttable
    Dim changedcounter As Integer
#Region "Procedures"
    Private Sub Staffttable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If FileAction.printNum = 0 Then
            Me.Text += "  - Timetable:"
            Me.Top = TformTT.Top + 80
            Label3.Text = ""
            Label1.Text = ""
            Label5.Text = ""
        End If


        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DataGridView1.RowCount = TformTT.DataGridView1.RowCount
        DataGridView1.ColumnCount = TformTT.DataGridView1.ColumnCount
        ' Both loops start at 1 because row 0 and column 0 hold the headers. Cell (0,0) stays
        ' blank.
        For j = 1 To DataGridView1.RowCount - 1
            DataGridView1.Item(0, j).Value = TformTT.DataGridView1.Item(0, j).Value
        Next
        For i = 1 To DataGridView1.ColumnCount - 1
            DataGridView1.Item(i, 0).Value = TformTT.DataGridView1.Item(i, 0).Value
        Next
        If FileAction.generalflag = 1 Then
            Label1.Text = FileAction.currentteacher
            Mconstr.Teachertable()
            FileAction.MaximumTeachingLessons()
            Entergrid()

        End If

        If FileAction.generalflag = 3 Then
            Me.Text = "Rooms on list"
            Label1.Text = "Room Timetable"

            Label6.Visible = False
            Label4.Visible = False
        End If

        ' Entergrid leaves the last marked cell as current. Deselecting here stops the Unavailable
        ' button from acting on it.
        Me.DataGridView1.ClearSelection()
    End Sub

    Private Sub Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FileAction.generalflag = 0
        FileAction.currentteacher = ""
        TformTT.Label7.Text = ""
        TformTT.Close()
        Tformttools.Close()
        Flexible.Close()
        Me.Close()
        Maittools.Show()
    End Sub
    Private Sub DataGridView1_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        If e.Button = MouseButtons.Right AndAlso CStr(Me.DataGridView1(e.ColumnIndex, e.RowIndex).Value) = "Unavailable" Then
            Me.DataGridView1(e.ColumnIndex, e.RowIndex).Value = ""
        End If


    End Sub
    ' test on existing unavailable times
    Private Sub Unavailable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim RowIndex As Integer
        Dim ColumnIndex As Integer
        Dim teacherId As String
        'SETS UP AN INDEX ROW AND COLUMN 
        RowIndex = Me.DataGridView1.CurrentCell.RowIndex
        ColumnIndex = Me.DataGridView1.CurrentCell.ColumnIndex

        teacherId = Label1.Text.Trim()
        ' The ID must be a whole word of the lesson ("MAT R01 AB" or a block part), so "AT" leaves
        ' "MAT R01 JS" and an empty ID matches nothing.
        If (Not (TformTT.DataGridView1.Item(ColumnIndex, RowIndex).Value Is Nothing) AndAlso TformTT.DataGridView1.Item(ColumnIndex, RowIndex).Value.ToString.Split({" "c, "|"c}, StringSplitOptions.RemoveEmptyEntries).Contains(teacherId)) Then
            TformTT.DataGridView1.Item(ColumnIndex, RowIndex).Value = "" 'erases self
        End If
        If Label1.Text = "" Then
            MsgBox("Please select a teacher")
            Exit Sub
        End If


        For Each cell As DataGridViewCell In DataGridView1.SelectedCells
            ' Row 0 and column 0 hold the headers, so they are never marked.
            If cell.RowIndex > 0 AndAlso cell.ColumnIndex > 0 Then
                cell.Value = Button2.Text.Trim
            End If

        Next

    End Sub
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Cancel leaves both the list and the master timetable untouched.
        If MsgBox("Reminder: check teacher/room unavailability for the slots involved before swapping." & Chr(13) &
                  Chr(10) & "Continue with swap?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Check Unavailability") = MsgBoxResult.Cancel Then
            Exit Sub
        End If


        Dim record As String
        Dim marker As String
        'sets up variables for identifying swap cell values in teacher slots and days
        Dim col, row As Integer

        record = ""

        marker = Trim(Button2.Text)
        'finds swap cell values in teacher slots and days
        col = 0
        row = 0
        'erase each holding area item related to this teachers unavailable being changed

        For i = fileaction2.TempListC.Count - 1 To 0 Step -1

            If fileaction2.TempListC(i).Split(" "c)(0) = Trim(FileAction.currentteacher) Then
                'remove from thelist
                fileaction2.TempListC.RemoveAt(i)
            End If
        Next
        For row = 1 To DataGridView1.RowCount - 1
            For col = 1 To DataGridView1.ColumnCount - 1
                ' A cell never filled means no teacher or room has been loaded (the room view before a
                ' room is picked), so there is nothing to save.
                If DataGridView1.Item(col, row).Value Is Nothing Then Exit Sub
                If DataGridView1.Item(col, row).Value.ToString <> "" And DataGridView1.Item(col, row).Value.ToString = marker Then

                    ''days secrion

                    Dim dayName As String = ""
                    Dim period As String = ""

                    If DataGridView1.Item(col, 0).Value IsNot Nothing Then
                        dayName = DataGridView1.Item(col, 0).Value.ToString.Trim()
                    End If

                    'time secrion

                    If DataGridView1.Item(0, row).Value IsNot Nothing Then
                        ' Only the text before the first space is kept, so the key matches the
                        ' master grid's row 1, which is cut the same way below.
                        period = DataGridView1.Item(0, row).Value.ToString.Trim().Split(" "c)(0)
                    End If

                    ' Each marked cell adds " row,col,day,period". With ID T1 and two cells the
                    ' record becomes "T1 2,2,Tuesday,9:35 3,2,Tuesday,10:25". Entergrid splits the
                    ' record on spaces, so day or period text that holds a space is broken into
                    ' pieces and reload warns about an invalid cell index.
                    record = record & " " & row.ToString & "," & col.ToString & "," & dayName & "," & period

                End If
            Next
        Next

        ' add this record to all timetable delete list
        '^^^^^^^^^^^^^^^^EDITED TIMETABLE TABLE^^^^^^^^^^^^
        Dim markedSlots As New List(Of String)()

        For row = 1 To DataGridView1.RowCount - 1
            For col = 1 To DataGridView1.ColumnCount - 1
                If DataGridView1.Item(col, row).Value.ToString <> "" Then
                    If DataGridView1.Item(col, row).Value.ToString = marker Then
                        Dim dayName As String = ""
                        Dim period As String = ""
                        If DataGridView1.Item(col, 0).Value IsNot Nothing Then
                            dayName = DataGridView1.Item(col, 0).Value.ToString.Trim()
                        End If
                        If DataGridView1.Item(0, row).Value IsNot Nothing Then
                            'code to take numbers and split
                            Dim rowStr As String = DataGridView1.Item(0, row).Value.ToString.Trim()
                            Dim rowParts() As String = rowStr.Split(" "c)
                            period = rowParts(0)

                        End If

                        markedSlots.Add(dayName & "|" & period)
                    End If
                End If
            Next
        Next
        'loops through all timetable
        For col = 1 To Maintt.DataGridView1.ColumnCount - 1
            ' Get the value in the first row of the current column
            Dim dayName As String = ""
            Dim period As String = ""
            If Maintt.DataGridView1.Item(col, 0).Value IsNot Nothing Then
                dayName = Maintt.DataGridView1.Item(col, 0).Value.ToString().Trim()
            End If
            If Maintt.DataGridView1.Item(col, 1).Value IsNot Nothing Then
                'code to take numbers and split
                Dim rowStr As String = Maintt.DataGridView1.Item(col, 1).Value.ToString.Trim()
                Dim rowParts() As String = rowStr.Split(" "c)
                period = rowParts(0)

            End If

            ' Check if the day|period pair is in the list
            If markedSlots.Contains(dayName & "|" & period) Then
                ' Loop through each row from 2 to last row
                For row = 2 To Maintt.DataGridView1.RowCount - 1
                    Dim cellText As String = ""
                    If Maintt.DataGridView1.Item(col, row).Value IsNot Nothing Then
                        cellText = Maintt.DataGridView1.Item(col, row).Value.ToString()
                    End If

                    ' Check if the cell holds the teacher's (or room's) ID as a whole word
                    If cellText.Split({" "c, "|"c}, StringSplitOptions.RemoveEmptyEntries).Contains(Trim(FileAction.currentteacher)) Then
                        ' Clear the cell content
                        Maintt.DataGridView1.Item(col, row).Value = ""
                    End If
                Next
            End If
        Next


        If Text = "Rooms on list" Then
            record = Label2.Text.Trim & record
        Else
            ' The ID is joined to record, which starts with a space, so the ID becomes the first
            ' space-separated token, the one Entergrid skips. With no cells marked the record is
            ' the ID alone, and it still replaces the old record.
            record = Label1.Text.Trim & record
        End If

        Maittools.Savemytimetable()
        ' Added after the old records for this ID were removed, so the list ends with one record
        ' for it.
        fileaction2.TempListC.Add(record)
        fileaction2.Myfileaction2(17)

    End Sub

    'builds grid from the holding file
    Sub Entergrid()

        ' The counter is raised before the check below, so that check depends only on the grid
        ' having columns.
        changedcounter += 1
        fileaction2.Myfileaction2(18)
        Dim cellindex As String = ""
        Dim replacement As String = "Unavailable"
        Dim cellinfo() As String
        Dim entryIndex As Integer
        Dim recordIndex As Integer
        Dim rowenum As Integer
        Dim record As String = ""

        Dim rown As Integer
        Dim coln As Integer
        coln = DataGridView1.ColumnCount - 1
        rown = DataGridView1.RowCount - 1

        ' Room mode reuses currentteacher as the lookup key. Close resets it to empty.
        If FileAction.generalflag = 3 Then
            FileAction.currentteacher = FileAction.currentroom
        End If

        If changedcounter > 0 And coln <> -1 Then
            For recordIndex = 0 To fileaction2.TempListC.Count - 1
                If Len(fileaction2.TempListC(recordIndex).ToString) > 0 And FileAction.currentteacher <> "" _
                    Then
                    record = fileaction2.TempListC(recordIndex).ToString

                    If record.Split(" "c)(0) = Trim(FileAction.currentteacher) Then

                        Dim entries() As String = record.Split(" ")

                        ' Index 0 is the ID, so cell entries start at 1.
                        For entryIndex = 1 To entries.Length - 1

                            'CHANGING FROM FILE FORM TO GRID FORM
                            'get cell index
                            cellindex = entries(entryIndex)

                            cellinfo = cellindex.Split(",")
                            Dim rowValue As Integer
                            Dim colValue As Integer
                            ' Only the stored row and column are used on reload. Slot and day text
                            ' is ignored, so records point at grid positions, not named slots.
                            If cellinfo.Length > 1 AndAlso Integer.TryParse(cellinfo(0), rowValue) AndAlso Integer.TryParse(cellinfo(1), colValue) Then

                                ' Positions outside 1..rown and 1..coln match nothing and are
                                ' dropped without a message.
                                For rowenum = 1 To rown

                                    If rowenum = rowValue Then
                                        For colenum = 1 To coln
                                            If colenum = colValue Then
                                                'add new value to target cell
                                                DataGridView1.CurrentCell = DataGridView1.Item(colValue, rowValue)
                                                DataGridView1.CurrentCell.Value = replacement

                                            End If
                                        Next
                                    End If
                                Next
                            Else
                                ' Handle the case when the cellinfo contains "1C0" or any other invalid data
                                MessageBox.Show("Invalid cell index data at line " & entryIndex & ": " & cellindex, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End If

                        Next
                    End If
                End If
            Next
        End If
        ' Mono sizes AllCells columns only when the mode is set, not when the cells fill later.
        DataGridView1.AutoResizeColumns()

    End Sub
    Protected Friend Sub IfListbox()
        'puts lesson slots down column 1
        Dim dayz As Integer
        Dim p As Integer
        Dim h As Integer
        'X is cycle days)  
        DataGridView1.ColumnCount = FileAction.daysincycle + 1
        DataGridView1.RowCount = FileAction.numbertimeslots + 1
        'Y is lesson slots
        For p = 1 To DataGridView1.RowCount - 1
            DataGridView1(0, p).Value = Mconstr.arrtime(dayz)
            dayz += 1
        Next p
        'Y is cycle days)  
        dayz = 0
        ' A blank arrinit entry is skipped without using up a column, because p is stepped back.
        ' arrinit therefore needs at least daysincycle non-blank entries, or dayz runs past its
        ' end.
        For p = 1 To FileAction.daysincycle
            If Len(Trim(Mconstr.arrinit(dayz))) > 0 Then
                DataGridView1(p, 0).Value = Mconstr.arrinit(dayz)
            Else : p = p - 1
            End If

            dayz += 1
        Next p
        Dim cellrow As Integer
        Dim cellcol As Integer
        cellrow = 1
        cellcol = 1

        ' Fills down each column, then moves right. With 5 slot rows the 6th value goes to (2,1).
        ' If Maintt has more columns than this grid has cells, cellcol runs past the last column.
        For h = 1 To Maintt.DataGridView1.ColumnCount - 1
            'FILLING IN VALUE
            DataGridView1(cellcol, cellrow).Value = Trim(FileAction.roomselected)
            If cellrow < DataGridView1.RowCount - 1 Then
                cellrow += 1
            Else : cellrow = 1 : cellcol += 1

            End If
        Next h

    End Sub
#End Region

End Class
