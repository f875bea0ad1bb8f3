''' <summary>
''' Manages one block of lessons. ListBox1 holds the block's form groups, and ListBox2, ListBox3 and
''' ListBox4 hold subjects, teachers and rooms paired by index, so row k of each list describes one
''' subject with its teacher and room. Picking a subject sets the shared listind, moves the other
''' two lists to that row and disables ListBox2 until CheckIfAssignmentComplete sees a teacher and a
''' room on that row. Clicking an assigned teacher or room strips its T(...) or R(...) marker from
''' TformTT's grid and restores the "--" placeholder. Assemble_Click runs HighlightValidBlockSlots,
''' which reads TimeTable2.txt to colour free slots green; it then builds the block string in
''' Label6, writes it into the chosen TformTT cells and the matching Maintt cells, and lowers the
''' remaining lesson count. listind, flexflag, mytxt and Label6 carry state between these handlers.
''' </summary>
Public Class TTblocktabler

    ''' <summary>
    ''' Row being assigned, shared by ListBox2_Click, Del_room, Del_teacher, ListBox3_Click,
    ''' ListBox4_MouseDown and CheckIfAssignmentComplete; the same index addresses ListBox2,
    ''' ListBox3 and ListBox4.
    ''' </summary>
    Friend listind As Integer = 0
    ''' <summary>
    ''' Set while ListBox4.SelectedIndex is changed from inside its own SelectedIndexChanged
    ''' handler, so the nested event returns at once instead of re-entering.
    ''' </summary>
    Public _lockListBox4 As Boolean = False
    ''' <summary>
    ''' Same re-entry guard as _lockListBox4, for ListBox3.
    ''' </summary>
    Public _lockListBox3 As Boolean = False
    ' --------------------------------------------------------------------------------------------
    ' Allows for the creation of blocks
    ' --------------------------------------------------------------------------------------------
    Public Sub TTblocktabler_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Text = My.Resources._BlockManager
        ' Places this form at TformTT's left edge and 160 pixels above its top.
        Left = TformTT.Left
        Top = TformTT.Top - 160
        Label1.Text = My.Resources._Forms_in_Block
        Label2.Text = My.Resources._Subjects_in_Block
        Label3.Text = My.Resources._Teachers_in_Block
        Label4.Text = My.Resources._Rooms_in_Block
        ' An empty Label6 means no block string has been assembled yet; Assemble_Click,
        ' Label6_Click and Button4_Click all test or rebuild its text.
        Label6.Text = ""

        Myfileaction(132) 'get listbox1 from tempblock.txt
        ' Adds "--" placeholders only when ListBox3 and ListBox4 are still empty, keeping them
        ' index-aligned with ListBox2.
        InitListBox34()
    End Sub

    ' --------------------------------------------------------------------------------------------
    ' Del_room deletes rooms from the listboxes.
    ' --------------------------------------------------------------------------------------------
    Friend Sub Del_room()
        ' Only the selected room is removed; listind is updated to that row so
        ' CheckIfAssignmentComplete checks the same row.
        If ListBox4.Items.Count > 0 Then
            Dim room As String = "--"
            Dim roomMarker As String
            Dim withoutMarker As String
            listind = ListBox4.SelectedIndex
            room = ListBox4.SelectedItem.ToString
            ' For room S12 the marker is "R(S12)", so a cell reading "Maths T(ABC) R(S12)" becomes
            ' "Maths T(ABC)" after the Replace and Trim below.
            roomMarker = "R(" & room & ")"
            For Each row As DataGridViewRow In TformTT.DataGridView1.Rows
                For Each cell As DataGridViewCell In row.Cells
                    ' Len returns 0 for an empty cell value, and AndAlso then skips the ToString
                    ' calls.
                    If Len(cell.Value) > 0 AndAlso (cell.Value.ToString.Contains(room) And cell.Value.ToString.Contains(roomMarker)) Then
                        withoutMarker = cell.Value.ToString.Replace(roomMarker, "")
                        cell.Value = Trim(withoutMarker)
                    End If
                Next
            Next
            ' Restores the placeholder, which makes Assemble_Click refuse to run until a room is
            ' chosen again.
            ListBox4.Items(listind) = "--"
        End If

        TformTT.Refresh()
        currentteacher = ""
        ' Has no effect while the row still holds "--", because CheckIfAssignmentComplete only
        ' ever enables ListBox2.
        CheckIfAssignmentComplete()
    End Sub
    ' --------------------------------------------------------------------------------------------
    ' Del_Teacher deletes a teacher from listboxes
    ' --------------------------------------------------------------------------------------------
    Friend Sub Del_teacher()
        Dim teacher As String = "--"
        Dim teacherMarker As String = ""
        Dim withoutMarker As String
        ' Falls back to the row chosen in ListBox2 when nothing is selected in ListBox3.
        If ListBox3.SelectedIndex = -1 Then ListBox3.SelectedIndex = listind

        If ListBox3.Items.Count > 0 And Not (ListBox3.SelectedIndex = -1) Then
            teacher = ListBox3.SelectedItem.ToString
            listind = ListBox3.SelectedIndex
            ' For teacher ABC the marker is "T(ABC)"; only that marker is removed, and the rest of
            ' each cell's text is kept.
            teacherMarker = "T(" & teacher & ")"
            For Each row As DataGridViewRow In TformTT.DataGridView1.Rows
                For Each cell As DataGridViewCell In row.Cells
                    If Len(cell.Value) > 0 AndAlso (cell.Value.ToString.Contains(teacher) And cell.Value.ToString.Contains(teacherMarker)) Then
                        withoutMarker = cell.Value.ToString.Replace(teacherMarker, "")
                        cell.Value = Trim(withoutMarker)
                    End If
                Next
            Next
            withoutMarker = ""
        End If
        TformTT.Refresh()
        currentteacher = ""
        ' Unlike Del_room, this leaves the ListBox3 entry in place; ListBox3_Click writes "--"
        ' after this returns.
        CheckIfAssignmentComplete()
    End Sub

    ' --------------------------------------------------------------------------------------------
    ' Assemble() when pressed puts all BLOCK information into DataGridView1
    ' --------------------------------------------------------------------------------------------
    Private Sub Assemble_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Every row must have a real teacher and room; a single "--" placeholder stops assembly
        ' before anything is coloured or written.
        If ListBox3.Items.Contains("--") OrElse ListBox4.Items.Contains("--") Then
            MsgBox("Please assign all teachers and rooms before assembling.", MsgBoxStyle.Exclamation, "Incomplete Block")
            Exit Sub
        End If
        ' Colours the usable TformTT slots green, and greenCount below relies on those colours.
        HighlightValidBlockSlots()
        Dim lastSubjectIndex As Integer = ListBox2.Items.Count - 1
        Dim lastTeacherIndex As Integer = ListBox3.Items.Count - 1
        Dim lastRoomIndex As Integer = ListBox4.Items.Count - 1 'last element, number of rooms
        Dim InputStr As String = ""
        Dim InputStr2 As String = ""
        Dim nodeteacher As New List(Of String)
        Dim noderoom As New List(Of String)
        Label6.Text = ""
        Dim blockLabel As String = TformTT.Label3.Text
        ' Keeps only the first five characters of the block label, dropping any block string
        ' appended by an earlier assembly, e.g. "BlkA1|Ma R1 T1|" becomes "BlkA1".
        If Len(blockLabel) > 5 Then TformTT.Label3.Text = blockLabel.Substring(0, 5)

        'cycle through until template exists in tempblock.txt.
        If Label6.Text <> "" Then
            TformTT.Label3.Text = Label6.Text
            Dim assembledText As String = Trim(Label6.Text) : TformTT.Label3.Text = Label6.Text
            Dim wholeline() As String = assembledText.Split("|")
            Dim m As Integer
            For m = 1 To wholeline.Length - 2
                wholeline(m) = Trim(wholeline(m))
                Dim temp() As String = wholeline(m).Split(" ")
                nodeteacher.Add(temp(1))
                noderoom.Add(temp(2))
            Next
            For k = 0 To nodeteacher.Count - 1 : Noclashes(nodeteacher(k), "R") : Next
            For k = 0 To noderoom.Count - 1 : Noclashes(nodeteacher(k), "T") : Next
            Exit Sub
        End If

        'Template didn't exist so assemble all information from datagridview into general pattern.
        'first make teacherroom string
        If lastSubjectIndex = lastTeacherIndex And lastTeacherIndex = lastRoomIndex Then
            ' Reached only when subjects, teachers and rooms have equal counts. With subjects Ma,
            ' En, rooms R1, R2 and teachers T1, T2, InputStr becomes "|Ma R1 T1|En R2 T2", in the
            ' order subject, room, teacher.
            For k = 0 To ListBox2.Items.Count - 1
                InputStr = Trim(InputStr & "|") & Trim(ListBox2.Items(k).ToString)
                InputStr = Trim(InputStr) & " " & Trim(ListBox4.Items(k).ToString) 'add room
                InputStr = Trim(InputStr) & " " & Trim(ListBox3.Items(k).ToString) 'add teacher
            Next

            'then make roomteacher string
            For k = 0 To ListBox2.Items.Count - 1
                ' The same triples joined by commas instead: ", Ma R1 T1, En R2 T2".
                InputStr2 &= ","
                InputStr2 &= " " & Trim(ListBox2.Items(k).ToString)
                InputStr2 &= " " & Trim(ListBox4.Items(k).ToString) 'add room
                InputStr2 &= " " & Trim(ListBox3.Items(k).ToString) 'add teacher
            Next

            'save this info tempblock.txt
            mytxt = Trim(TformTT.Label3.Text) & Trim(InputStr2)
            ' mytxt is set just before this call to the block label plus the comma list, e.g.
            ' "BlkA1, Ma R1 T1, En R2 T2".
            Myfileaction(23) 'append listbox1 to list file
        Else
            MessageBox.Show(Staffttable, "Entries don't match")
            Exit Sub
        End If
        fileaction2.TempListC.Clear()

        ' The trailing bar gives "BlkA1|Ma R1 T1|En R2 T2|"; Label6_Click depends on this layout,
        ' with the label first and an empty piece after the last bar.
        Label6.Text = Trim(TformTT.Label3.Text) & Trim(InputStr & "|")
        TformTT.Label3.Text = Label6.Text
        Dim blockText As String = Label6.Text

        ' Counts the slots HighlightValidBlockSlots marked free, so it can be compared with the
        ' lessons still to be placed.
        Dim greenCount As Integer = 0
        For Each row As DataGridViewRow In TformTT.DataGridView1.Rows
            For Each cell As DataGridViewCell In row.Cells
                If cell.Style.BackColor = Color.LightGreen Then
                    greenCount += 1
                End If
            Next
        Next

        ' Parse the lesson count from Label4
        Dim nLessons As Integer = 0
        ' TformTT.Label4 holds the block's remaining lesson count; non-numeric text ends assembly
        ' with nothing written.
        If Not Integer.TryParse(TformTT.Label4.Text, nLessons) Then
            MsgBox("Invalid lesson count in Label4")
            Exit Sub
        End If

        ' Only proceed if there are enough valid slots
        If greenCount <= nLessons Then
            'Add BLOCK information
            TformTT.greenRows = New List(Of Integer)()
            ' greenRows and greenCols are parallel lists: entry i of each gives the row and column
            ' of one slot that receives the block.
            TformTT.greenCols = New List(Of Integer)()
            For Each row As DataGridViewRow In TformTT.DataGridView1.Rows
                For Each cell As DataGridViewCell In row.Cells
                    ' Row 0 and column 0 hold the day and period headers, so only interior cells
                    ' are recorded.
                    If cell.RowIndex > 0 AndAlso cell.ColumnIndex > 0 Then
                        ' Only consider period cells (not headers)
                        If cell.Style.BackColor = Color.LightGreen OrElse cell.Style.BackColor = Color.White Then
                            ' White cells are collected as well as green ones, and the fill loop
                            ' below writes to both kinds.
                            TformTT.greenRows.Add(cell.RowIndex)
                            TformTT.greenCols.Add(cell.ColumnIndex)
                        End If
                    End If
                Next
            Next

            ' Now fill all previously collected green cells
            For Each row As DataGridViewRow In TformTT.DataGridView1.Rows
                For Each cell As DataGridViewCell In row.Cells
                    If cell.Style.BackColor = Color.LightGreen OrElse cell.Style.BackColor = Color.White Then
                        ' Every LightGreen or White cell gets the block string, and its colour is
                        ' reset to Color.Empty so a later assembly no longer counts or fills it.
                        cell.Value = blockText
                        cell.Style.BackColor = Color.Empty
                    End If
                Next
            Next
            ' Maps each filled TformTT slot to a Maintt column by its day heading (row 0 of the
            ' slot's column) and its period heading (column 0 of the slot's row).
            For rowIndex As Integer = 0 To TformTT.greenRows.Count - 1
                Dim mainRow As Integer = TformTT.greenRows(rowIndex)
                Dim mainCol As Integer = TformTT.greenCols(rowIndex)

                ' Get the labels from the timetable (TformTT)
                Dim dayLabel As String = TformTT.DataGridView1.Rows(0).Cells(mainCol).Value.ToString.Trim
                Dim periodLabel As String = TformTT.DataGridView1.Rows(mainRow).Cells(0).Value.ToString.Trim

                ' Find the corresponding column in Maintt (root timetable)
                Dim mainttCol As Integer = -1
                For j As Integer = 1 To Maintt.DataGridView1.ColumnCount - 1
                    ' Takes the first Maintt column whose row 0 matches the day and whose row 1
                    ' matches the period; mainttCol stays -1 when no column matches, and that slot
                    ' is then skipped.
                    If (Maintt.DataGridView1.Rows(0).Cells(j).Value IsNot Nothing AndAlso
                       Maintt.DataGridView1.Rows(0).Cells(j).Value.ToString.Trim = dayLabel) And
                       (Maintt.DataGridView1.Rows(1).Cells(j).Value IsNot Nothing AndAlso
                       Maintt.DataGridView1.Rows(1).Cells(j).Value.ToString.Trim = periodLabel) Then
                        mainttCol = j
                        Exit For
                    End If
                Next

                ' Now, for each form group in ListBox1.Items, fill in the correct row and column in Maintt
                If mainttCol <> -1 Then
                    ' For each form group, the first Maintt row below the two header rows whose
                    ' first cell equals the group name receives the block string in the matched
                    ' column.
                    For Each formGroup As Object In ListBox1.Items
                        Dim formGroupLabel As String = formGroup.ToString.Trim
                        For Each ttRow As DataGridViewRow In Maintt.DataGridView1.Rows
                            ' Start from row 2 (skip headers)
                            If ttRow.Index > 1 AndAlso ttRow.Cells(0).Value IsNot Nothing AndAlso
                               ttRow.Cells(0).Value.ToString.Trim = formGroupLabel Then
                                ' Write the block name (blockText) into the cell where the form group row meets the slot column
                                Maintt.DataGridView1.Rows(ttRow.Index).Cells(mainttCol).Value = blockText
                                ' Stops at the first matching row, so a group name that appears
                                ' twice updates only its first row.
                                Exit For
                            End If
                        Next
                    Next
                End If
            Next
            ' change number of lessons remaining for this block to be distributed
            If Integer.TryParse(TformTT.Label4.Text, nLessons) Then
                ' Subtracts the number of slots just filled, e.g. Label4 "5" with two slots filled
                ' becomes "3".
                nLessons -= TformTT.greenRows.Count
                TformTT.Label4.Text = nLessons.ToString()
            End If

            ' reduce values in Tformttools if needed
            Dim formName As String = TformTT.Label3.Text.Split("|"c)(0).TrimStart("*"c).Trim()
            For i As Integer = 0 To Tformttools.ListBox1.Items.Count - 1
                Dim item As String = Tformttools.ListBox1.Items(i).ToString()
                If item.Contains(formName) Then
                    ' Each Tformttools entry containing that name is rewritten with the new
                    ' remaining count, e.g. "*BlkA1 3".
                    Tformttools.ListBox1.Items(i) = "*" & formName & " " & TformTT.Label4.Text
                End If
            Next
        Else
            ' With more green slots than lessons left, no cells are written; only the assembled
            ' string is shown in TformTT.Label3.
            TformTT.Label3.Text = Label6.Text
        End If
        Exit Sub
    End Sub

    ' --------------------------------------------------------------------------------------------
    ' EXIT() when pressed, closes dialogue box
    ' --------------------------------------------------------------------------------------------
    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Close raises FormClosing, which clears the block highlighting, and the statements below
        ' still run afterwards.
        Me.Close()
        TformTT.Label3.Text = "--"
        TformTT.Label7.Text = "--"
        ' Resets TformTT's block label, Label7 and remaining lesson count to their idle values.
        TformTT.Label4.Text = "0"
        Label6.Text = ""
        Tformttools.ListBox1.ClearSelected()
        ' This loop checks each cell and clears cells which show new teacher - room association
        For Each row As DataGridViewRow In TformTT.DataGridView1.Rows
            For Each cell As DataGridViewCell In row.Cells
                If cell.Value IsNot Nothing Then
                    Dim cellValue = cell.Value.ToString()
                    ' Clears the whole cell whenever it holds any T( or R( marker, whereas
                    ' Del_room and Del_teacher strip only one marker.
                    If cellValue.Contains("T(") OrElse cellValue.Contains("R(") Then
                        cell.Value = ""
                    End If
                End If
            Next
        Next
    End Sub

    Private Sub TTblocktabler_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every way of closing the form, not only the Exit button.
        TformTT.ClearBlockHighlighting()
    End Sub

    Friend Sub CheckIfAssignmentComplete()
        ' The bounds check keeps a stale listind from indexing past either list after they are
        ' rebuilt.
        If Me.Visible = True AndAlso listind >= 0 AndAlso listind < ListBox3.Items.Count AndAlso listind < ListBox4.Items.Count Then
            If ListBox3.Items(listind).ToString <> "--" AndAlso ListBox4.Items(listind).ToString <> "--" Then
                ' Only ever enables ListBox2; callers disable it when a teacher or room is
                ' removed.
                ListBox2.Enabled = True
            End If
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Label6.Text = ""
        Dim blockLabel As String = TformTT.Label3.Text
        ' Same reset as the start of Assemble_Click: clears the assembled string and cuts
        ' TformTT.Label3 back to its first five characters.
        If Len(blockLabel) > 5 Then TformTT.Label3.Text = blockLabel.Substring(0, 5)
        Exit Sub
    End Sub

    Private Sub TTblocktabler_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter
        If ListBox1.Items.Count > 0 Then
            ' InitListBox34 adds placeholders only when both lists are empty, so repeated mouse
            ' entries add nothing.
            InitListBox34()
        End If
    End Sub

    Private Sub ListBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox4.SelectedIndexChanged
        If _lockListBox4 Then Exit Sub
        ' Keeps the room selection on the subject row chosen in ListBox2, so a room click cannot
        ' move to another row.
        If ListBox2.SelectedIndex <> -1 AndAlso ListBox4.SelectedIndex <> ListBox2.SelectedIndex Then
            _lockListBox4 = True
            ListBox4.SelectedIndex = ListBox2.SelectedIndex
            _lockListBox4 = False
        End If
    End Sub

    ' most elegant account of selecting - '--'
    Private Sub ListBox3_Click(sender As Object, e As EventArgs) Handles ListBox3.Click
        ' Only the row chosen through ListBox2 (listind) responds; clicks on other rows are
        ' ignored.
        If ListBox3.SelectedIndex = -1 Then Exit Sub
        If ListBox3.SelectedIndex <> listind Then Exit Sub
        ' A "--" entry means no teacher yet, so the full teacher list in Flexible is shown; any
        ' other entry means the teacher is removed.
        If ListBox3.SelectedItem.ToString = "--" Then
            Flexible.ListBox1.BringToFront()
            flexflag = 0
        Else
            flexflag = 23
        End If

        If flexflag = 23 Then
            ' Del_teacher calls CheckIfAssignmentComplete while the old teacher is still listed,
            ' which can enable ListBox2; the placeholder and the Enabled = False below must come
            ' after it. flexflag stays 23, so the next ListBox2 click is consumed.
            Del_teacher()
            ListBox3.Items(ListBox3.SelectedIndex) = "--"
            ListBox2.Enabled = False
        Else
            Flexible.ListBox1.BringToFront()
            Flexible.Text = "Teacher on List"
            CheckIfAssignmentComplete()
        End If
        Exit Sub
    End Sub

    ' most elegant account of selecting - '--'
    Private Sub ListBox4_MouseDown(sender As Object, e As EventArgs) Handles ListBox4.MouseDown
        ' Allow deleting a selected room even if listind changed after selecting the teacher
        If ListBox4.SelectedIndex <> -1 AndAlso ListBox4.Items(ListBox4.SelectedIndex).ToString <> "--" AndAlso ListBox2.Enabled = True Then
            ' Reached when the selection is a real room and ListBox2 is enabled, i.e. the row is
            ' already complete; the room is removed and ListBox2 is disabled again.
            Del_room()
            ' Del_room sets listind to this index, so this and its own write target the same row.
            ListBox4.Items(ListBox4.SelectedIndex) = "--"
            ListBox2.Enabled = False
            Exit Sub
        End If
        ' Preserve original behaviour for explicit list selection flow
        If ListBox2.Enabled = False AndAlso ListBox4.SelectedIndex <> -1 AndAlso ListBox4.SelectedIndex = listind Then
            ' This path applies only during an assignment (ListBox2 disabled) on the row chosen
            ' through ListBox2: "--" opens Flexible's room list, a real room is removed.
            If ListBox4.SelectedItem.ToString = "--" Then
                flexflag = 0
            Else
                flexflag = 23
            End If

            If flexflag = 23 Then
                Del_room()
                ListBox4.Items(listind) = "--"
            Else
                Flexible.ListBox2.Visible = True
                Flexible.ListBox2.Enabled = True
                Flexible.ListBox2.BringToFront()
                Flexible.Text = "Rooms on List"
                Flexible.Activate()
                Flexible.ListBox2.Focus()
                CheckIfAssignmentComplete()
            End If
        End If
        Exit Sub
    End Sub

    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox3.SelectedIndexChanged
        If _lockListBox3 Then Exit Sub
        ' Keeps the teacher selection on the subject row chosen in ListBox2, like
        ' ListBox4_SelectedIndexChanged.
        If ListBox2.SelectedIndex <> -1 AndAlso ListBox3.SelectedIndex <> ListBox2.SelectedIndex Then
            _lockListBox3 = True
            ListBox3.SelectedIndex = ListBox2.SelectedIndex
            _lockListBox3 = False
            Exit Sub
        End If
        Exit Sub
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        ' Resetting flexflag means the next ListBox2 click is handled instead of being consumed.
        flexflag = 0
        Exit Sub
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        Dim k As Integer = 0, temp As String
        ' Rebuilds the teacher and room lists from the assembled string in Label6, replacing their
        ' current contents.
        ListBox3.Items.Clear() : ListBox4.Items.Clear()
        temp = Trim(Label6.Text)
        ' Strings of five characters or fewer are treated as a bare block label with no entries.
        If Len(temp) > 5 Then
            Dim wholeline() As String = temp.Split("|")  'wholeline() is an array, each elty is a teacher info
            ' Skips piece 0 (the block label) and the empty last piece after the final bar. For
            ' "BlkA1|Ma R1 T1|" the pieces are "BlkA1", "Ma R1 T1" and "", so only k = 1 is read.
            For k = 1 To wholeline.Length - 1 - 1
                Dim temp2() As String = wholeline(k).Split(" ")
                ' Piece "Ma R1 T1" splits into subject, room and teacher; the pair is kept when
                ' room and teacher lengths total more than 3, e.g. 2 + 2 = 4 here.
                If temp2(1).Length + temp2(2).Length > 3 Then
                    ListBox4.Items.Add(temp2(1))
                    ListBox3.Items.Add(temp2(2))
                End If
            Next
        End If
        ' Clears the string once it has been loaded into the lists.
        Label6.Text = ""
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click 'Copy from Tempblock to MainTT
        ' Copies the assembled string to TformTT.Label3 only when it is longer than 8 characters.
        If Len(Label6.Text) > 8 Then TformTT.Label3.Text = Trim(Label6.Text)
        Exit Sub
    End Sub

    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click
        ' This listbox2 contains all subjects for specific room
        ' ListBox4 - rooms
        ' ListBox3 - teachers

        Flexible.ListBox3.Items.Clear()
        ' A flexflag of 23, left by a teacher or room deletion, makes this click reset the flag
        ' and do nothing else.
        If flexflag = 23 Then
            flexflag = 0
            Exit Sub
        Else
            If ListBox2.SelectedIndex <> -1 Then
                ' The chosen subject row becomes listind, and the teacher and room lists move to
                ' the same row when it exists.
                listind = ListBox2.SelectedIndex
                If ListBox3.Items.Count > listind Then ListBox3.SelectedIndex = listind
                If ListBox4.Items.Count > listind Then ListBox4.SelectedIndex = listind
                ' ListBox2 stays disabled until CheckIfAssignmentComplete finds both a teacher and
                ' a room on this row.
                ListBox2.Enabled = False
                mytxt = ListBox2.SelectedItem.ToString()
                ' Then populate the attached listbox with correct information
                For i = 0 To Flexible.ListBox1.Items.Count - 1
                    ' Offers each Flexible.ListBox1 entry whose text contains the subject name,
                    ' using its first three characters, e.g. "ABC Maths" yields "ABC".
                    Dim temp As String = Flexible.ListBox1.Items(i).ToString()
                    If temp.Contains(mytxt) Then
                        temp = Mid(temp, 1, 3)
                        Flexible.ListBox3.Items.Add(Trim(temp))
                        Flexible.Text = My.Resources._Teachers_with & Trim(mytxt)
                        Flexible.ListBox3.BringToFront()
                    End If
                Next
                ' When no entry mentions the subject, the full teacher list is shown instead.
                If Flexible.ListBox3.Items.Count = 0 Then
                    Flexible.ListBox1.BringToFront()
                    Flexible.Text = My.Resources._Teachers_on_list
                End If
                Flexible.ListBox3.Show()

                ' If the row already has both a teacher and a room, ListBox2 is enabled again at
                ' once.
                CheckIfAssignmentComplete()
            End If
        End If
        Exit Sub
    End Sub

    Private Sub ListBox_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ListBox2.DrawItem, ListBox3.DrawItem, ListBox4.DrawItem
        ' An index of -1 arrives when the list has no items, and there is nothing to draw.
        If e.Index < 0 Then Return
        Dim lb As ListBox = DirectCast(sender, ListBox)
        Dim txt = lb.Items(e.Index).ToString()
        Dim back = lb.BackColor
        Dim fore As Color
        ' Disabled lists draw grey text, so ListBox2 looks inactive while an assignment is
        ' pending.
        If Not lb.Enabled Then
            fore = SystemColors.GrayText
        Else
            fore = lb.ForeColor
        End If
        ' The selected row is drawn in black on LightGreen, the same green used for free slots in
        ' TformTT.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            back = Color.LightGreen
            fore = Color.Black
        End If
        ' Brushes are disposed by Using after each fill or text draw.
        Using b = New SolidBrush(back)
            e.Graphics.FillRectangle(b, e.Bounds)
        End Using
        Using f = New SolidBrush(fore)
            e.Graphics.DrawString(txt, e.Font, f, e.Bounds)
        End Using
        e.DrawFocusRectangle()
    End Sub

    Friend Sub HighlightValidBlockSlots()
        Dim blockFormGroups As New List(Of String)
        ' Collects the block's form groups once each, ignoring repeats and surrounding spaces.
        For Each item In ListBox1.Items
            Dim formGroup = item.ToString().Trim()
            If Not blockFormGroups.Contains(formGroup) Then
                blockFormGroups.Add(formGroup)
            End If
        Next
        If blockFormGroups.Count = 0 Then
            Exit Sub
        End If
        ' Same completeness rule as Assemble_Click: nothing is coloured while any teacher or room
        ' is "--".
        If ListBox3.Items.Contains("--") OrElse ListBox4.Items.Contains("--") Then
            Exit Sub
        End If
        '===========================================
        ' Count the total number of "real" teaching elements in this block
        ' (e.g., how many lessons the block needs per week)
        Dim mytimetable2path As String = mypath & "\" & constfoldername & "\" & timetableselected & "\TimeTable2.txt"
        ' TimeTable2.txt holds one cell per line as "row,column,text"; without the file no slot is
        ' coloured.
        If Not My.Computer.FileSystem.FileExists(mytimetable2path) Then Exit Sub
        Dim timetable2() As String = IO.File.ReadAllLines(mytimetable2path)
        Dim firstColLabel As String = ""
        For Each line In timetable2
            Dim parts = line.Split(",")
            ' firstColLabel is the text at row 0, column 1, i.e. the heading of Maintt's first
            ' slot column.
            If parts.Length >= 3 AndAlso CInt(parts(0)) = 0 AndAlso CInt(parts(1)) = 1 Then
                firstColLabel = parts(2).Trim
            End If
        Next

        Dim nLessons As Integer = 0
        For Each line In timetable2
            Dim parts = line.Split(",")
            ' Counts row-0 entries that repeat the first heading until another heading appears.
            ' Headings "Mon" in columns 1 to 5 followed by "Tue" give nLessons = 5, the number of
            ' slot columns per heading.
            If parts.Length >= 3 AndAlso CInt(parts(0)) = 0 AndAlso CInt(parts(1)) > 0 Then
                ' Only process lines in the target form group
                If parts(2).Trim = firstColLabel Then
                    nLessons += 1
                Else
                    ' We've reached the start of the next column, so exit the loop
                    Exit For
                End If
            End If
        Next
        ' With no heading found, the column mapping below has no meaning, so nothing is coloured.
        If nLessons = 0 Then Exit Sub
        Dim formGroupRows As New Dictionary(Of String, Integer)
        For Each line In timetable2
            Dim parts = line.Split(",")
            If parts.Length >= 3 Then
                Dim cellRow = CInt(parts(0))
                Dim cellColumn = CInt(parts(1))
                If cellRow >= 2 And cellColumn = 0 Then
                    ' Maps each form group name in column 0, from row 2 down, to its row; a
                    ' repeated name keeps the last row read.
                    formGroupRows(parts(2).Trim) = cellRow
                End If
            End If
        Next
        Dim filledCells As New Dictionary(Of String, String)
        For Each line In timetable2
            Dim parts = line.Split(",")
            If parts.Length >= 3 Then
                Dim cellRow = CInt(parts(0))
                Dim cellColumn = CInt(parts(1))
                If cellRow >= 2 And cellColumn > 0 Then
                    ' Any line for an interior cell marks that slot as taken, keyed as
                    ' "row,column".
                    filledCells(cellRow & "," & cellColumn) = parts(2).Trim
                End If
            End If
        Next
        ' label the list of ok options by colour

        For ii = 1 To TformTT.DataGridView1.ColumnCount - 1    ' for each column
            For jj = 0 To nLessons - 1                         ' for each lesson index
                ' Converts TformTT column ii and row jj + 1 into a Maintt slot column. With
                ' nLessons 5, ii = 2 and jj = 0, the column is (2 - 1) * 5 + 0 + 1 = 6.
                Dim mainttColumn As Integer = (ii - 1) * nLessons + jj + 1 ' Slot column in Maintt
                Dim myCellRow As Integer = jj + 1                           ' Actual DataGridView cell row index
                If TformTT.IsTeachingRow(myCellRow) Then                   ' Only color green if the cell is really for teaching
                    ' Attempt to find if any teacher involved in this block is already assigned
                    ' in this subject column for this slot
                    Dim highlight As Boolean = True
                    ' A slot stays green only if none of the block's form groups has an entry in
                    ' that Maintt column.
                    For Each blockFormGroup As String In blockFormGroups   ' Check for all form groups in the block
                        If formGroupRows.ContainsKey(blockFormGroup) Then
                            Dim myLookupKey As String = formGroupRows(blockFormGroup) & "," & mainttColumn ' Key for checking
                            If filledCells.ContainsKey(myLookupKey) Then           ' Key for checking
                                ' Found a teacher already teaching this subject in this slot
                                highlight = False
                                Exit For
                            End If
                        End If
                    Next
                    If highlight Then
                        TformTT.DataGridView1(ii, myCellRow).Style.BackColor = Color.LightGreen
                    Else
                        ' Rows that fail IsTeachingRow are never recoloured, and rows beyond
                        ' nLessons are not visited.
                        TformTT.DataGridView1(ii, myCellRow).Style.BackColor = Color.Empty
                    End If
                End If
            Next
        Next
        ' Mono does not repaint a cell when only its style changes.
        TformTT.DataGridView1.Refresh()
    End Sub
    Public Sub InitListBox34()
        ' One "--" per subject in each list keeps ListBox2, ListBox3 and ListBox4 index-aligned,
        ' which every row lookup here depends on.
        If ListBox1.Items.Count > 0 And ListBox3.Items.Count = 0 And ListBox4.Items.Count = 0 Then
            For i As Integer = 0 To ListBox2.Items.Count - 1
                ListBox3.Items.Add("--")
                ListBox4.Items.Add("--")
            Next
        End If
    End Sub
End Class
