''' <summary>
''' Builds space-separated teacher and room code strings for one column of the PrintingOptions grid,
''' and makes the print preview's Print button actually print. GetTeacher and GetRooms follow the
''' same path. Each calls Myfileaction with a fixed number, sorts its shared list (printListstaff or
''' printListRooms), gathers codes from the column's cells from row 2 on, and then filters that list
''' by the radio buttons. Because the list is sorted first, a filtered result comes out in sorted
''' order, not grid order.
''' </summary>
Module ForPrinting
    ''' <summary>
    ''' Mono's print preview leaves its Print button (tag 0) without an action: the document is
    ''' sent to the printer from here.
    ''' </summary>
    Friend Sub PrintFromPreview(ByVal preview As PrintPreviewDialog, ByVal document As Printing.PrintDocument)
        ' Call this once per dialog, because every call adds one more handler to each toolbar and
        ' a second call would print twice per click.
        For Each bar As ToolBar In preview.Controls.OfType(Of ToolBar)()
            AddHandler bar.ButtonClick, Sub(s, a)
                                            ' Integer.Equals(Object) is true only for a boxed
                                            ' Integer 0, so other buttons do nothing here, and so
                                            ' does a Tag of another type such as the string "0".
                                            If Not 0.Equals(a.Button.Tag) Then Exit Sub
                                            ' Setting a StandardPrintController before Print sends
                                            ' the pages through it in place of whatever controller
                                            ' the document held before.
                                            document.PrintController = New Printing.StandardPrintController()
                                            document.Print()
                                        End Sub
        Next
    End Sub

    Function GetTeacher(ByVal i As Integer) As String
        Dim mystring = ""
        Dim cellText = ""
        Dim stringonly = ""

        Myfileaction(1261)
        printListstaff.Sort()
        ' The bound comes from Maintt's grid while the cells are read from PrintingOptions' grid,
        ' so the latter needs at least as many rows; rows 0 and 1 are never read.
        For index As Integer = 2 To Maintt.DataGridView1.Rows.Count - 1
            If Len(PrintingOptions.DataGridView1.Item(i, index).Value) > 0 Then
                cellText = PrintingOptions.DataGridView1.Item(i, index).Value.ToString
                If Not cellText = "" Then
                    If cellText.StartsWith("*") Then
                        ' A starred cell is split on vbCrLf and its first piece is skipped; each
                        ' later piece adds its last two characters, so lines "*", "Maths AB", "Art
                        ' CD" give "AB CD ".
                        Dim chunks As String() = cellText.Split(vbCrLf)
                        For lineIndex As Integer = 1 To chunks.Count - 1
                            mystring = mystring & Strings.Right(chunks(lineIndex), 2) & " "
                        Next
                    End If
                    If Not cellText.StartsWith("*") Then
                        ' A plain cell adds only its last two characters, so "Maths JS" adds "JS
                        ' ".
                        cellText = Right(cellText, 2)
                        mystring = mystring & cellText & " "
                    End If
                End If
            End If
        Next
        ' With RadioButton2 the result is every listed code absent from the gathered string:
        ' gathered "AB CD " with list {AB, CD, EF} gives "EF ".
        If PrintingOptions.RadioButton2.Checked Then
            Dim templist As New List(Of String)
            Dim splitlist = mystring.Split(" ").ToList()
            For Each teacherCode In printListstaff
                If Not splitlist.Contains(teacherCode) Then
                    templist.Add(teacherCode)
                End If
            Next
            For Each code In templist
                stringonly = stringonly & code & " "
            Next
            mystring = stringonly
        End If

        ' RadioButton1 keeps the listed codes that were found, once each, so the same example
        ' gives "AB CD "; with neither button checked the raw string, duplicates included, is
        ' returned.
        If PrintingOptions.RadioButton1.Checked Then
            Dim templist As New List(Of String)
            Dim splitlist = mystring.Split(" ").ToList()
            For Each teacherCode In printListstaff
                If splitlist.Contains(teacherCode) Then
                    templist.Add(teacherCode)
                End If
            Next
            For Each code In templist
                stringonly = stringonly & code & " "
            Next
            mystring = stringonly
        End If
        Return mystring
    End Function
    ''' <summary>
    ''' Works like GetTeacher, but a room code is the word after a line's first space rather than
    ''' its last two characters.
    ''' </summary>
    Function GetRooms(ByVal i As Integer) As String
        Dim mystring = ""
        Dim cellText = ""
        Dim stringonly = ""
        Myfileaction(1281)
        printListRooms.Sort()
        For index As Integer = 2 To Maintt.DataGridView1.Rows.Count - 1
            If Len(PrintingOptions.DataGridView1.Item(i, index).Value) > 1 Then
                cellText = PrintingOptions.DataGridView1.Item(i, index).Value.ToString
                If Not cellText = "" Then
                    ' Each later non-empty line gives its second word as the room code.
                    If cellText.StartsWith("*") And Len(cellText) > 7 Then
                        cellText = Replace(cellText, vbCrLf, "|")
                        Dim chunks As String() = cellText.Split("|")
                        For lineIndex As Integer = 1 To chunks.Count - 1
                            If Len(chunks(lineIndex)) > 0 Then
                                ' InStr finds the first space, Mid starts after it and Split keeps
                                ' the next word, so "Maths R12 AB" gives "R12"; a line with no
                                ' space has InStr 0 and yields its first word.
                                cellText = Mid(chunks(lineIndex), InStr(chunks(lineIndex), " ") + 1).Split(" "c)(0)
                                mystring = mystring & cellText & " "
                            End If
                        Next
                    End If
                    ' After the loop above, cellText holds the last room code or still starts with
                    ' "*", so this branch never runs for a multi-line cell.
                    If Not cellText.StartsWith("*") And Len(Trim(cellText)) > 5 Then
                        ' A single-line cell must be longer than five characters after trimming,
                        ' and it gives its second word the same way.
                        mystring = mystring & Mid(cellText, InStr(cellText, " ") + 1).Split(" "c)(0) & " "
                    End If
                End If
            End If
        Next

        If PrintingOptions.RadioButton2.Checked Then
            Dim templist As New List(Of String)
            Dim splitlist = mystring.Split(" ").ToList()
            For Each roomCode In printListRooms
                If Not splitlist.Contains(roomCode) Then
                    templist.Add(roomCode)
                End If
            Next
            For Each code In templist
                stringonly = stringonly & code & " "
            Next
            mystring = stringonly
        End If

        ' Same two filters as GetTeacher, applied to printListRooms.
        If PrintingOptions.RadioButton1.Checked Then
            Dim templist As New List(Of String)
            Dim splitlist = mystring.Split(" ").ToList()
            For Each roomCode In printListRooms
                If splitlist.Contains(roomCode) Then
                    templist.Add(roomCode)
                End If
            Next
            For Each code In templist
                stringonly = stringonly & code & " "
            Next
            mystring = stringonly
        End If
        Return mystring
    End Function

End Module
