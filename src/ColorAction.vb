''' <summary>
''' Recolours, highlights and resizes the cells of Maintt.DataGridView1, always skipping column 0
''' and rows 0–1. ChangeMainttSafe whitens cells by mode, and the green highlighters call it first
''' so earlier green marks clear while blue ones stay. Each highlighter takes the text before the
''' first comma, prefixes a space, and colours every scanned cell containing it. The loop counters
''' iC and jR are module fields shared by these routines. Every colour-changing routine ends with
''' Invalidate so the grid redraws.
''' </summary>
Module ColorAction

    ' buffers to store index for optimiasion
    Dim iC As Integer          ' columns
    Dim jR As Integer               'rows

    ' Dynamic maxima, read from the grid shown now
    ReadOnly Property lastColumnIndex As Integer
        Get
            ' Read afresh on each use, so the loops follow the grid's current size; an empty grid
            ' gives -1, and loops starting at 1 then run zero times.
            Return Maintt.DataGridView1.ColumnCount - 1
        End Get
    End Property
    ReadOnly Property lastRowIndex As Integer
        Get
            Return Maintt.DataGridView1.RowCount - 1
        End Get
    End Property


    Friend Sub ChangeMainttSafe(mode As String)
        ' 'mode' can be the following:
        ' "all" - will remove all colors
        ' "nogreen" - will remove all colors except light green,
        ' "exceptblue" - will remove all colors except blue and white,
        ' "onlyblue" - will remove only blue

        For i As Integer = 1 To Math.Min(lastColumnIndex, Maintt.DataGridView1.ColumnCount - 1)
            ' With fewer than three rows or two columns no cell is visited, so an unknown mode
            ' throws only when the grid has at least one data cell.
            For j As Integer = 2 To Math.Min(lastRowIndex, Maintt.DataGridView1.RowCount - 1)
                Dim cell = Maintt.DataGridView1(i, j)
                ' InheritedStyle includes colours from the row, column and default styles, so a
                ' cell that is white only by default still counts as white.
                Dim bg = cell.InheritedStyle.BackColor
                ' The mode is matched case-insensitively, so "All" behaves like "all".
                Select Case mode.ToLowerInvariant()
                    Case "all"
                        If bg.Equals(Color.White) Then Continue For
                        cell.Style.BackColor = Color.White

                    Case "nogreen"
                        ' Blue cells are whitened here too; only light green survives.
                        If bg.Equals(Color.LightGreen) Then Continue For
                        cell.Style.BackColor = Color.White

                    Case "exceptblue"
                        If bg.Equals(Color.CornflowerBlue) OrElse bg.Equals(Color.White) Then Continue For
                        cell.Style.BackColor = Color.White

                    Case "onlyblue"
                        If Not bg.Equals(Color.CornflowerBlue) Then Continue For
                        cell.Style.BackColor = Color.White

                    Case Else
                        Throw New ArgumentException("Invalid mode: " & mode)
                End Select
            Next
        Next
        ' Mono does not repaint a cell when only its style changes.
        Maintt.DataGridView1.Invalidate()
    End Sub


    Friend Sub HighlTeacherorRoom(str As String)
        ' ensure there are no other color cells in highlight mode
        ChangeMainttSafe("exceptblue")
        ' For example, "AB,3" becomes " AB", which matches a cell reading "7A AB" but not one
        ' whose text starts with "AB".
        If str.Contains(",") Then str = str.Split(","c)(0)
        str = " " & str

        For iC = 1 To lastColumnIndex
            For jR = 2 To lastRowIndex
                ' VB's Trim turns an empty (Nothing) cell value into "", so empty cells are
                ' skipped before CStr is applied.
                If Trim(Maintt.DataGridView1(iC, jR).Value) <> "" Then
                    If CStr(Maintt.DataGridView1(iC, jR).Value).Contains(str) Then
                        Maintt.DataGridView1(iC, jR).Style.BackColor = Color.LightGreen
                    End If
                End If
            Next
        Next
        Maintt.DataGridView1.Invalidate()
    End Sub


    Friend Sub HighlSingleTeacherorRoom(str As String)
        ChangeMainttSafe("exceptblue")
        If str.Contains(",") Then str = str.Split(","c)(0)
        str = " " & str

        ' This local iC hides the module field, so only column Maintt.contentClickColumn is
        ' searched.
        Dim iC As Integer = Maintt.contentClickColumn
        ' jR is still the module field, so its value changes for the other routines.
        For jR = 2 To lastRowIndex
            If Trim(Maintt.DataGridView1(iC, jR).Value) <> "" Then
                If CStr(Maintt.DataGridView1(iC, jR).Value).Contains(str) Then
                    Maintt.DataGridView1(iC, jR).Style.BackColor = Color.LightGreen
                End If
            End If
        Next
        Maintt.DataGridView1.Invalidate()
    End Sub


    ''' <summary>
    ''' No clearing happens first, so blue marks add to whatever colours the column already has;
    ''' only column Maintt.colind is scanned.
    ''' </summary>
    Friend Sub HighlsingleTeacherorRoom1(str As String)
        ' Do not higlight green - it is always applied to the bottom grid

        If str.Contains(",") Then str = str.Split(","c)(0)
        str = " " & str
        Dim iC As Integer = Maintt.colind
        For jR = 2 To lastRowIndex
            If Trim(Maintt.DataGridView1(iC, jR).Value) <> "" Then
                If CStr(Maintt.DataGridView1(iC, jR).Value).Contains(str) Then

                    Maintt.DataGridView1(iC, jR).Style.BackColor = Color.CornflowerBlue

                End If
            End If
        Next
        Maintt.DataGridView1.Invalidate()
    End Sub


    Friend Sub HighlTeacherorRoom1(str As String)

        ' Do not higlight green - it is always applied to the bottom grid 

        If str.Contains(",") Then str = str.Split(","c)(0)
        str = " " & str
        ' Scans the whole grid like HighlTeacherorRoom but adds blue without clearing earlier
        ' colours.
        For iC = 1 To lastColumnIndex
            For jR = 2 To lastRowIndex
                If Trim(Maintt.DataGridView1(iC, jR).Value) <> "" Then
                    If CStr(Maintt.DataGridView1(iC, jR).Value).Contains(str) Then

                        Maintt.DataGridView1(iC, jR).Style.BackColor = Color.CornflowerBlue
                    End If
                End If
            Next
        Next
        Maintt.DataGridView1.Invalidate()
    End Sub


    ''' <summary>
    ''' Only columns between 35 and 200 wide grow, by 5. The font is then chosen from column 1's
    ''' width alone: 52 gives 7 pt, 70 gives 8 pt, 85 gives 10 pt, while exactly 60 or 80, or 50 and
    ''' below, leave the font unchanged.
    ''' </summary>
    Friend Sub Plusgrid()
        For iC = 1 To lastColumnIndex
            If Maintt.DataGridView1.Columns(iC).Width >= 35 And _
                Maintt.DataGridView1.Columns(iC).Width <= 200 Then _
                Maintt.DataGridView1.Columns(iC).Width = _
                Maintt.DataGridView1.Columns(iC).Width + 5
        Next
        If Maintt.DataGridView1.Columns(1).Width > 50 And _
            Maintt.DataGridView1.Columns(1).Width < 60 Then
            For iC = 1 To lastColumnIndex
                Maintt.DataGridView1.Columns(iC).DefaultCellStyle.Font = _
                   New Font("Microsoft Sans Serif", 7)
            Next
        End If
        If Maintt.DataGridView1.Columns(1).Width > 60 And _
            Maintt.DataGridView1.Columns(1).Width < 80 Then
            For iC = 1 To lastColumnIndex
                Maintt.DataGridView1.Columns(iC).DefaultCellStyle.Font = _
                   New Font("Microsoft Sans Serif", 8)
            Next
        End If
        If Maintt.DataGridView1.Columns(1).Width > 80 Then
            For iC = 1 To lastColumnIndex
                Maintt.DataGridView1.Columns(iC).DefaultCellStyle.Font = _
                   New Font("Microsoft Sans Serif", 10)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Only columns wider than 40 shrink by 5, so a column at 41 ends at 36 and stays there. Fonts
    ''' follow column 1: under 50 gives 6 pt; widths of exactly 50, 60 or 80, or above 80, keep the
    ''' current font.
    ''' </summary>
    Friend Sub Minusgrid()
        For iC = 1 To lastColumnIndex
            If Maintt.DataGridView1.Columns(iC).Width > 40 Then _
                Maintt.DataGridView1.Columns(iC).Width = _
                Maintt.DataGridView1.Columns(iC).Width - 5
        Next
        If Maintt.DataGridView1.Columns(1).Width < 80 And _
           Maintt.DataGridView1.Columns(1).Width > 60 Then
            For iC = 1 To lastColumnIndex
                Maintt.DataGridView1.Columns(iC).DefaultCellStyle.Font = _
                   New Font("Microsoft Sans Serif", 8)
            Next
        End If
        If Maintt.DataGridView1.Columns(1).Width < 60 And _
           Maintt.DataGridView1.Columns(1).Width > 50 Then
            For iC = 1 To lastColumnIndex
                Maintt.DataGridView1.Columns(iC).DefaultCellStyle.Font = _
                   New Font("Microsoft Sans Serif", 7)
            Next
        End If
        If Maintt.DataGridView1.Columns(1).Width < 50 Then
            For iC = 1 To lastColumnIndex
                Maintt.DataGridView1.Columns(iC).DefaultCellStyle.Font = _
                   New Font("Microsoft Sans Serif", 6)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Shows the timetable with its editing buttons and labels hidden, then opens dailyorgChoice
    ''' alongside it.
    ''' </summary>
    Friend Sub ShowMaintt()
        Maintt.Show()
        Maintt.Button1.Hide()
        Maintt.Button2.Hide()
        Maintt.Button3.Hide()
        Maintt.Button4.Hide()
        Maintt.Button8.Hide()
        Maintt.Label1.Hide()
        Maintt.Label2.Hide()
        dailyorgChoice.Show()
    End Sub

    ''' <summary>
    ''' Whitens every data cell, including blue and green marks, before closing the two
    ''' teacher-replacement forms.
    ''' </summary>
    Friend Sub Myclear()
        ChangeMainttSafe("all")
        for_teacherReplace.Close()
        ReplaceTeacher.Close()

    End Sub


End Module
