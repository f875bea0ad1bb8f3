Imports System.IO

Module coveraction
    ''' <summary>
    ''' This is read once, when the module is first used. It does not move past midnight while the
    ''' program runs. MergeTocover also uses it to name the day's allot file.
    ''' </summary>
    Friend dayOfYear As Integer = Date.Now.DayOfYear
    Dim filecont As New List(Of String)

    Dim changelist As New List(Of String)
    Friend abscover As New List(Of String)
    Friend historyList As New List(Of String)
    Friend changeteacher As String = ""
    Friend Sub Mycover(num As Integer)
'1 sets up a new file 10 remove blank lines 30 load all the lines into historyList
'40 add one to status 50 subtract 1 from status
'60 diplay data in listbox3
        Select Case num
            Case 1
                'creates a 0 or unavailable file line by line
                Dim origfile As String = mypath + "\" + constfoldername + "\Globals\Staff.txt"
                Dim historypath As String = mypath + "\" + constfoldername + "\Globals\CoverHistory.txt"

                If My.Computer.FileSystem.FileExists(mypath + "\" + constfoldername + "\Globals\Staff.txt") = True Then

                Else Exit Sub
                End If
                ' An existing history is never overwritten here.
                If File.Exists(historypath) Then Exit Sub
                Using sw As StreamWriter = File.AppendText(historypath)
                    For Each staffLine As String In File.ReadAllLines(origfile)
                        Dim fields As String() = staffLine.Split(","c)
                        ' Each Staff.txt line needs at least three comma fields. The third field
                        ' becomes the id, followed by the _idcov template.
                        sw.WriteLine(fields(2) + "_" + My.Settings._idcov)
                    Next

                End Using
            Case 10
                'removes blank lines from the cover history file
                Dim historyfile As String = mypath + "\" + constfoldername + "\Globals\CoverHistory.txt"
                Dim blanklines As Integer
                Dim alllines() As String = File.ReadAllLines(historyfile)
                filecont.Clear()
                For i As Integer = 0 To alllines.Count - 1
                    If Len(Trim(alllines(i))) > 0 Then
                        filecont.Add(alllines(i))
                    ElseIf Len(Trim(alllines(i))) = 0 Then
                        blanklines += 1
                    End If
                Next
                ' The file is rewritten only when at least one blank line was found.
                If blanklines > 0 Then
                    My.Computer.FileSystem.DeleteFile(historyfile)
                    File.WriteAllLines(historyfile, filecont.ToArray())
                    filecont.Clear()
                End If
            Case 30
                ' Shows at most the last 14 days up to the current day. For day 19, pastbars is 5,
                ' so Substring(5, 14) covers days 6 to 19. Before day 15 it starts at day 1.
                Dim pastbars As Integer = Math.Max(0, dayOfYear - 14) 'seleced day 19. selected day - 14 is the pastbars count. 0 is the first character so 0 might be better than 1
                Dim Filename As String = mypath + "\" + constfoldername + "\Globals\CoverHistory.txt"
                ' Blank lines are removed first, because a line without an underscore makes
                ' parts(1) throw.
                Mycover(10) 'delete blank lines
                Dim historyLines() As String = File.ReadAllLines(Filename)
                Dim idPrefix As String
                historyList.Clear()
                For i As Integer = 0 To historyLines.Count - 1
                    Dim parts As String() = historyLines(i).Split("_")
                    ' idPrefix keeps the trailing underscore, so each list entry reads id_days.
                    idPrefix = Trim(parts(0) & "_") 'saves days part of history as idPrefix

                    Dim dayFlags As String = parts(1)
                    ' Allow for zero as well, so you can start your string from the beginning if day start is less than 14
                    ' Also, if the day exceeds the length of your string, you'll try to read past the length of the string
                    ' Should only read from beginning of the string to the left of remaining length
                    ' Older entries will be truncated since a max of 14 days will always display on the 15th character onward
                    Dim remainingLen As Integer = Math.Max(0, dayFlags.Length - pastbars)

                    ' Make sure you handle the case where remainingLen could be zero
                    If remainingLen > 0 Then
                        Dim passedString As String = dayFlags.Substring(pastbars, Math.Min(14, remainingLen))

                        ' Store the results as idPrefix_passedString (1_Y NNNNNNNNNNNNNN)
                        historyList.Add(idPrefix + passedString)
                    Else
                        ' Handle the case when remainingLen is 0

                        historyList.Add(idPrefix + "")
                    End If
                Next

            Case 40 'cover +1
                ' The teacher in changeteacher will be defined by where button 1000 or 1002 is clicked
                Dim counter As Integer
                For counter = 0 To historyList.Count - 1
                    Dim historyLine As String = historyList(counter)
                    ' Only the first two characters are compared, so changeteacher must be two
                    ' initials. A longer id never matches, and a line shorter than two characters
                    ' throws.
                    Dim initials As String = Trim(historyLine.Substring(0, 2)) 'get the first 2 letters of the string. These are the initials.
                    If Trim(changeteacher) = initials Then
                        ' The count is only the single last character of the line. Changes here
                        ' stay in historyList and are not written to CoverHistory.txt.
                        Dim linewithoutnum As String = historyLine.Substring(0, historyLine.Length - 1)
                        ' Get the last digit (num)
                        Dim lastdigit As String = CStr(historyLine(historyLine.Length - 1))
                        Dim number As Integer
                        If Integer.TryParse(lastdigit, number) Then
                            number += 1
                            ' Append the updated number back to the string
                            linewithoutnum &= number.ToString()
                            ' Update the line in historyList
                            historyList(counter) = linewithoutnum
                        Else
                            ' Exit Sub skips Mycover(60), so the list box is not refreshed. Lines
                            ' already changed earlier in this loop keep their new count.
                            MessageBox.Show("Invalid cover history entry: " & lastdigit, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                    End If

                Next
                Mycover(60)
            Case 50 'cover -1
                ' The teacher cell value in changeteacher is decided at the start of loop
                Dim counter As Integer
                For counter = 0 To historyList.Count - 1
                    Dim historyLine As String = historyList(counter)
                    Dim initials As String = Trim(historyLine.Substring(0, 2)) 'get the first 2 letters of the string. These are the initials.
                    If Trim(changeteacher) = initials Then
                        Dim linewithoutnum As String = historyLine.Substring(0, historyLine.Length - 1)
                        ' Get the last digit (num)
                        Dim lastdigit As Integer
                        ' A line with no day shown ends with the underscore: warned of, as in case 40.
                        If Not Integer.TryParse(historyLine.Substring(historyLine.Length - 1), lastdigit) Then
                            MessageBox.Show("Invalid cover history entry: " & historyLine.Substring(historyLine.Length - 1), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Exit Sub
                        End If
                        'If current Not >1 then take it away 1. If it is one leave it there
                        If lastdigit > 0 Then lastdigit -= 1 ' if it is zero then don't take anything off. keep it at 0
                        ' Append the updated number back to the substring
                        linewithoutnum &= lastdigit.ToString()
                        ' Update the line in historyList
                        historyList(counter) = linewithoutnum

                    End If
                Next
                Mycover(60)
            Case 60
                AllotOrg.ListBox3.Items.Clear()
                For i As Integer = 0 To historyList.Count - 1
                    AllotOrg.ListBox3.Items.Add(historyList(i))
                Next

        End Select

    End Sub
    Friend Sub Addtocoverfile(daystr As String, id As String)
        ' Convert the day string to an integer
        Dim day As Integer = CInt(daystr)
        If Not Integer.TryParse(daystr, day) OrElse day < 1 OrElse day > 366 Then
            Throw New Exception($"Invalid day number: {daystr}")
        End If

        ' Construct the file path using Path.Combine instead of using string concatenation
        Dim Filename As String = Path.Combine(mypath, constfoldername, "Globals", "CoverHistory.txt")

        'Make sure day is not avbailable for this teacher
        If File.Exists(Filename) Then
            ' Read the contents of the file into an array
            Dim line As String
            Dim lines() As String = File.ReadAllLines(Filename)
            Dim parts As String()
            Dim newline As String
            For Each line In lines

                parts = line.Split("_"c)
                ' The id must equal the whole part before the first underscore.
                If id = parts(0) Then
                    If day >= 1 AndAlso day <= parts(1).Length Then
                        ' Modify the string only if it's a valid position
                        parts(1) = parts(1).Remove(day - 1, 1).Insert(day - 1, "1")
                    End If
                    newline = String.Join("_", parts)

                    ' The file is re-read on every match, so earlier replacements in this loop are
                    ' kept. Every identical copy of the line changes, not just this one, but no line
                    ' that merely contains it (KL_ in SKL_).
                    File.WriteAllLines(Filename, File.ReadAllLines(Filename).Select(Function(l) If(l = line, newline, l)))
                End If

            Next
        End If

    End Sub
    Friend Sub removefromCoverfile(daystr As String, id As String)
        Dim day As Integer = CInt(daystr)
        If Not Integer.TryParse(daystr, day) Then
            Throw New Exception($"Invalid day number: {daystr}")
        End If

        ' Construct the file path using Path.Combine instead of using string concatenation
        Dim Filename As String = Path.Combine(mypath, constfoldername, "Globals", "CoverHistory.txt")

        'Make sure day is not avbailable for this teacher

        If File.Exists(Filename) Then
            ' Read the contents of the file into an array
            Dim line As String
            Dim lines() As String = File.ReadAllLines(Filename)
            Dim parts As String()
            Dim newline As String
            For Each line In lines

                parts = line.Split("_"c)
                If id = parts(0) Then
                    If day >= 1 AndAlso day <= parts(1).Length Then
                        ' Modify the string only if it's a valid position
                        parts(1) = parts(1).Remove(day - 1, 1).Insert(day - 1, "0")
                    End If
                    newline = String.Join("_", parts)

                    File.WriteAllLines(Filename, File.ReadAllLines(Filename).Select(Function(l) If(l = line, newline, l)))
                End If

            Next

            ' Every call re-sorts the whole file and drops empty lines, so line order always
            ' follows Array.Sort.
            If File.Exists(Filename) Then
                ' Read all lines from the file
                Dim lines2() As String = File.ReadAllLines(Filename)

                ' Sort the lines if necessary
                Array.Sort(lines2)

                ' Write all lines back to the file, excluding any empty lines
                Using sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(Filename, False)
                    For i As Integer = 0 To lines2.Count - 1
                        If Len(lines2(i)) > 0 Then
                            sw.WriteLine(lines2(i))
                        End If
                    Next
                End Using
            End If
            ' sort cover history file

        End If
    End Sub

    Friend Sub Coverhistoryrebuild()
        ' Construct the file path using Path.Combine instead of using string concatenation
        Dim Filename As String = Path.Combine(mypath, constfoldername, "Globals", "CoverHistory.txt")
        Dim mergepath As String = Path.Combine(mypath, constfoldername, "Globals", daylyorg, "merge.txt")


        ' Check if file exists and delete it if it does; the history is made anew either way
        If File.Exists(Filename) Then My.Computer.FileSystem.DeleteFile(Filename)
        Mycover(1)
        ' Relief teachers are not in Staff.txt: their lines come back from Relief.txt
        Dim reliefpath As String = Path.Combine(mypath, constfoldername, "Globals", "Relief.txt")
        If File.Exists(reliefpath) Then
            For Each relief As String In File.ReadAllLines(reliefpath)
                If Len(Trim(relief)) >= 3 Then Addnew(Trim(relief).Substring(0, 3))
            Next
        End If
        If File.Exists(mergepath) Then
            ' Read the contents of the file into an array
            Dim lines() As String = File.ReadAllLines(mergepath)
            For Each line As String In lines
                ' Each merge.txt line gives the day number as its first word and the id as its
                ' last word.
                Dim Firstword As String = line.Split(" "c).First()
                Dim Lastword As String = line.Split(" "c).Last()
                Addtocoverfile(Firstword, Lastword)
            Next
        End If

    End Sub
    Friend Sub Addnew(id As String)

        ' A missing history is first made from the staff on file, so the new id is not its only line.
        Mycover(1)
        Dim historypath As String = Path.Combine(mypath, constfoldername, "Globals", "CoverHistory.txt")
        id = id & "_"

        Dim idstring = id + My.Settings._idcov

        ' No check is made for an id already in the file, so calling this twice gives two lines
        ' for the same id.
        Using sw As StreamWriter = File.AppendText(historypath)
            sw.WriteLine(idstring)
        End Using
        ' sort cover history file
        If File.Exists(historypath) Then
            ' Read all lines from the file
            Dim lines2() As String = File.ReadAllLines(historypath)

            ' Sort the lines if necessary
            Array.Sort(lines2)

            ' Write all lines back to the file, excluding any empty lines
            Using sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(historypath, False)
                For Each line As String In lines2
                    If Not String.IsNullOrEmpty(line) Then
                        sw.WriteLine(line)
                    End If
                Next
            End Using
        End If

    End Sub
    Friend Sub Remfromhistory(idd As String)

        Dim index As Integer
        changelist.Clear()

        ' Only folders directly under IcWork are searched. Any folder whose path contains CURRENT
        ' is skipped, and only a CoverHistory.txt at the top of each folder is changed.
        Dim directories As String() = Directory.GetDirectories(mypath & "\IcWork")
        For Each folder As String In directories
            ' Skip directories containing "CURRENT"
            If Not folder.Contains("CURRENT") Then
                changelist.AddRange(Directory.GetFiles(folder, "CoverHistory.txt"))
            End If
        Next

        For index = changelist.Count - 1 To 0 Step -1

            ' Read the file and replace the relevant lines
            Dim filePath As String = changelist(index)
            Dim lines() As String = File.ReadAllLines(filePath)
            For i As Integer = 0 To lines.Length - 1
                ' Only the line of that id goes, not one whose id merely contains it (AB in ABE).
                If lines(i).StartsWith(idd & "_") Then
                    lines(i) = "" ' Replace with a blank line
                End If
            Next
            ' Write the modified lines back to the file
            File.WriteAllLines(filePath, lines)
            ' Matched lines were blanked first. This pass then drops them together with any blank
            ' lines already in the file.
            Dim alllines As String() = File.ReadAllLines(filePath)
            Dim nonBlankLines As New List(Of String)
            For Each line As String In alllines
                If Len(Trim(line)) > 0 Then
                    nonBlankLines.Add(line)
                End If
            Next
            ' Write all non-blank lines back to the file
            File.WriteAllLines(filePath, nonBlankLines.ToArray())

        Next
        changelist.Clear()

    End Sub
    Friend Sub RemUnavailable(idd As String)
        Dim unavailpath As String = mypath + "\" + constfoldername + "\Globals\Unavailable.txt"
        Dim lines As New List(Of String)
        If My.Computer.FileSystem.FileExists(unavailpath) Then
            For Each line As String In File.ReadAllLines(unavailpath)

                ' The id is the first word; a room LAB keeps its line when teacher AB goes.
                If line.Trim().Split(" "c)(0) <> idd Then
                    lines.Add(line)
                End If

            Next
        Else
        End If
        ' This runs even when Unavailable.txt is missing, which leaves an empty file.
        File.WriteAllLines(unavailpath, lines.ToArray())
        lines.Clear()
    End Sub
    Friend Sub Remtallottment(idd As String)
        Dim teacherallot As String = Path.Combine(mypath, constfoldername, timetableselected, "Teacherallot.txt")
        If My.Computer.FileSystem.FileExists(teacherallot) Then
            Dim lines As New List(Of String)
            For Each line As String In File.ReadAllLines(teacherallot)

                ' This is a substring match over the whole line. The kept lines are sorted
                ' before writing.
                If Not line.Contains(idd) Then
                    lines.Add(line)
                End If

            Next
            lines.Sort()
            File.WriteAllLines(teacherallot, lines)
            lines.Clear()
            changelist.Clear()
        Else
        End If
    End Sub
    Friend Sub ChanTT(idd As String)
        If Len(timetableselected) > 0 Then
            Dim ttpath As String = Path.Combine(mypath, constfoldername, timetableselected, "TimeTable2.txt")
            ' This throws if TimeTable2.txt does not exist in the selected timetable folder.
            Dim lines As String() = File.ReadAllLines(ttpath)
            ' for access either check for an occurence of an idd in Timetable an if it is there ask whether to remove
            'unavailability can be forced and entire file lines containing idd deleted
            'for both if teacher is allotted to a class compare allotall to teacher allot names and delete lines
            'if teacher or usedstaff is involved in timetable access should be prohibied and change timetable is to be displayed

            For i As Integer = 0 To lines.Length - 1
                ' The code counts as a word of the cell, so AB is not found in the room LAB.
                If lines(i).Split(" "c, ","c, "|"c).Contains(idd) Then
                    MsgBox("Teacher is still timetabled. Please remove from timetable!")
                    ' The first matching line stops the scan after sending the user back through
                    ' Button2.
                    TStaff.Button2.PerformClick()
                    Exit Sub
                Else
                    ' This is set for every line before the first match and is never reset here.
                    ' It can already be 1 when a later line contains idd.
                    TStaff.teachertimetabled = 1
                End If
            Next

        Else
            MessageBox.Show("Please select a timetable")
        End If

    End Sub


    Sub MergeTocover()
        Dim Filename As String = mypath + "\" + constfoldername + "\Globals\mergetocover.txt"
        Dim allotpath As String = mypath + "\" + constfoldername + "\Globals\" + daylyorg + "\" & dayOfYear & "A.txt"
        Dim unavailpath As String = mypath + "\" + constfoldername + "\Globals\Unavailable.txt"
        Dim directions As New List(Of String)
        ' Day names come from the current culture, so the files must use the same language for
        ' their day names.
        Dim currentDayName As String = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DayNames(DateTime.Now.DayOfWeek)

        ' Read absences
        If File.Exists(allotpath) Then
            For Each line As String In File.ReadAllLines(allotpath)
                If Len(line.Trim) = 0 Then Continue For

                ' Lines are split on single spaces, so a doubled space shifts the fields. With "->
                ' X", parts(3) is "->" and the replacement comes out empty.
                Dim parts As String() = line.Trim().Split(" "c)
                ' Format: Day Teacher Period ->TeacherReplacing, as DailyOrg writes it
                If parts.Length >= 3 Then
                    Dim day As String = parts(0).Trim()
                    Dim teacher As String = parts(1).Trim()
                    Dim period As String = parts(2).Trim()
                    Dim replacement As String = If(parts.Length > 3, parts(3).Replace("->", "").Trim(), "")

                    ' Only lines whose first word is today's day name are kept.
                    If Not String.Equals(day, currentDayName, StringComparison.OrdinalIgnoreCase) Then Continue For

                    ' Format the string as needed for mergeTocover.txt
                    Dim entry As String = $"{day},{teacher},{period},Absent,{replacement}"
                    directions.Add(entry)

                End If
            Next
        End If
        ' Read unavailabilities
        If File.Exists(unavailpath) Then
            For Each line As String In File.ReadAllLines(unavailpath)
                'line format CC 2,B,D,1
                If Len(line.Trim) = 0 Then Continue For
                Dim parts As String() = line.Trim().Split(" "c)
                If parts.Length >= 2 Then
                    Dim teacher As String = parts(0).Trim()
                    ' Iterate through unavailable slots
                    For i As Integer = 1 To parts.Length - 1
                        ' Each slot after the teacher needs at least four comma fields. The third
                        ' is the day name and the fourth is the period.
                        Dim slot As String() = parts(i).Trim().Split(","c)
                        If slot.Length >= 4 Then
                            Dim day As String = slot(2).Trim()
                            Dim period As String = slot(3).Trim()

                            'only add it if it concerns today
                            If Not String.Equals(day, currentDayName, StringComparison.OrdinalIgnoreCase) Then Continue For

                            ' Process the unavailability and add to merge list
                            Dim entry As String = $"{day},{period},{teacher},Unavailable"
                            directions.Add(entry)
                        End If
                    Next
                End If
            Next
        End If

        ' Write combined lines to mergeTocover.txt
        Using writer As New StreamWriter(Filename, False)
            For Each line As String In directions
                writer.WriteLine(line)
            Next
        End Using
    End Sub


End Module
