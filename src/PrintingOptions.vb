''' <summary>
''' Builds a print preview grid and drives printing for several kinds of timetable, chosen by the
''' shared printNum value this form reads when it loads. Load sets the title and which radio buttons
''' show for that value, then fills or selects ListBox1. Each change of selection in ListBox1
''' filters or regenerates a grid on another form (Maintt, YardDutyCover, TformTT or Staffttable)
''' and copies it into DataGridView1, often through Button3. OK, RadioButton4 and the list handler
''' print through PrintingForm, either once for the chosen entry or once per entry by selecting each
''' in turn, and closing the form resets printNum to 0.
''' </summary>
Public Class PrintingOptions

    Private Sub PrintingOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ExtensionMethods.DoubleBuffered(DataGridView1, True) ' to prevent flickering

        ' Each printNum branch sets the title and the visible radio buttons. Button3.PerformClick
        ' then fills the preview straight away, so the form never opens empty. Setting Checked in
        ' code does not raise the Click event, so the RadioButton4 confirmation only appears when
        ' the user clicks it.
        If printNum = 1 Then
            Maintt.Show()
            MainHider()
            Text = "Daily Timetable"
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            RadioButton3.Visible = True
            RadioButton4.Visible = False
            RadioButton3.Checked = True
            Button3.PerformClick()
        End If

        If printNum = 2 Then
            Maintt.Show()
            MainHider()
            Text = "Teachers On or Off"
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            RadioButton1.Checked = True
            RadioButton3.Visible = False
            RadioButton4.Visible = False
            Button3.PerformClick()
        End If

        If printNum = 3 Then
            Maintt.Show()
            MainHider()
            Text = "Rooms On or Off"
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            RadioButton1.Checked = True
            RadioButton3.Visible = False
            RadioButton4.Visible = False
            Button3.PerformClick()
        End If

        If printNum = 4 Then
            ' Breaks cover copies from YardDutyCover rather than Maintt, and no MainHider call is
            ' made here.
            YardDutyCover.Show()
            Text = "Breaks Cover"
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            RadioButton3.Visible = True
            RadioButton4.Visible = True
            RadioButton3.Checked = True
            Button3.PerformClick()


        End If

        If printNum = 6 Then
            Text = "Individual class timetables"
            Maintt.Show()
            MainHider()
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            RadioButton3.Visible = True
            RadioButton4.Visible = False
            RadioButton3.Text = "Single class"
            RadioButton4.Text = "All classes"
            RadioButton3.Checked = True


            ' Setting SelectedIndex to 0 raises SelectedIndexChanged, which builds the preview for
            ' the first entry. This relies on ListBox1 holding at least one item by this point.
            PreparePage()
            ListBox1.SelectedIndex = 0
        End If

        If printNum = 7 Then
            Text = "Individual staff timetables"
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            RadioButton3.Visible = True
            RadioButton4.Visible = True
            RadioButton3.Text = "Single staff"
            RadioButton4.Text = "All staff"
            RadioButton3.Checked = True

            ' Unlike the class and room branches, Maintt is not shown here; the preview comes from
            ' Staffttable through StaffTable7 and Button3.
            Myfileaction(118)
            PreparePage()

            ListBox1.SelectedIndex = 0
        End If

        If printNum = 8 Then
            Text = "Individual room timetables"
            RadioButton3.Text = "Single rooms"
            RadioButton4.Text = "All rooms"
            MainHider()
            RadioButton1.Visible = False
            RadioButton2.Visible = False
            RadioButton3.Visible = True
            RadioButton4.Visible = True
            RadioButton3.Checked = True
            PreparePage()
            ListBox1.SelectedIndex = 0

        End If

        ' Modes 6, 7 and 8 fill or select ListBox1 above, so the Init.txt list is loaded only for
        ' the other values, including 0 after a previous close.
        If printNum <> 6 And printNum <> 8 And printNum <> 7 Then
            Dim textconstr As String = My.Computer.FileSystem.ReadAllText(mypath & "\" & constfoldername & "\" & timetableselected & "\Init.txt")
            Dim delimiterChars() As Char = {","}
            textconstr = Trim(textconstr)
            Dim words As String() = textconstr.Split(delimiterChars)
            Dim i As Integer

            ' Only fields from index 3 up to the fourth from last are listed, and empty ones are
            ' skipped. For example, a file with 10 comma-separated fields adds indices 3 to 6.
            ' With fewer than 7 fields the loop does not run and the list stays empty.
            For i = 3 To words.Length - 4

                If Not String.IsNullOrEmpty(words(i)) Then
                    ListBox1.Items.Add(words(i))
                End If
            Next

        End If

    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Integer = 0
        ' The guard applies only to single mode (RadioButton3); in all-entries mode an empty
        ' selection falls through to the loop below.
        If ListBox1.SelectedItems.Count = 0 And RadioButton3.Checked = True Then
            MsgBox("No day selected!")
            Exit Sub
        End If

        If ListBox1.SelectedItems.Count > 0 Then
            ' The selected entry is stored in the shared formselected before
            ' PrintingForm.PrintOrPreview is called.
            formselected = ListBox1.SelectedItem.ToString

            PrintingForm.PrintOrPreview()
            ' Printing is done, so every Maintt column is made visible again, undoing the day
            ' filter that SelectedIndexChanged applied.
            For i = 0 To Maintt.DataGridView1.Columns.Count - 1
                Maintt.DataGridView1.Columns(i).Visible = True
            Next

        End If

        If RadioButton4.Checked = True Then
            If printNum = 6 Then
                ListBox1.SelectedIndex = 0
                ' Selecting each entry raises SelectedIndexChanged, and its printNum 6 branch
                ' prints a page whenever RadioButton4 is checked. The loop therefore prints one
                ' timetable per class.
                For i = 0 To ListBox1.Items.Count - 1

                    ListBox1.SetSelected(i, True)
                    formselected = ListBox1.SelectedItem.ToString

                Next
            End If
            If printNum = 8 Then
                ' Steps through every room, as the class branch above steps through every class.
                For i = 0 To ListBox1.Items.Count - 1
                    ListBox1.SetSelected(i, True)
                    currentroom = ListBox1.SelectedItem.ToString
                    ListBox1.SetSelected(i, False)

                Next

            End If
            ListBox1.SelectedItem = -1
            ' GeneralCloser closes this form, TformTT and PrintingForm, then shows PrintingForm
            ' again, returning the user there after a batch run.
            GeneralCloser()

        End If

        ' Keeps the options window above the other forms after a single print, and clears focus so
        ' no control stays highlighted.
        TopMost = True
        ActiveControl = Nothing
    End Sub


    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Closes the source forms this window may have opened, then returns to PrintingForm.
        ' Maintt is closed only when the shared generalflag is 20.
        TformTT.Close()
        Staffttable.Close()
        YardDutyCover.Close()
        PrintingForm.Show()
        If generalflag = 20 Then
            Maintt.Close()
        End If

        Me.Close()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged


        ' Covers the Maintt-based modes 1, 2 and 3 (and any other value outside 4, 6, 7 and 8).
        ' Before filtering, all columns are reset to visible so the previous day's filter does not
        ' carry over.
        If printNum <> 4 And printNum <> 6 And printNum <> 7 And printNum <> 8 Then
            DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells

            DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True ' Allow text wrapping
            Dim i As Integer = 0

            For i = 0 To Maintt.DataGridView1.Columns.Count - 1
                Maintt.DataGridView1.Columns(i).Visible = True
            Next
            If RadioButton3.Checked = True Or RadioButton1.Checked = True Or RadioButton2.Checked = True Then


                If ListBox1.SelectedItems.Count > 0 Then
                    dayToPrint = ListBox1.SelectedItem.ToString
                    For i = 0 To Maintt.DataGridView1.Columns.Count - 1

                        ' A Maintt column stays visible only if its row 0 text equals the chosen
                        ' item. For example, with row 0 holding "", "Mon", "Mon", "Tue" and "Mon"
                        ' chosen, columns 1 and 2 stay. ToString is called directly, so every row
                        ' 0 cell must hold a value.
                        If Maintt.DataGridView1.Item(i, 0).Value.ToString <> dayToPrint Then

                            Maintt.DataGridView1.Columns(i).Visible = False
                        End If
                    Next
                    ' Column 0 is kept whatever its row 0 text is, so the row labels always appear
                    ' beside the chosen day.
                    Maintt.DataGridView1.Columns(0).Visible = True
                End If

                Button3.PerformClick()

            End If
        End If

        ' The same day filter is applied again here, then the preview is rebuilt and the page is
        ' sent straight to the printer instead of waiting for OK.
        If printNum = 1 And RadioButton4.Checked = True Then
            If ListBox1.SelectedItems.Count > 0 Then
                dayToPrint = ListBox1.SelectedItem.ToString
                For i As Integer = 0 To Maintt.DataGridView1.Columns.Count - 1

                    If Maintt.DataGridView1.Item(i, 0).Value.ToString <> dayToPrint Then

                        Maintt.DataGridView1.Columns(i).Visible = False
                    End If
                Next
                Maintt.DataGridView1.Columns(0).Visible = True
                Button3.PerformClick()
                DataGridView1.Refresh()
                PrintingForm.PrintDocument1.Print()
            End If
        End If

        If printNum = 4 Then

            Dim singleDayPrint As Boolean = RadioButton3.Checked
            Dim allDaysPrint As Boolean = RadioButton4.Checked
            Dim selectedDay As String = ""

            If singleDayPrint Then
                ' In single mode with nothing selected, the handler leaves YardDutyCover and the
                ' preview untouched.
                If ListBox1.SelectedItem Is Nothing Then Return
                selectedDay = ListBox1.SelectedItem.ToString
            End If

            ' Set visibility of original breaks
            For i As Integer = 0 To YardDutyCover.DataGridView1.Columns.Count - 1
                If allDaysPrint Then
                    YardDutyCover.DataGridView1.Columns(i).Visible = True
                ElseIf singleDayPrint Then
                    ' A null row 0 cell is read as "", so blank header cells hide their column in
                    ' single mode rather than throwing.
                    Dim cellValue As String = If(YardDutyCover.DataGridView1.Rows(0).Cells(i).Value?.ToString(), "")
                    ' Column 0 is always kept; any other column is shown only when its row 0 text
                    ' matches the selected day.
                    YardDutyCover.DataGridView1.Columns(i).Visible = (i = 0 OrElse cellValue = selectedDay)
                End If
            Next

            ' Clear previous table
            DataGridView1.Columns.Clear()
            DataGridView1.Rows.Clear()

            ' Clone visible columns
            Dim visibleColumnIndices As New List(Of Integer)

            For Each originalCol As DataGridViewColumn In YardDutyCover.DataGridView1.Columns
                If originalCol.Visible Then
                    Dim newCol As DataGridViewColumn = CType(originalCol.Clone(), DataGridViewColumn)
                    newCol.HeaderText = originalCol.HeaderText
                    newCol.Width = originalCol.Width
                    ' A new DataGridViewCellStyle built from the original gives the copy its own
                    ' style object, keeping fonts and colours without sharing the source column's
                    ' style.
                    newCol.DefaultCellStyle = New DataGridViewCellStyle(originalCol.DefaultCellStyle)
                    DataGridView1.Columns.Add(newCol)
                    visibleColumnIndices.Add(originalCol.Index)
                End If
            Next

            ' Clone visible rows
            For Each row As DataGridViewRow In YardDutyCover.DataGridView1.Rows
                ' The placeholder row for new entries is skipped, so only real rows reach the
                ' preview and the printout.
                If Not row.IsNewRow Then
                    Dim newIndex As Integer = DataGridView1.Rows.Add()
                    For j As Integer = 0 To visibleColumnIndices.Count - 1
                        ' Preview column j reads from the source column stored at position j of
                        ' visibleColumnIndices, so hidden source columns are skipped without
                        ' leaving gaps.
                        DataGridView1.Rows(newIndex).Cells(j).Value = row.Cells(visibleColumnIndices(j)).Value
                    Next
                End If
            Next
            If RadioButton4.Checked = True Then
                PrintingForm.PrintDocument1.Print()

            End If
        End If


        If printNum = 6 Then
            DataGridView1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True ' Allow text wrapping
            ' The class name is pushed into TformTT's label and its cell (0,0) before IfListbox
            ' runs, then HandleData copies TformTT's grid into the preview.
            formselected = ListBox1.SelectedItem.ToString

            TformTT.Label1.Text = formselected
            TformTT.DataGridView1.Item(0, 0).Value = formselected
            TformTT.IfListbox()
            HandleData()
            If RadioButton4.Checked = True Then
                DataGridView1.Refresh()
                PrintingForm.PrintDocument1.Print()
            End If

        End If

        If printNum = 7 Then
            If ListBox1.SelectedItem Is Nothing Then Return

            currentteacher = ListBox1.SelectedItem.ToString
            Staffttable.Label2.Text = currentteacher
            ' Staffttable is given the teacher name before StaffTable7 runs. Button3 then copies
            ' Staffttable's grid, all columns included, into the preview.
            Staffttable.DataGridView1.Item(0, 0).Value = currentteacher

            StaffTable7()
            Button3.PerformClick()
            If RadioButton4.Checked = True Then
                PrintingForm.PrintDocument1.Print()
            End If
        End If


        If printNum = 8 Then

            If ListBox1.SelectedItem Is Nothing Then Return

            currentroom = ListBox1.SelectedItem.ToString
            Staffttable.Label2.Text = currentroom
            ' For rooms the corner cell is blanked; the room name appears only in Staffttable's
            ' Label2.
            Staffttable.DataGridView1.Item(0, 0).Value = ""

            RoomTable8()
            Button3.PerformClick()
            If RadioButton4.Checked = True Then
                PrintingForm.PrintDocument1.Print()
            End If
        End If


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click '(Update)

        ' This Maintt copy runs before the printNum-specific blocks below. The blocks for 4, 7 and
        ' 8 start by clearing DataGridView1's columns, so they replace whatever this block copied.
        If printNum <> 4 Or printNum <> 6 Or printNum <> 8 Then
            Dim columncount As Integer = 0

            ' Clearing the columns also drops every row, so the loop below starts from an empty
            ' grid with only the new column layout.
            DataGridView1.Columns.Clear()
            Dim visibleColumns As New List(Of Integer) ' Stores visible column indexes
            For Each column As DataGridViewColumn In Maintt.DataGridView1.Columns
                If column.Visible Then  ' Check if column is visible
                    DataGridView1.Columns.Add(column.Clone()) ' Clone & add column
                    ' visibleColumns maps preview positions to source indices. For example, if
                    ' source columns 0, 2 and 5 are visible, preview columns 0, 1 and 2 read from
                    ' 0, 2 and 5.
                    visibleColumns.Add(column.Index) ' Store the original index
                End If
            Next


            ' Copy visible rows
            Dim newRowIndex As Integer = 0
            For Each row As DataGridViewRow In Maintt.DataGridView1.Rows
                ' One preview row is added for each source row, and newRowIndex tracks it because
                ' the copy is made by position.
                DataGridView1.Rows.Add()
                For columncount = 0 To visibleColumns.Count - 1
                    DataGridView1.Rows(newRowIndex).Cells(columncount).Value = row.Cells(visibleColumns(columncount)).Value
                Next

                newRowIndex += 1
            Next

        End If

        ' Same clone as the printNum 4 branch of SelectedIndexChanged, used when Update is pressed
        ' or triggered without a list change.
        If printNum = 4 Then
            DataGridView1.Columns.Clear()
            DataGridView1.Rows.Clear()

            ' A list to store the "source" index of each visible column
            Dim visibleColumnIndices As New List(Of Integer)

            ' Clone visible columns
            For Each originalCol As DataGridViewColumn In YardDutyCover.DataGridView1.Columns
                If originalCol.Visible Then
                    Dim newCol As DataGridViewColumn = CType(originalCol.Clone(), DataGridViewColumn)
                    newCol.HeaderText = originalCol.HeaderText
                    newCol.Width = originalCol.Width
                    ' Explicitly copy default cell style to preserve font size and color
                    Dim newStyle As New DataGridViewCellStyle(originalCol.DefaultCellStyle)
                    newCol.DefaultCellStyle = newStyle
                    DataGridView1.Columns.Add(newCol)

                    visibleColumnIndices.Add(originalCol.Index) ' original index to access cell later
                End If
            Next

            ' Clone visible rows
            For Each row As DataGridViewRow In YardDutyCover.DataGridView1.Rows
                If Not row.IsNewRow Then
                    Dim newRowIndex As Integer = DataGridView1.Rows.Add()

                    ' Copy only visible cell values in correct order
                    For j As Integer = 0 To visibleColumnIndices.Count - 1
                        DataGridView1.Rows(newRowIndex).Cells(j).Value = row.Cells(visibleColumnIndices(j)).Value
                    Next
                End If
            Next

        End If

        If printNum = 8 Or printNum = 7 Then
            Dim columncount As Integer = 0
            DataGridView1.Columns.Clear()
            Dim visibleColumns As New List(Of Integer) ' Stores visible column indexes
            ' Every Staffttable column is copied, whether or not it is visible, so list indices
            ' match source indices one to one.
            For Each column As DataGridViewColumn In Staffttable.DataGridView1.Columns
                DataGridView1.Columns.Add(column.Clone()) ' Clone & add column
                visibleColumns.Add(column.Index) ' Store the original index
            Next


            ' Copy visible rows
            Dim newRowIndex As Integer = 0
            For Each row As DataGridViewRow In Staffttable.DataGridView1.Rows
                DataGridView1.Rows.Add()
                For columncount = 0 To visibleColumns.Count - 1
                    DataGridView1.Rows(newRowIndex).Cells(columncount).Value = row.Cells(visibleColumns(columncount)).Value
                Next

                newRowIndex += 1
            Next
            ' Mono does not re-size Staffttable's AllCells columns when values change, so the copy
            ' is sized to its text here.
            DataGridView1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End If


    End Sub

    Private Sub DataGridView1_Paint(sender As Object, e As PaintEventArgs) Handles DataGridView1.Paint
        ' Cells whose text begins with "*" are merged down their column. Each later cell with
        ' identical text is cut to its first 5 characters. The first cell has each "|" replaced by
        ' a line break, so its text spans several lines.
        If printNum <> 6 Then
            Dim r As Integer = 0
            Dim c As Integer = 0
            Dim cellText As String = ""
            Dim cellText2 As String = ""
            Dim mergedText As String = ""
            Dim r2 As Integer = 0
            For c = 0 To (DataGridView1.ColumnCount - 1)
                For r = 0 To (DataGridView1.RowCount - 1)
                    If Len(DataGridView1.Item(c, r).Value) > 0 Then
                        cellText = DataGridView1.Item(c, r).Value.ToString
                        If cellText.StartsWith("*") Then
                            For r2 = r + 1 To (DataGridView1.RowCount - 1)
                                If Len(DataGridView1.Item(c, r2).Value) > 0 Then
                                    cellText2 = DataGridView1.Item(c, r2).Value.ToString
                                    If cellText = cellText2 Then
                                        ' Trace for "*Ma|Rm3" in rows 2 and 3: row 3 becomes
                                        ' "*Ma|R" and row 2 becomes "*Ma", a line break, "Rm3".
                                        ' The second pass below then turns row 3 into "*MaR".
                                        DataGridView1.Item(c, r2).Value = Mid(cellText2, 1, 5)
                                        mergedText = cellText.Replace("|", vbCrLf)
                                        DataGridView1.Item(c, r).Value = mergedText
                                        ' Mono sizes rows only as AutoSizeRowsMode changes: fit this one to its lines.
                                        DataGridView1.AutoResizeRow(r)
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
            Next

            ' This second pass removes any remaining "|" from every cell, including the shortened
            ' duplicates left by the merge.
            For c = 0 To (DataGridView1.ColumnCount - 1)
                For r = 0 To (DataGridView1.RowCount - 1)
                    If Len(DataGridView1.Item(c, r).Value) > 0 Then
                        cellText = DataGridView1.Item(c, r).Value.ToString
                        If cellText.Contains("|") Then
                            cellText = cellText.Replace("|", "")
                            DataGridView1.Item(c, r).Value = cellText

                        End If

                    End If

                Next

            Next

        End If
        ' For class timetables the merge is the same, but rows are not resized and the shortened
        ' duplicates keep their "|".
        If printNum = 6 Then
            Dim r As Integer = 0
            Dim c As Integer = 0
            Dim cellText As String = ""
            Dim cellText2 As String = ""
            Dim mergedText As String = ""
            Dim r2 As Integer = 0
            For c = 0 To (DataGridView1.ColumnCount - 1)
                For r = 0 To (DataGridView1.RowCount - 1)
                    If Len(DataGridView1.Item(c, r).Value) > 0 Then
                        cellText = DataGridView1.Item(c, r).Value.ToString
                        If cellText.StartsWith("*") Then
                            For r2 = r + 1 To (DataGridView1.RowCount - 1)
                                If Len(DataGridView1.Item(c, r2).Value) > 0 Then
                                    cellText2 = DataGridView1.Item(c, r2).Value.ToString
                                    If cellText = cellText2 Then
                                        DataGridView1.Item(c, r2).Value = Mid(cellText2, 1, 5)
                                        mergedText = cellText.Replace("|", vbCrLf)
                                        DataGridView1.Item(c, r).Value = mergedText
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
            Next


        End If

    End Sub
    Private Sub RadioButton1_Paint(sender As Object, e As PaintEventArgs) Handles RadioButton1.Paint, RadioButton2.Paint, RadioButton3.Paint,
                                                                              RadioButton4.Paint
        Dim rb As RadioButton = CType(sender, RadioButton)
        If rb.Checked = True Then
            ' Checked buttons get a lime green dot drawn at a fixed offset over the standard
            ' glyph; unchecked buttons are left as the system draws them.
            e.Graphics.FillEllipse(System.Drawing.Brushes.LimeGreen, New RectangleF(2.5F, 4.7F, 7.2F, 7.2F))
        End If
    End Sub

    Friend Sub HandleData()
        Dim r As Integer = 0
        Dim c As Integer = 0
        Dim cellText As String = ""
        ' Row 0 and column 0 are not cleared, so their headings stay until TformTT supplies new
        ' values for them.
        For c = 1 To (DataGridView1.ColumnCount - 1)
            For r = 1 To (DataGridView1.RowCount - 1)
                DataGridView1.Item(c, r).Value = ""
            Next
        Next
        DataGridView1.Item(0, 0).Value = formselected
        ' Only non-empty TformTT cells are copied, at the same column and row. The preview must
        ' have at least as many columns and rows as TformTT, because the indices are used
        ' unchanged.
        For c = 0 To (TformTT.DataGridView1.ColumnCount - 1)
            For r = 0 To (TformTT.DataGridView1.RowCount - 1)
                If Len(TformTT.DataGridView1.Item(c, r).Value) > 0 Then
                    cellText = TformTT.DataGridView1.Item(c, r).Value.ToString
                    DataGridView1.Item(c, r).Value = cellText

                End If
            Next
        Next
    End Sub

    Private Sub PrintingOptions_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' With printNum at 0, the next Load runs only the Init.txt branch unless a caller sets
        ' printNum before showing the form.
        printNum = 0
    End Sub


    Private Sub RadioButton3_Click(sender As Object, e As EventArgs) Handles RadioButton3.Click

    End Sub

    Private Sub GeneralCloser()
        Me.Close()
        TformTT.Close()
        PrintingForm.Close()
        PrintingForm.Show()
    End Sub

    Private Sub RadioButton4_Click(sender As Object, e As EventArgs) Handles RadioButton4.Click
        Dim result As MsgBoxResult
        ' By the time Click is raised, RadioButton4 is already checked. Each SetSelected call
        ' below raises SelectedIndexChanged, which prints a page for the modes that print in
        ' all-entries mode.
        result = MsgBox("This may take a long time to print. Do you want to proceed?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Confirmation")

        If result = MsgBoxResult.Yes Then
            For i As Integer = 0 To ListBox1.Items.Count - 1
                ListBox1.SetSelected(i, True)

            Next

        Else
            MsgBox("Printing cancelled.", MsgBoxStyle.Information, "Cancelled")
            ' Unchecking RadioButton4 after RadioButton3 was cleared leaves neither checked, so
            ' OK's single-mode guard no longer applies until one is chosen again.
            RadioButton4.Checked = False
            Exit Sub ' Stop further processing if user cancels

        End If
    End Sub
End Class
