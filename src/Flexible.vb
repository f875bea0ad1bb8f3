''' <summary>
''' Shows three overlapping lists: teacher codes, teachers by name and rooms. Each of the three
''' buttons makes one of them visible. Clicking an item sets the shared currentteacher or
''' currentroom, clears earlier teacher or room marks from the TformTT grid, and then calls
''' EnterUnavailable and Noclashes for that choice. When TTblocktabler is visible, the choice goes
''' into its ListBox3 or ListBox4 at the active row, and any entry other than "--" is first removed
''' with Del_teacher or Del_room. When generalflag is 1 (teachers) or 3 (rooms), the click also
''' fills and shows Staffttable.
''' </summary>
Public Class Flexible
    Public subTags As New List(Of String)
    ''' <summary>
    ''' One ToolTip serves all three list boxes, and each MouseMove handler sets only its own box's
    ''' entry.
    ''' </summary>
    Private toolTip As New ToolTip()
    ''' <summary>
    ''' TeacherTimeslotsAllotted sets this to the number of Maintt columns that mention
    ''' currentteacher, and it is reset to 0 on each call.
    ''' </summary>
    Friend counter As Integer = 0
    ''' <summary>
    ''' ListBox3_Click stores its chosen teacher here and copies it back into currentteacher after
    ''' the block-list update.
    ''' </summary>
    Public teachersaved As String = ""


    ''' <summary>
    ''' Matches the form to Tblocks or TformTT, whichever is visible; if both are visible, TformTT's
    ''' placement is applied last and wins.
    ''' </summary>
    Private Sub Flexible_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "All teachers on list"
        If Tblocks.Visible Then
            Me.Height = Tblocks.Height
            ' Matches Tblocks' height and sits 100 pixels left of its left edge.
            Me.Left = Tblocks.Left - 100
        End If
        If TformTT.Visible Then
            ' Mono centres a CenterScreen form after Load, which would put it over the editor.
            StartPosition = FormStartPosition.Manual
            ' Sits 150 pixels left of TformTT and takes its top and height.
            Me.Left = TformTT.Left - 150
            Me.Height = TformTT.Height
            Me.Top = TformTT.Top
        End If
        Myfileaction(140)
        'Display information only if listbox is empty
        'List of teachers
        If ListBox1.Items.Count = 0 Then
            Myfileaction(118)
        End If
        'List of Teachers defined
        Myfileaction(115)
        'List of rooms
        Myfileaction(114)
        ' The three list boxes are stacked at ListBox1's place and size, so only the visible one
        ' is seen; for example, a 400 by 600 form with a 25-pixel Button1 gives lists 385 wide and
        ' 530 high.
        ListBox1.Width = Me.Width - 15
        ListBox1.Height = Me.Height - (Button1.Height + 45)
        ListBox2.Width = ListBox1.Width
        ListBox2.Top = ListBox1.Top
        ListBox2.Left = ListBox1.Left
        ListBox2.Height = Me.Height - (Button1.Height + 45)
        ListBox3.Width = ListBox1.Width
        ListBox3.Top = ListBox1.Top
        ListBox3.Left = ListBox1.Left
        ListBox3.Height = Me.Height - (Button1.Height + 45)
        ' Configure the tooltip
        toolTip.AutoPopDelay = 1500 ' How long the tooltip stays visible
        toolTip.InitialDelay = 500  ' Delay before showing the tooltip
        toolTip.ReshowDelay = 500   ' Delay before reshowing the tooltip
        toolTip.ShowAlways = True   ' Always show the tooltip even if the control is not focused
    End Sub

    ''' <summary>
    ''' IndexFromPoint gives -1 when the pointer is not over an item, and the tooltip text is
    ''' replaced only when it differs, so moving within one item leaves it alone.
    ''' </summary>
    Private Sub ListBox1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListBox1.MouseMove
        ' Get the index of the item under the mouse pointer
        Dim index As Integer = ListBox1.IndexFromPoint(e.Location)
        If index <> -1 AndAlso index < ListBox1.Items.Count Then
            ' Set the tooltip text to the item text
            If toolTip.GetToolTip(ListBox1) <> ListBox1.Items(index).ToString() Then
                toolTip.SetToolTip(ListBox1, ListBox1.Items(index).ToString())
            End If
        End If
    End Sub
    Private Sub Flexible_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter
        Me.Focus()
    End Sub


    ''' <summary>
    ''' Same pattern as ListBox1, keeping ListBox3's own tooltip text.
    ''' </summary>
    Private Sub ListBox3_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListBox3.MouseMove
        ' Get the index of the item under the mouse pointer
        Dim index As Integer = ListBox3.IndexFromPoint(e.Location)
        If index <> -1 AndAlso index < ListBox3.Items.Count Then
            ' Set the tooltip text to the item text
            If toolTip.GetToolTip(ListBox3) <> ListBox3.Items(index).ToString() Then
                toolTip.SetToolTip(ListBox3, ListBox3.Items(index).ToString())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as ListBox1, keeping ListBox2's own tooltip text.
    ''' </summary>
    Private Sub ListBox2_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ListBox2.MouseMove
        ' Get the index of the item under the mouse pointer
        Dim index As Integer = ListBox2.IndexFromPoint(e.Location)
        If index <> -1 AndAlso index < ListBox2.Items.Count Then
            ' Set the tooltip text to the item text
            If toolTip.GetToolTip(ListBox2) <> ListBox2.Items(index).ToString() Then
                toolTip.SetToolTip(ListBox2, ListBox2.Items(index).ToString())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scans Maintt from column 1 and row 2, so column 0 and rows 0 and 1 are never counted; for
    ''' example, code "AB" in rows 3 and 5 of column 4 and in row 2 of column 7 gives counter = 2.
    ''' </summary>
    Private Sub TeacherTimeslotsAllotted()
        counter = 0
        For i = 1 To Maintt.DataGridView1.ColumnCount - 1
            For j = 2 To Maintt.DataGridView1.RowCount - 1
                ' The match needs a leading space, so a code at the very start of the cell value
                ' is not counted. Exit For leaves only the row loop, so counter rises by at most
                ' one per column, never per cell. Each call counts afresh for currentteacher.
                If Len(Maintt.DataGridView1(i, j).Value) > 0 AndAlso Maintt.DataGridView1(i, j).Value.ToString().Contains(" " & currentteacher) Then
                    counter += 1
                    Exit For
                End If

            Next
        Next
    End Sub

    ''' <summary>
    ''' Teacher chosen by code: validates, sets currentteacher, clears old teacher marks, marks the
    ''' new teacher's constraints, and then feeds the block tabler or Staffttable depending on which
    ''' is active.
    ''' </summary>
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        'Used to call up hours allocated to teacher
        If ListBox1.SelectedIndex <> -1 AndAlso ValidateSubjectSelection() Then
            ' SetCurrentTeacher takes the first word of the item, but the lines below overwrite it
            ' with the first two characters, trimmed: "ABC Jones" becomes "ABC" and then "AB".
            SetCurrentTeacher()
            ClearTeacherIndicators()
            If Staffttable.Visible = False AndAlso (TformTT.Label3.Text = "0" And YardDutyCover.Visible = False) Then
                MsgBox("Please select a subject")
                Exit Sub
            End If
            TformTT.Label11.Text = ""
            If Len(Trim(ListBox1.SelectedItem)) > 0 Then
                currentteacher = Trim(ListBox1.SelectedItem)
                currentteacher = Trim(Mid(currentteacher, 1, 2))
                'Allocate teacher to subject displayed
                Myfileaction(153)
                TformTT.Label7.Text = currentteacher
                TeacherTimeslotsAllotted()
                If YardDutyCover.Visible Then
                    ' Removes only LightCoral backgrounds in the yard-duty grid from row 2 and
                    ' column 1 on, and other colours stay.
                    For i = 2 To YardDutyCover.DataGridView1.Rows.Count - 1
                        For j = 1 To YardDutyCover.DataGridView1.Columns.Count - 1
                            If YardDutyCover.DataGridView1(j, i).Style.BackColor = Color.LightCoral Then
                                YardDutyCover.DataGridView1(j, i).Style.BackColor = Color.Empty
                            End If
                        Next
                    Next
                    YardDutyCover.Label2.Text = Trim(currentteacher)
                End If
                If TTblocktabler.Visible = False Then
                    For i = 1 To TformTT.DataGridView1.ColumnCount - 1
                        For j = 1 To TformTT.DataGridView1.RowCount - 1
                            If Len(TformTT.DataGridView1(i, j).Value) > 0 Then
                                ' Splits the cell on spaces and drops each word that starts with
                                ' "T(" and has no "R("; the rest are rejoined with single spaces,
                                ' so "Ma T(AB) R(12)" becomes "Ma R(12)" while "T(AB)R(12)" is
                                ' kept.
                                Dim words() As String = CStr(TformTT.DataGridView1(i, j).Value).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                                Dim keptWords As New List(Of String)
                                For Each word As String In words
                                    If Not (word.StartsWith("T(") And Not word.Contains("R(")) Then
                                        keptWords.Add(word)
                                    End If
                                Next
                                TformTT.DataGridView1(i, j).Value = String.Join(" ", keptWords.ToArray())
                            End If
                        Next
                    Next
                End If
                'Set constraints for current teacher on screen
                EnterUnavailable(1, "T")
                Noclashes(currentteacher, "T")
                ' In block mode, the teacher goes into the block list instead of Staffttable.
                If TTblocktabler.Visible Then AssignTeacherToBlock()
            End If
            TformTT.DataGridView1.Refresh()
            ' Runs even when the selected item was blank, using whatever currentteacher already
            ' holds.
            UpdateTeacherClashes()
            If generalflag = 1 Then
                Me.Text = "Teachers on list"
                currentteacher = Trim(ListBox1.SelectedItem)
                ' Unlike the earlier step, this keeps two characters without a final trim, so "A
                ' Smith" gives "A ".
                currentteacher = Microsoft.VisualBasic.Left(currentteacher, 2)
                TformTT.Label7.Text = currentteacher
                Staffttable.Label1.Text = currentteacher
                TformTT.DataGridView1.Refresh()
                Teachertable()
                Staffttable.Show()

                Staffttable.DataGridView1.ClearSelection()
                FileAction.MaximumTeachingLessons()
                Staffttable.entergrid()
            End If
            FileAction.MaximumTeachingLessons()
            ' Clearing the selection means a later click on empty space finds SelectedIndex -1 and
            ' does nothing.
            ListBox1.ClearSelected()
        End If
    End Sub
    ''' <summary>
    ''' Fails, with a message, only when Staffttable and YardDutyCover are both hidden and
    ''' TformTT.Label3 reads "0".
    ''' </summary>
    Private Function ValidateSubjectSelection() As Boolean
        If Staffttable.Visible = False AndAlso TformTT.Label3.Text = "0" AndAlso YardDutyCover.Visible = False Then
            MsgBox("Please select a subject")
            Return False
        End If
        Return True
    End Function
    Private Sub SetCurrentTeacher()
        ' String.Split returns at least one element, so the first word is taken; an item "AB
        ' Smith" gives "AB".
        Dim parts() As String = ListBox1.SelectedItem.ToString().Trim().Split(" "c)
        If parts.Length > 0 Then
            currentteacher = parts(0).Trim()
        End If
        Myfileaction(153)
        TformTT.Label7.Text = currentteacher
        TformTT.Label11.Text = ""
        If YardDutyCover.Visible Then
            YardDutyCover.Label2.Text = currentteacher
        End If
        TeacherTimeslotsAllotted()
    End Sub

    ''' <summary>
    ''' Tests the whole cell, not each word: a cell starting "T(" without "R(" is emptied, while a
    ''' cell like "Ma T(AB)" is left. Nothing is cleared while TTblocktabler is shown, and cells
    ''' holding Nothing are skipped.
    ''' </summary>
    Private Sub ClearTeacherIndicators()
        If TTblocktabler.Visible = False Then
            For i = 1 To TformTT.DataGridView1.ColumnCount - 1
                For j = 1 To TformTT.DataGridView1.RowCount - 1
                    Dim cellValue As String = TformTT.DataGridView1(i, j).Value
                    If cellValue IsNot Nothing Then
                        If cellValue.StartsWith("T(") AndAlso Not cellValue.Contains("R(") Then
                            TformTT.DataGridView1(i, j).Value = ""
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Refuses a teacher already in the block list; otherwise writes into row listind, and when
    ''' that row holds anything but the "--" placeholder, Del_teacher runs first.
    ''' </summary>
    Private Sub AssignTeacherToBlock()
        If TTblocktabler.ListBox3.Items.Contains(currentteacher) Then
            MsgBox("Teacher already in list")
            Exit Sub
        End If
        Dim teacherText As String = currentteacher
        Dim index As Integer = TTblocktabler.listind
        Dim innerTextToCheck As String = "--"
        If TTblocktabler.ListBox3.Items(index).ToString <> innerTextToCheck Then
            TTblocktabler.Del_teacher()
        End If
        TTblocktabler.ListBox3.Items(index) = teacherText
        currentteacher = teacherText
        ' Runs after every successful write, so the block tabler can recheck its rows.
        TTblocktabler.CheckIfAssignmentComplete()
    End Sub
    ''' <summary>
    ''' Marks unavailability before clashes, then repaints the grid and recomputes
    ''' MaximumTeachingLessons so the screen shows both markings.
    ''' </summary>
    Private Sub UpdateTeacherClashes()
        EnterUnavailable(1, "T")
        Noclashes(currentteacher, "T")
        TformTT.DataGridView1.Refresh()
        FileAction.MaximumTeachingLessons()
    End Sub

    ''' <summary>
    ''' Room chosen from the list: the code is the first three characters, trimmed, so "B12 Lab"
    ''' gives "B12" and "G1 Hall" gives "G1".
    ''' </summary>
    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click
        'Used to call up hours allocated to room
        If Len(Trim(ListBox2.SelectedItem)) > 0 Then
            currentroom = Trim(ListBox2.SelectedItem)
            currentroom = Trim(Mid(currentroom, 1, 3))

            TformTT.Label6.Text = currentroom
            If TTblocktabler.Visible = False Then
                For i = 1 To TformTT.DataGridView1.ColumnCount - 1
                    For j = 1 To TformTT.DataGridView1.RowCount - 1
                        If Len(TformTT.DataGridView1(i, j).Value) > 0 Then
                            ' Every cell starting "R(" is emptied, even when it also holds teacher
                            ' text.
                            If TformTT.DataGridView1(i, j).Value.ToString.StartsWith("R(") Then
                                TformTT.DataGridView1(i, j).Value = ""
                            End If
                        End If

                    Next
                Next
            End If
            ' The duplicate check runs after the grid is cleared, so a rejected room still leaves
            ' the old room marks removed.
            If TTblocktabler.ListBox4.Items.Contains(currentroom) And TTblocktabler.Visible = True Then
                MsgBox("Room already in list")
                Exit Sub
            End If
            EnterUnavailable(2, "R")
            Noclashes(currentroom, "R")
            ' Room timetable mode keeps three characters without trimming, then shows Staffttable
            ' for that room.
            If generalflag = 3 Then
                currentroom = Trim(ListBox2.SelectedItem)
                currentroom = Mid(currentroom, 1, 3)
                Staffttable.Label2.Text = currentroom
                Roomtable()
                Staffttable.Show()
                Staffttable.entergrid()
            End If
            If TTblocktabler.Visible = True Then
                ' The row comes from the block tabler's ListBox2 selection, and with no selected
                ' row the room is not placed.
                Dim rowIndex = TTblocktabler.ListBox2.SelectedIndex
                Dim innerTextToCheck = "--"
                If rowIndex = -1 Then Exit Sub
                If TTblocktabler.ListBox4.Items(rowIndex).ToString <> innerTextToCheck Then
                    TTblocktabler.Del_room()
                Else
                    TTblocktabler.ListBox4.Items(rowIndex) = currentroom
                End If
                ' The lock flag is set to True only for this write and reset right after.
                TTblocktabler._lockListBox4 = True
                TTblocktabler.ListBox4.Items(rowIndex) = currentroom
                TTblocktabler._lockListBox4 = False
            End If
        End If
        ' Runs whether or not an item was selected.
        TTblocktabler.CheckIfAssignmentComplete()
        ListBox2.ClearSelected()
    End Sub

    Private Sub Teacher_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'Specify list of teacher acronyms
        ListBox1.Visible = True
        ListBox2.Visible = False
        ListBox3.Visible = False
        Me.Text = "Teachers on list"

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        'Specify list of teacher names
        ListBox1.Visible = False
        ListBox2.Visible = False
        ListBox3.Visible = True
        ' The title adds mytxt to the teacher-name list's caption.
        Me.Text = "Teacher with " & mytxt
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        'Specify list of rooms
        ListBox1.Visible = False
        ListBox2.Visible = True
        ListBox3.Visible = False
        Me.Text = "Rooms on list"
    End Sub

    ''' <summary>
    ''' Teacher chosen by full name: the whole trimmed item is used as currentteacher, with no
    ''' shortening, unless generalflag is 1.
    ''' </summary>
    Private Sub ListBox3_Click(sender As Object, e As EventArgs) Handles ListBox3.Click
        'Used to call up hours allocated to teacher

        If ListBox3.Items.Count = 0 Then
            MsgBox("No teacher to select")
            Exit Sub
        End If

        TformTT.Label11.Text = ""
        If Len(Trim(ListBox3.SelectedItem)) > 0 Then
            currentteacher = Trim(ListBox3.SelectedItem)
            ' Counting runs before Myfileaction(153), in the reverse of the ListBox1 order.
            TeacherTimeslotsAllotted()
            'Allocate teacher to subject displayed
            Myfileaction(153)
            TformTT.Label7.Text = currentteacher
            If TTblocktabler.Visible = False Then
                For i = 1 To TformTT.DataGridView1.ColumnCount - 1
                    For j = 1 To TformTT.DataGridView1.RowCount - 1
                        If Len(TformTT.DataGridView1(i, j).Value) > 0 Then
                            Dim cellValueString = TformTT.DataGridView1(i, j).Value.ToString()
                            If cellValueString.StartsWith("T(") And Not cellValueString.Contains("R(") Then
                                TformTT.DataGridView1(i, j).Value = ""
                            End If
                        End If
                    Next
                Next
            End If
            ' The duplicate check comes after the grid is cleared, so an already-listed teacher
            ' still leaves the old marks removed.
            If TTblocktabler.Visible = True And TTblocktabler.ListBox3.Items.Contains(currentteacher) Then
                MsgBox("Teacher already on list")
                Exit Sub
            End If
            EnterUnavailable(1, "T")
            Noclashes(currentteacher, "T")
            teachersaved = currentteacher
            If TTblocktabler.Visible = True Then
                Dim index = TTblocktabler.listind
                Dim innerTextToCheck = "--"
                If TTblocktabler.ListBox3.Items(index).ToString <> innerTextToCheck Then
                    TTblocktabler.Del_teacher()

                End If
                ' As with rooms, the lock flag brackets the single write into ListBox3 at row
                ' listind.
                TTblocktabler._lockListBox3 = True
                TTblocktabler.ListBox3.Items(index) = teachersaved
                TTblocktabler._lockListBox3 = False

            End If

        End If
        TformTT.DataGridView1.Refresh()
        ' Restores the teacher saved above after the block-tabler calls.
        currentteacher = teachersaved
        TTblocktabler.CheckIfAssignmentComplete()
        If generalflag = 1 Then
            currentteacher = Trim(ListBox3.SelectedItem)
            ' Staffttable gets only the first two characters of the selected name.
            currentteacher = Microsoft.VisualBasic.Left(currentteacher, 2)

            TformTT.Label7.Text = currentteacher
            Staffttable.Label1.Text = currentteacher
            TformTT.DataGridView1.Refresh()
            Teachertable()
            Staffttable.Show()
            Staffttable.DataGridView1.ClearSelection()
            FileAction.MaximumTeachingLessons()

            Staffttable.entergrid()

        End If
        FileAction.MaximumTeachingLessons()
    End Sub

End Class
