Module ForPrinting
    ''' <summary>
    ''' Mono's print preview leaves its Print button (tag 0) without an action: the document is
    ''' sent to the printer from here.
    ''' </summary>
    Friend Sub PrintFromPreview(ByVal preview As PrintPreviewDialog, ByVal document As Printing.PrintDocument)
        For Each bar As ToolBar In preview.Controls.OfType(Of ToolBar)()
            AddHandler bar.ButtonClick, Sub(s, a)
                                            If Not 0.Equals(a.Button.Tag) Then Exit Sub
                                            document.PrintController = New Printing.StandardPrintController()
                                            document.Print()
                                        End Sub
        Next
    End Sub

    ''' <summary>
    ''' i is the grid column, and the first two rows are skipped.
    ''' </summary>
    Function GetTeacher(ByVal i As Integer) As String
        Dim mystring = ""
        Dim strtt = ""
        Dim stringonly = ""
        Dim tempS As String

        Myfileaction(1261)
        printListstaff.Sort()
        For index As Integer = 2 To Maintt.DataGridView1.Rows.Count - 1
            If Len(PrintingOptions.DataGridView1.Item(i, index).Value) > 0 Then
                strtt = PrintingOptions.DataGridView1.Item(i, index).Value.ToString
                If Not strtt = "" Then
                    ' A cell starting with "*" holds several lines. The first line is skipped, and
                    ' each later line ends in a two-character teacher code.
                    If strtt.StartsWith("*") Then
                        tempS = ""
                        Dim chunks As String() = strtt.Split(vbCrLf)
                        For find As Integer = 1 To chunks.Count - 1
                            tempS = Strings.Right(chunks(find), 2)
                            mystring = mystring & tempS & " "
                        Next
                    End If
                    If Not strtt.StartsWith("*") Then
                        strtt = Right(strtt, 2)
                        mystring = mystring & strtt & " "
                    End If
                End If
            End If
        Next
        ' Free lists the staff that are not found in the column, and busy, below, lists those that
        ' are. Each code appears once, in sorted list order. With neither option set, the raw
        ' codes come back in row order with repeats.
        If PrintingOptions.RadioButton2.Checked Then
            Dim templist As New List(Of String)
            Dim splitlist = mystring.Split(" ").ToList()
            For Each pr In printListstaff
                If Not splitlist.Contains(pr) Then
                    templist.Add(pr)
                End If
            Next
            For Each mos In templist
                stringonly = stringonly & mos & " "
            Next
            mystring = stringonly
        End If

        If PrintingOptions.RadioButton1.Checked Then
            Dim templist As New List(Of String)
            Dim splitlist = mystring.Split(" ").ToList()
            For Each prs In printListstaff
                If splitlist.Contains(prs) Then
                    templist.Add(prs)
                End If
            Next
            For Each mos In templist
                stringonly = stringonly & mos & " "
            Next
            mystring = stringonly
        End If
        Return mystring
    End Function
    Function GetRooms(ByVal i As Integer) As String
        Dim mystring = ""
        Dim strtt = ""
        Dim stringonly = ""
        Dim tempStr As String
        Myfileaction(1281)
        printListRooms.Sort()
        For index As Integer = 2 To Maintt.DataGridView1.Rows.Count - 1
            If Len(PrintingOptions.DataGridView1.Item(i, index).Value) > 1 Then
                strtt = PrintingOptions.DataGridView1.Item(i, index).Value.ToString
                If Not strtt = "" Then
                    ' Each later non-empty line gives its second word as the room code.
                    If strtt.StartsWith("*") And Len(strtt) > 7 Then
                        strtt = Replace(strtt, vbCrLf, "|")
                        Dim chunks As String() = strtt.Split("|")
                        For find As Integer = 1 To chunks.Count - 1
                            If Len(chunks(find)) > 0 Then
                                strtt = Mid(chunks(find), InStr(chunks(find), " ") + 1).Split(" "c)(0)
                                mystring = mystring & strtt & " "
                            End If
                        Next
                    End If
                    ' After the loop above, strtt holds the last room code or still starts with
                    ' "*", so this branch never runs for a multi-line cell.
                    If Not strtt.StartsWith("*") And Len(Trim(strtt)) > 5 Then
                        tempStr = Mid(strtt, InStr(strtt, " ") + 1).Split(" "c)(0)
                        mystring = mystring & tempStr & " "
                    End If
                End If
            End If
        Next

        If PrintingOptions.RadioButton2.Checked Then
            Dim templist As New List(Of String)
            Dim splitlist = mystring.Split(" ").ToList()
            For Each pr In printListRooms
                If Not splitlist.Contains(pr) Then
                    templist.Add(pr)
                End If
            Next
            For Each mos In templist
                stringonly = stringonly & mos & " "
            Next
            mystring = stringonly
        End If

        If PrintingOptions.RadioButton1.Checked Then
            Dim templist As New List(Of String)
            Dim splitlist = mystring.Split(" ").ToList()
            For Each prr In printListRooms
                If splitlist.Contains(prr) Then
                    templist.Add(prr)
                End If
            Next
            For Each mos In templist
                stringonly = stringonly & mos & " "
            Next
            mystring = stringonly
        End If
        Return mystring
    End Function

End Module
