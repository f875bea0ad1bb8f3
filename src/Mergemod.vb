' Mymerge runs one of several jobs on merge.txt, in the Globals subfolder named by daylyorg,
' chosen by num. Case 1 rebuilds that file from the daily *C.txt files. Cases 10, 30 and 35 read
' it and append text to Analyser.TextBox1, and case 391 deletes it. Until case 1 has written the
' file, case 10 adds nothing and cases 30 and 35 add an empty string. Cases 30 and 35 both refill
' the shared allTeachers list, case 30 with staff names and case 35 with whole room lines.
Imports System.IO

Module Mergemod
    ''' <summary>
    ''' A num other than 1, 10, 30, 35 or 391 matches no case, so the call does nothing.
    ''' </summary>
    Friend Sub Mymerge(ByVal num As Integer)
        Dim fileList As IEnumerable(Of String)
        Dim mergefile As String
        Dim templine As String
        Dim lastpath As String, line As String
        Dim mymergefile As String, secondfile As String
        Select Case num
            Case 1
                ' Orders the daily files numerically by the digits before the first "C" in the
                ' name, so 2C.txt comes before 10C.txt. A name whose prefix is not a whole number
                ' makes CInt throw. The name is split off at "\" or "/", as under MONO_IOMAP the
                ' returned paths mix both.
                fileList = Directory.GetFiles(mypath & "\" & constfoldername & "\Globals\" & daylyorg & "\", "*C.txt").OrderBy(Function(p)
                                                                                                                                Dim fileName = p.Split("\"c, "/"c).Last
                                                                                                                                Return CInt(fileName.Substring(0, fileName.IndexOf("C")))
                                                                                                                            End Function)
                mergefile = mypath & "\" & constfoldername & "\Globals\" & daylyorg & "\merge.txt"
                secondfile = mypath & "\" & constfoldername & "\Globals\" & daylyorg & "\merge1.txt"
                ' Started empty, so it exists to be read even when there is no daily file yet.
                File.WriteAllText(secondfile, "")
                ' Each daily file's whole text is trimmed and written as one block plus a newline.
                ' Blank lines inside a file survive this step and are dropped in the next loop.
                For Each fname As String In fileList
                    lastpath = fname.Split("\").Last
                    lastpath.Substring(0, lastpath.IndexOf("C"))
                    templine = Trim(File.ReadAllText(fname))
                    File.AppendAllText(secondfile, templine + Environment.NewLine, System.Text.Encoding.Default)
                Next
                ' Cleared first, so a rerun replaces the merge rather than extending it. The
                ' result holds the daily files' non-empty lines in the numeric order set above.
                File.WriteAllText(mergefile, "")
                ' Append each non-empty line of secondfile to mergefile
                For Each line In File.ReadAllLines(secondfile)
                    If line <> "" Then
                        File.AppendAllText(mergefile, line & Environment.NewLine, System.Text.Encoding.Default)
                    End If
                Next
                ' Only merge.txt remains afterwards, and it is what cases 10, 30 and 35 read.
                File.Delete(secondfile)
            Case 10
                mymergefile = mypath & "\" & constfoldername & "\Globals\" & daylyorg & "\merge.txt"
                If My.Computer.FileSystem.FileExists(mymergefile) Then
                    Dim mergeLines() As String = System.IO.File.ReadAllLines(mymergefile)
                    ' Process or display the lines as needed
                    Analyser.TextBox1.Text = Analyser.TextBox1.Text + vbNewLine
                    Analyser.TextBox1.Text += "(Daynumber, Day, Timeslot,Teacher abs and covered)" & vbNewLine
                    For Each mergeLine As String In mergeLines
                        Analyser.TextBox1.Text += mergeLine & vbNewLine
                    Next
                End If
            Case 30
                'Part of code for teacher use
                Dim staffpath As String = mypath & "\" & constfoldername & "\Globals\Staff.txt"
                Dim mymergepath As String = mypath & "\" & constfoldername & "\Globals\" & daylyorg & "\merge.txt"
                Dim templines() As String = {}
                Dim teachercount As Integer = 0
                Dim newline As String = ""
                Dim temp As String = ""
                ' Emptied first so that a repeated run does not count a name twice.
                allTeachers.Clear()
                If My.Computer.FileSystem.FileExists(staffpath) Then
                    templines = IO.File.ReadAllLines(staffpath)
                    For i As Integer = 0 To templines.Count - 1
                        ' Each staff line needs at least three comma fields, or words(2) throws;
                        ' the third field is the name matched below. Example: "x,y,ABC" adds ABC.
                        Dim words() As String = templines(i).Split(",")
                        allTeachers.Add(words(2))
                    Next
                End If
                If My.Computer.FileSystem.FileExists(mymergepath) Then
                    Dim mylines() As String = IO.File.ReadAllLines(mymergepath)
                    For Each teacher As String In allTeachers
                        teachercount = 0
                        For Each mline As String In mylines
                            'line handle
                            Dim lastWord = mline.Split(" ").Last()
                            If lastWord = teacher Then
                                teachercount += 1
                                temp = lastWord & " " & teachercount.ToString & " Covered in Total"
                            End If
                        Next
                        ' temp stays empty for a name with no match, so that name is left out.
                        ' temp is reset after each name so a count does not carry over to the
                        ' next.
                        If Len(temp) > 0 Then
                            newline += temp & vbNewLine
                        End If
                        temp = ""
                    Next
                End If
                Analyser.TextBox1.Text = Analyser.TextBox1.Text + newline
            Case 35
                ' Room lines reuse allTeachers and replace whatever case 30 left there.
                allTeachers.Clear()
                Dim temp As String = ""
                Dim newline As String = ""

                Dim roomspath As String = mypath & "\" & constfoldername & "\Globals\Rooms.txt"
                Dim mymergepath As String = mypath & "\" & constfoldername & "\Globals\" & daylyorg & "\merge.txt"
                Dim templines() As String = {}
                If My.Computer.FileSystem.FileExists(roomspath) Then
                    templines = IO.File.ReadAllLines(roomspath)
                    For s As Integer = 0 To templines.Count - 1
                        allTeachers.Add(templines(s))
                    Next
                End If
                If My.Computer.FileSystem.FileExists(mymergepath) Then
                    Dim mylines() As String = IO.File.ReadAllLines(mymergepath)
                    Dim roomCount As Integer = 0
                    For Each roomLine As String In allTeachers
                        ' Only the first comma field is matched, but the whole room line is
                        ' reported. Example: "R1,Hall" with three merge lines whose trimmed last
                        ' word is R1 gives "R1,Hall 3 Covered in Total".
                        Dim roomabb As String = roomLine.Split(",").First
                        roomCount = 0
                        For Each mline As String In mylines
                            If Trim(mline.Split(" ").Last) = roomabb Then
                                roomCount += 1
                                temp = roomLine & " " & roomCount.ToString & " Covered in Total"
                            End If
                        Next
                        If Len(temp) > 0 Then
                            newline += temp & vbNewLine
                        End If
                        temp = ""
                    Next
                End If
                Analyser.TextBox1.Text = Analyser.TextBox1.Text + newline
            Case 391
                ' After this, cases 10, 30 and 35 report nothing until case 1 runs again.
                Dim path As String = mypath & "\" & constfoldername & "\Globals\" & daylyorg & "\merge.txt"
                If IO.File.Exists(path) Then
                    ' Delete the file
                    IO.File.Delete(path)
                End If
        End Select
    End Sub
End Module
