''' <summary>
''' A tool window that sits beside TformTT and lists allotments in ListBox1. From here the user
''' opens the staff or room timetable views, picks a lesson or block to place, and wipes entries
''' from TformTT's grid and Maintt's grid. Clicking an entry fills TformTT's labels and the shared
''' fields currentallot, currentallotIndex, fileaction.mytxt and blockselected, which the wipe
''' handlers and TTblocktabler then read. Entries starting with "*" are blocks handled by
''' TTblocktabler; other entries filter Flexible's teacher list.
''' </summary>
Public Class Tformttools


    ''' <summary>
    ''' The window is placed 10 pixels right of TformTT and aligned with its top, and the list is
    ''' refilled. Buttons are then stacked upward from Button6, each one button height plus 1 pixel
    ''' higher. For example, with Button6.Top 400 and height 30, Button5 goes to 369, Button3 to
    ''' 338, Button2 to 307 and Button4 to 276.
    ''' </summary>
    Private Sub Tformttools_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Maintt.DataGridView1.ClearSelection()
        Left = TformTT.Left + TformTT.Width + 10
        Top = TformTT.Top
        fileaction.Myfileaction(151)
        fileaction.Myfileaction(150)
        Upgrade()
        ListBox1.ClearSelected()
        Button5.Top = Button6.Top - Button6.Height - 1 'STAFF Timetable button
        Button3.Top = Button5.Top - Button6.Height - 1
        Button2.Top = Button3.Top - Button6.Height - 1
        Button4.Top = Button2.Top - Button6.Height - 1
        ListBox1.Height = ListBox1.Top + Button4.Top
        ListBox1.BackColor = Color.FromArgb(220, 255, 220)


    End Sub

    Private Sub StaffTimetable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' An empty Label7 stops the handler before generalflag or Flexible are touched.
        If TformTT.Label7.Text = "" Then '--we are looking from Maintt
            MsgBox("Please select a teacher from the list")
            Exit Sub
        End If

        ' generalflag is 1 here and 3 in the room handler, so later code can tell which list
        ' Flexible is showing. It is set before the fileaction call.
        fileaction.generalflag = 1

        Flexible.Text = "Teachers on list"

        ' The list is cleared first so that repeated clicks do not pile entries on top of the old
        ' ones.
        Flexible.ListBox1.Items.Clear()
        fileaction.Myfileaction(118)
        Flexible.ListBox1.Visible = True
        Flexible.ListBox1.BringToFront()

        Flexible.Show()
        StaffTTable.Show()
        TformTT.Hide()

    End Sub
    Private Sub RoomTimeTable_Click(sender As Object, e As EventArgs) Handles Button3.Click
        fileaction.generalflag = 3
        Flexible.Text = "Rooms on list"
        ' This hides Label4 for rooms only, and the teacher handler does not show it again.
        StaffTTable.Label4.Visible = False
        Flexible.ListBox2.Items.Clear()
        fileaction.Myfileaction(115)

        Flexible.ListBox2.Visible = True
        Flexible.ListBox2.BringToFront()
        Flexible.Show()
        StaffTTable.Show()
        TformTT.Hide()
    End Sub


    ''' <summary>
    ''' Any open block tabler is closed and five TformTT labels are blanked. The selected text is
    ''' then split on spaces: the first part is the name and the second is the count.
    ''' </summary>
    Private Sub ListBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseClick
        If TTblocktabler.Visible Then TTblocktabler.Close()

        TformTT.Label3.Text = ""
        TformTT.Label4.Text = ""
        TformTT.Label6.Text = ""
        TformTT.Label7.Text = ""
        TformTT.Label11.Text = ""

        Dim entryParts As String()

        ' A blank or whitespace-only selection changes nothing beyond the cleared labels.
        If Not String.IsNullOrEmpty(Trim(ListBox1.SelectedItem)) Then
            currentallot = Trim(ListBox1.SelectedItem)
            currentallotIndex = ListBox1.SelectedIndex
            entryParts = currentallot.Split(" ")

            ' For example, "ENG 3" sets Label3 to "ENG", mytxt to "ENG" and Label4 to "3".
            If currentallot <> "" And Trim(Mid(entryParts(0), 1, 1)) <> "*" Then
                TformTT.Label3.Text = Trim(entryParts(0))
                fileaction.mytxt = Trim(entryParts(0))
                TformTT.Label4.Text = Trim(entryParts(1))

                If Trim(fileaction.mytxt) <> "" Then

                    ' On each subTags pass, ListBox3 is cleared and refilled with the first three
                    ' characters of every ListBox1 entry that contains mytxt. For example, "ABC
                    ' ... ENG" adds "ABC". If subTags is empty, ListBox3 is not cleared here.
                    For Each item In Flexible.subTags
                        Dim str = item.Substring(4, 2)
                        Dim stt = item.Substring(0, 3)
                        Dim tpp = 0
                        Dim teacherEntry = ""
                        Flexible.ListBox3.Items.Clear()
                        For tpp = 0 To Flexible.ListBox1.Items.Count - 1
                            teacherEntry = Flexible.ListBox1.Items(tpp).ToString
                            If teacherEntry.Contains(fileaction.mytxt) Then
                                teacherEntry = Mid(teacherEntry, 1, 3)
                                Flexible.ListBox3.Items.Add(Trim(teacherEntry))
                                Flexible.Text = "Teachers with:  " & Trim(fileaction.mytxt)
                                Flexible.ListBox3.Visible = True
                                Flexible.ListBox2.Visible = False
                                Flexible.ListBox1.Visible = False

                            End If
                        Next
                    Next
                End If
                ' When no teacher matched, Flexible falls back to the full teacher list.
                If Flexible.ListBox3.Items.Count = 0 Then
                    Flexible.ListBox1.Visible = True
                    Flexible.ListBox1.BringToFront()
                    Flexible.Text = "Teachers on list"
                End If

            End If

            ' For example, "*DON 2" sets blockselected to "DON" and opens the tabler. A count of
            ' "0" shows a message and exits before the grid cleanup below.
            If entryParts(0).StartsWith("*") Then
                TformTT.Label3.Text = Trim(entryParts(0))
                TformTT.Label4.Text = entryParts(1)
                blockselected = entryParts(0).Replace("*", "")
                If entryParts(1) <> "0" Then
                    TTblocktabler.Show()
                Else
                    MsgBox("Nothing to place")
                    Exit Sub
                End If

                ' Both lists are emptied before the fileaction calls 23 and 2301 and the
                ' InitListBox34 call that follows them.
                TTblocktabler.ListBox3.Items.Clear()
                TTblocktabler.ListBox4.Items.Clear()
                fileaction.Myfileaction(23)
                fileaction.Myfileaction(2301)
                ' A block not yet timetabled gets its "--" rows now, not only when the mouse enters.
                TTblocktabler.InitListBox34()

            End If
            ' Every cell below row 0 whose text holds both "(" and ")" is blanked, and Label14 is
            ' then cleared.
            For Each row As DataGridViewRow In TformTT.DataGridView1.Rows
                For Each cell As DataGridViewCell In row.Cells
                    If row.Index > 0 AndAlso Len(cell.Value) > 0 Then
                        If cell.Value.ToString.Contains("(") And cell.Value.ToString.Contains(")") Then
                            cell.Value = ""
                        End If
                    End If
                Next
            Next
            TformTT.Label14.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' After confirmation, this scans TformTT's grid from row 1 and column 1. Plain cells are
    ''' blanked. Block cells are blanked and their text is also removed from every matching Maintt
    ''' cell.
    ''' </summary>
    Private Sub WipeAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim i, j, k, m As Integer
        ' The bounds are taken from Maintt's grid, which is sized separately from TformTT's grid
        ' scanned below.
        Dim lastRow = Maintt.DataGridView1.RowCount - 1
        Dim lastColumn = Maintt.DataGridView1.ColumnCount - 1
        Dim cellText As String = ""

        If MsgBox("Are you sure?", MsgBoxStyle.OkCancel) = vbOK Then
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor appear before the long loops run.
            Application.DoEvents()
            For j = 1 To TformTT.DataGridView1.ColumnCount - 1
                For i = 1 To TformTT.DataGridView1.RowCount - 1
                    If Len(TformTT.DataGridView1(j, i).Value) > 0 Then
                        cellText = TformTT.DataGridView1(j, i).Value.ToString()
                        ' The non-star branch blanks the cell before the star test re-reads it, so
                        ' the star test only fires for block cells. cellText keeps the text for the
                        ' master search.
                        If Mid(TformTT.DataGridView1(j, i).Value, 1, 1) <> "*" Then
                            TformTT.DataGridView1(j, i).Value = ""
                        End If
                        If Mid(TformTT.DataGridView1(j, i).Value, 1, 1) = "*" Then
                            TformTT.DataGridView1(j, i).Value = ""
                            For k = 1 To lastColumn
                                For m = 1 To lastRow
                                    If Len(Maintt.DataGridView1(k, m).Value) > 0 Then
                                        If cellText = Maintt.DataGridView1(k, m).Value.ToString Then
                                            Maintt.DataGridView1(k, m).Value = ""
                                        End If
                                    End If
                                Next
                            Next
                        End If
                    End If
                Next
            Next

        End If

        ' The list rebuild runs whether the user chose OK or Cancel. The calls run as 150 then
        ' 151, the reverse of the order in Load.
        ListBox1.Items.Clear()
        fileaction.Myfileaction(150)
        fileaction.Myfileaction(151)
        Upgrade()
        Me.Cursor = Cursors.Default
        ListBox1.ClearSelected()
    End Sub

    ''' <summary>
    ''' The subject key is taken from Label3. For example, "*DON|x" splits on "|" to give "*DON",
    ''' "ENG 3" splits on a space to give "ENG", and "STU" is mapped to "Study". Each matching grid
    ''' cell is blanked and Label4 goes up by one, so "2" becomes "5" after three cells are cleared.
    ''' </summary>
    Private Sub WipeSubject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim lastRow = Maintt.DataGridView1.RowCount - 1
        Dim lastColumn = Maintt.DataGridView1.ColumnCount - 1
        Dim subjectKey = Trim(TformTT.Label3.Text)
        Dim str As String
        Dim parts() As String

        If subjectKey = "" Then
            MsgBox("Please select a subject from the list")
            Exit Sub
        End If
        ' Always true at this point, because an empty key already exited above.
        If subjectKey <> "" Then
            If subjectKey.StartsWith("*") Then
                parts = subjectKey.Split("|")
                subjectKey = parts(0)
            Else
                parts = subjectKey.Split(" ")
                subjectKey = parts(0)
            End If

            If subjectKey = "STU" Then subjectKey = "Study"
            ' The block tabler is hidden rather than closed, unlike the Close call in the list
            ' click handler.
            If TTblocktabler.Visible Then TTblocktabler.Visible = False

            If MsgBox("Are you sure?", MsgBoxStyle.OkCancel) = vbOK Then
                For k = 1 To TformTT.DataGridView1.ColumnCount - 1
                    For j = 1 To TformTT.DataGridView1.RowCount - 1
                        ' Nothing becomes "", so the split yields a one-element array and parts(0)
                        ' can be compared.
                        str = TformTT.DataGridView1(k, j).Value
                        If str Is Nothing Then str = ""
                        If str.StartsWith("*") Then
                            parts = str.Split("|")
                        Else
                            parts = str.Split(" ")
                        End If
                        If Trim(subjectKey) = parts(0) Then 'They want to clear all subject *DON 08b on timetable

                            TformTT.DataGridView1(k, j).Value = ""
                            For m = 1 To lastColumn
                                For l = 1 To lastRow
                                    ' A block ("*NAME", five characters) is also cleared from the
                                    ' other member forms' rows; a lesson stays in its own row.
                                    If str.StartsWith("*") AndAlso parts(0) = Mid(Maintt.DataGridView1(m, l).Value, 1, 5) Then
                                        Maintt.DataGridView1(m, l).Value = ""
                                    End If
                                Next
                            Next
                            Dim i As Integer
                            ' A non-numeric Label4 is left unchanged rather than raising an error.
                            If Integer.TryParse(TformTT.Label4.Text, i) Then
                                i = i + 1
                                TformTT.Label4.Text = i.ToString()
                            End If
                        End If

                    Next


                Next

            End If
        End If

        'update in ListBox1
        str = TformTT.Label3.Text & " " & TformTT.Label4.Text
        ' Every entry containing the Label3 text is replaced at the same index by "name count", so
        ' the list order is kept. Because the match uses Contains, entries that only include the
        ' name are rewritten as well.
        For i2 = 0 To ListBox1.Items.Count - 1 'find row
            If ListBox1.Items(i2).ToString.Contains(TformTT.Label3.Text) Then
                ListBox1.Items.RemoveAt(i2)
                ListBox1.Items.Insert(i2, str)
            End If

        Next
        ' Label3 is cleared so the next wipe needs a fresh selection.
        TformTT.Label3.Text = ""
        ListBox1.ClearSelected()

    End Sub

    ''' <summary>
    ''' This only shows the YardDutyCover form; nothing here is reset.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        YardDutyCover.Show()
    End Sub

End Class
