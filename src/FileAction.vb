''' <summary>
''' Shared state for all forms. Myfileaction takes its inputs and returns its results through these
''' fields (mytxt, timetableselected, usedclass, usedteacher and the lists), so set them before a call
''' and read them straight after.
''' </summary>
Module FileAction
    ''' <summary>
    ''' blockselected holds the block name that case 132 compares, trimmed, with field 0 of each
    ''' Blocks.txt line. newfoldername is the folder that case 3 creates directly under the working
    ''' folder.
    ''' </summary>
    Friend blockselected, newfoldername As String
    ''' <summary>
    ''' Case 0 sets this from whether the working folder exists. It stays False when case 0 has to
    ''' create the folder through case 1, so False means "did not exist before this call".
    ''' </summary>
    Friend folderExists As Boolean
    ''' <summary>
    ''' usedteacher is compared with field 2 of each Staff.txt line: case 119 loads the matching
    ''' line, and case 1200 keeps every line that does not match.
    ''' </summary>
    Friend usedteacher As String
    Friend teachingtime As Single
    Friend flexibleHeading As String
    ''' <summary>
    ''' Set once when the module is first used, from the current calendar year, which is converted
    ''' to text.
    ''' </summary>
    Friend globTxt As String = "InClass"
    Friend myYear As String = Year(Now())
    ''' <summary>
    ''' Every case joins this name under mypath, so all shared and per-timetable files live in
    ''' mypath\IcWork. Renaming it moves the whole data set.
    ''' </summary>
    Friend constfoldername As String = "IcWork"
    ''' <summary>
    ''' Case 130 drops the Blocks.txt line whose trimmed field 0 equals this trimmed value.
    ''' </summary>
    Friend blocktodelete As String = String.Empty
    ''' <summary>
    ''' mytxt is the main channel in and out. Writing cases (4, 5, 6, 13, 20, 117, 131, 162) take
    ''' their text from it, and several clear it after a successful write. Listing cases put a
    ''' caption here, such as "Subjects on record 12". Cases 12 and 130 build new file text in it,
    ''' so it must be empty before they run.
    ''' </summary>
    Friend mytxt As String = String.Empty
    Friend maxlessons As String = String.Empty
    Friend lessoncounter As String = String.Empty
    ''' <summary>
    ''' Case 40 stores this text as field 17 of Init.txt. Case 124 writes it to Notes.txt and case
    ''' 125 reads it back from there.
    ''' </summary>
    Friend mynotes As String = String.Empty
    ''' <summary>
    ''' mypath defaults to the program's startup folder. fromfolder and tofolder feed cases 195 and
    ''' 201, and formselected feeds cases 150 and 151. Cases 104 and 121 set formnumber as text.
    ''' Cases 1131 and 1151 set teachernumber and roomnumber as raw line counts.
    ''' </summary>
    Friend fromfolder, tofolder, formselected, formnumber As String, teachernumber, roomnumber As Integer, mypath As String = Application.StartupPath
    ''' <summary>
    ''' This is the name of one timetable folder under the working folder. Every per-timetable file
    ''' (Init, Times, YardTimes, Classes, Blocks, TimetabledBlocks, TimeTable2, YardDuty) is looked
    ''' up inside it. Cases 200 and 1041 refuse to run when it is empty.
    ''' </summary>
    Friend timetableselected As String = String.Empty
    ''' <summary>
    ''' Case 123 sets daysincycle from field 0 of Init.txt, and sets it to 0 when that field is not
    ''' a whole number.
    ''' </summary>
    Friend daysincycle As Integer, currentallotIndex As Integer = 0
    ''' <summary>
    ''' Case 123 fills fullteachingtimes from field 2 of Init.txt through CDbl, which is then stored
    ''' as Decimal.
    ''' </summary>
    Friend fullteachingtimes, personteachingtime, adjustteachingtime, adjusttime As Decimal
    ''' <summary>
    ''' currentteacher is matched against field 2 of Staff.txt by case 153 and by
    ''' MaximumTeachingLessons. The latter also searches timetable cells for it.
    ''' </summary>
    Friend currentallot, currentteacher, currentroom As String
    Friend showflag As Integer = 1
    Friend selrow, numbertimeslots, generalflag As Integer
    Friend nonTeaching As New List(Of String)
    ''' <summary>
    ''' Case 123 clears weekdays and then refills it from the Init.txt fields that look like day
    ''' labels.
    ''' </summary>
    Friend weekdays As New List(Of String)
    ''' <summary>
    ''' usedclass is matched against field 0 of Classes.txt in cases 11 and 12, and against any
    ''' field of Blocks.txt in case 25. Case 11 fills totalperiods from field 1 of the matching
    ''' class line.
    ''' </summary>
    Friend usedclass As String, totalperiods As Integer
    ''' <summary>
    ''' Case 126 fills printListstaff with formatted numbered lines and case 1261 fills it with bare
    ''' teacher codes. Each clears it first, so whichever ran last decides its content.
    ''' </summary>
    Friend printListstaff As New List(Of String)
    ''' <summary>
    ''' Cases 1281 and 1282 both clear this list and refill it with field 0 of each Rooms.txt line.
    ''' </summary>
    Friend printListRooms As New List(Of String)
    Friend tformCellCounter As Integer
    ''' <summary>
    ''' Case 28 clears this list and then fills it with the Blocks.txt fields that equal
    ''' TformTT.wanted. It is emptied again if reading fails.
    ''' </summary>
    Friend printListBlocks As New List(Of String)
    Friend listit As String '! for listboxitem
    ''' <summary>
    ''' Cases 127, 129, 1291 and 1292 each clear printList before filling it, so only the last
    ''' listing survives.
    ''' </summary>
    Friend printList As New List(Of String)
    ''' <summary>
    ''' tempItems is scratch space. Case 1042 loads subject lines into it. Cases 11802 and 11803
    ''' load valid codes into it and clear it both before and after their scan.
    ''' </summary>
    Friend tempItems As New List(Of String)
    ''' <summary>
    ''' Case 23 rebuilds this list from TimetabledBlocks.txt, leaving out the lines of the block
    ''' shown in TformTT.Label3.
    ''' </summary>
    Friend timetableBlocks As New List(Of String)
    ''' <summary>
    ''' Case 1281 copies rooms into PrintingOptions only when printNum is 8.
    ''' </summary>
    Friend printNum As Integer = 0, dayToPrint As String = String.Empty
    Friend roomselected As String = String.Empty
    Friend colwid As Integer '!used in maintt print
    ''' <summary>
    ''' Case 41 appends TimeTable2.txt lines to timetablelist without clearing it first. Case 113
    ''' uses it as scratch space and always leaves it empty.
    ''' </summary>
    Friend timetablelist As New List(Of String)
    Friend oldtimeslot As String = String.Empty, newTimeslot As String = String.Empty
    Public numIndex As Integer = 100
    Friend dayorg As Integer = 0


    ''' <summary>
    ''' Myfileaction dispatches on num, and each case reads or writes one file or folder under the
    ''' working folder. It takes its inputs from the module fields and returns results in fields or
    ''' straight into form controls. Several cases call others: 0 calls 1, 12 calls 13, 130 calls
    ''' 302 then 131, 1200 calls 300 and 117, 200 calls 100, and 1041 calls 104. A number with no
    ''' case does nothing.
    ''' </summary>
    Friend Sub Myfileaction(num As Integer)

        ' timesPath is shared by cases 606 and 607, and each of them builds it again before use.
        Dim timesPath As String

        Select Case num
            Case 0 '!test for existence of current file'
                ' Paths in this and many other cases are joined with a literal backslash rather
                ' than Path.Combine, so they assume Windows-style separators.
                folderExists = My.Computer.FileSystem.DirectoryExists(mypath & "\" & constfoldername)
                If folderExists Then
                    mytxt = "Found Working Folder"
                Else
                    ' When the folder is missing, case 1 creates it and sets the message. Unless
                    ' creation throws, mytxt ends up reporting either "found" or "created".
                    Myfileaction(1)
                End If
            Case 1 '!if no current file then create'
                My.Computer.FileSystem.CreateDirectory(mypath & "\" & constfoldername)
                mytxt = "Created Working Folder"
            Case 2  '!create current folder
                ' The empty Then branch means the Globals folder is created only when it is
                ' absent. Existing files inside it are never touched.
                If Directory.Exists(mypath & "\" & constfoldername & "\" & "Globals") Then
                Else
                    Directory.CreateDirectory(mypath & "\" & constfoldername & "\" & "Globals")
                End If
            Case 3 '!add a new folder
                My.Computer.FileSystem.CreateDirectory(mypath & "\" & constfoldername & "\" & newfoldername)
            Case 10 '!create notestxt
                ' Globals holds the files shared by every timetable: Forms, Rooms, Subject, Staff
                ' and Notes. The per-timetable files sit in the folder named by timetableselected.
                Dim notesfilename As String = mypath & "\" & constfoldername & "\Globals\Notes.txt"
                If Not System.IO.File.Exists(notesfilename) Then
                    ' File.Create returns an open stream. Disposing it at once leaves an empty,
                    ' unlocked file. An existing Notes.txt is left as it is, so saved notes
                    ' survive.
                    System.IO.File.Create(notesfilename).Dispose()
                End If

            ' Case 413 makes sure a Current folder exists, in the same way that case 2 does for
            ' Globals. Cases 201 and 1041 later read from that folder.
            Case 413
                If Directory.Exists(mypath & "\" & constfoldername & "\" & "Current") Then
                Else
                    Directory.CreateDirectory(mypath & "\" & constfoldername & "\" & "Current")
                End If

            Case 4  '! add to forms
                ' Case 4 replaces Forms.txt with mytxt written as a single line. The readers
                ' (cases 104, 109, 112, 121 and 132) split that text on commas, so mytxt should be
                ' the comma-separated form names, for example "7A,7B,8A".
                Dim filePath As String = Path.Combine(mypath, constfoldername, "Globals", "Forms.txt")
                Try
                    If File.Exists(filePath) Then File.Delete(filePath)
                    Using outputFile As New StreamWriter(filePath, False)
                        outputFile.WriteLine(mytxt)
                    End Using
                    ' mytxt is cleared only after a successful write. On failure it keeps the
                    ' text, so the caller can try again without rebuilding it.
                    mytxt = ""
                Catch ex As Exception
                    MessageBox.Show("Could not save Forms.txt: " & ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try

            Case 41  '! get timetable details
                ' Lines are appended to timetablelist without clearing it. Calling case 41 twice
                ' without clearing the list in between leaves every line in it twice.
                Dim filePath As String = Path.Combine(mypath, constfoldername, timetableselected, "TimeTable2.txt")
                If File.Exists(filePath) Then
                    Try
                        Dim lines As String() = File.ReadAllLines(filePath)
                        For Each line As String In lines
                            timetablelist.Add(line)
                        Next
                    Catch ex As Exception
                        MessageBox.Show("Could not read TimeTable2.txt: " & ex.Message, "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                End If

            Case 5  '! create new init.txt
                ' Case 5 overwrites Init.txt with mytxt. The readers index its comma fields by
                ' position: field 0 as a count (cases 122 and 123), fields 1 and 2, fields 3
                ' onwards as form names (case 122), flags at fields 8, 9, 15 and 16, notes at
                ' field 17, and cycle minutes at field 18. Any writer must therefore keep every
                ' field in its place.
                Dim initPath As String = Path.Combine(mypath, constfoldername, timetableselected, "Init.txt")
                Try
                    Using sw As New StreamWriter(initPath, False)
                        sw.WriteLine(mytxt)
                    End Using
                Catch ex As IOException
                    MessageBox.Show("Could not save Init.txt: " & ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As UnauthorizedAccessException
                    MessageBox.Show("Access denied saving Init.txt. Check folder permissions.", "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show("Unexpected error saving Init.txt: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 6  '! create a file for times.txt
                ' In case 6, mytxt is a "|"-separated list of slots, each written as "time flag
                ' minutes", for example "8:45 T 50|10:35 N 20|". Times.txt receives all the slots,
                ' and YardTimes.txt receives only the slots flagged N.
                Dim timesFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Times.txt")
                Dim yardTimesFile As String = Path.Combine(mypath, constfoldername, timetableselected, "YardTimes.txt")
                Dim yardonlytxt As String = ""

                Try
                    Using sw As New StreamWriter(timesFile, False)
                        sw.WriteLine(mytxt)
                    End Using
                Catch ex As IOException
                    MessageBox.Show("Could not save Times.txt: " & ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Returning here skips YardTimes.txt, so it is never rewritten when Times.txt
                    ' failed to save.
                    Return
                Catch ex As UnauthorizedAccessException
                    MessageBox.Show("Access denied saving Times.txt. Check folder permissions.", "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                Catch ex As Exception
                    MessageBox.Show("Unexpected error saving Times.txt: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try

                ' Extract entries containing " N " for YardTimes
                Dim yardTimeEntries As String() = mytxt.Split("|"c)
                ' Tracing "8:45 T 50|10:35 N 20|": the split gives "8:45 T 50", "10:35 N 20" and
                ' "". Only the middle entry contains " N ", so yardonlytxt becomes " 10:35 N 20|".
                For i As Integer = 0 To yardTimeEntries.Length - 1
                    If yardTimeEntries(i).Contains(" N ") AndAlso yardTimeEntries(i).Length > 0 Then
                        yardonlytxt &= " " & yardTimeEntries(i) & "|"
                    End If
                Next
                ' Removing " N " leaves time and minutes pairs. The example becomes "10:35 20|"
                ' after trimming, keeping its trailing "|".
                Dim cleaned As String = yardonlytxt.Replace(" N ", " ").Trim()

                Try
                    Using sw As New StreamWriter(yardTimesFile, False)
                        sw.WriteLine(cleaned)
                    End Using
                Catch ex As IOException
                    MessageBox.Show("Could not save YardTimes.txt: " & ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As UnauthorizedAccessException
                    MessageBox.Show("Access denied saving YardTimes.txt. Check folder permissions.", "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show("Unexpected error saving YardTimes.txt: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 606  '!write timeslot times
                ' Case 606 overwrites TimeslotTimes.txt with mytxt. Unlike case 6, a write failure
                ' here is not caught, so it reaches the caller.
                timesPath = mypath & "\" & constfoldername & "\" & timetableselected & "\TimeslotTimes.txt"
                Dim times As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(timesPath, False)
                times.WriteLine(mytxt)
                times.Close()
            Case 607  '!read yard times
                timesPath = mypath & "\" & constfoldername & "\" & timetableselected & "\YardTimes.txt"
                If My.Computer.FileSystem.FileExists(timesPath) Then

                    Dim yardTimesTxt As String = My.Computer.FileSystem.ReadAllText(timesPath)

                End If

            Case 7 '!add to rooms
                ' Case 7 appends mytxt as one new Rooms.txt line and first creates Globals if it
                ' is missing. Cases 11803, 1281 and 1282 take field 0 of each line as the room
                ' name, while cases 107 and 115 show whole lines.
                Dim roomsFolder As String = Path.Combine(mypath, constfoldername, "Globals")
                Dim roomsFile As String = Path.Combine(roomsFolder, "Rooms.txt")
                Try
                    If Not Directory.Exists(roomsFolder) Then Directory.CreateDirectory(roomsFolder)
                    Using outputFile As New StreamWriter(roomsFile, True)
                        outputFile.WriteLine(mytxt)
                    End Using
                Catch ex As IOException
                    MessageBox.Show("Could not save Rooms.txt: " & ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As UnauthorizedAccessException
                    MessageBox.Show("Access denied saving Rooms.txt. Check folder permissions.", "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show("Unexpected error saving rooms: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 8  '!Subjects 
                ' Case 8 appends one subject line. Field 0 is the code that is searched for in
                ' Classes.txt and Blocks.txt. Field 1 feeds TStaff.ListBox1 (case 116), and field
                ' 2 is shown first by cases 110 and 127.
                Dim subjectsFile As String = Path.Combine(mypath, constfoldername, "Globals", "Subject.txt")
                Try
                    Using outputFile As New StreamWriter(subjectsFile, True)
                        outputFile.WriteLine(mytxt)
                    End Using
                Catch ex As IOException
                    MessageBox.Show("Could not save Subject.txt: " & ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As UnauthorizedAccessException
                    MessageBox.Show("Access denied saving Subject.txt. Check folder permissions.", "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show("Unexpected error saving subjects: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try


            Case 9  ' Remove subjects file
                ' Deleting Subject.txt lets later case 8 calls rebuild it from nothing. Appending
                ' to the old file would duplicate its subjects.
                Dim subjectsFilePath As String = Path.Combine(mypath, constfoldername, "Globals", "Subject.txt")
                Try
                    If File.Exists(subjectsFilePath) Then
                        File.Delete(subjectsFilePath)
                    End If
                Catch ex As IOException
                    MessageBox.Show("Could not delete Subject.txt: " & ex.Message, "Delete Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As UnauthorizedAccessException
                    MessageBox.Show("Access denied deleting Subject.txt. Check folder permissions.", "Delete Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show("Unexpected error deleting Subject.txt: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 11  '!find total number of periods for a given class 
                ' A Classes.txt line is the class name, the period total, and then the class's
                ' entries. For "10A,30,MAT 5,STU 2" with usedclass "10A", Label8 shows "30",
                ' totalperiods becomes 30, ListBox4 gets "MAT 5" and "STU 2", and Label16 shows
                ' "2".
                Dim classFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Classes.txt")
                If Not File.Exists(classFile) Then Return
                Try
                    Dim lines As String() = File.ReadAllLines(classFile)
                    Dim delimiter As Char = ","c

                    For Each line As String In lines
                        Dim parts As String() = line.Split(delimiter)
                        ' The class name must match exactly, with no trimming. A line with an
                        ' empty first field never matches, even when usedclass is empty.
                        If usedclass = parts(0) And Len(parts(0)) > 0 Then
                            TClasses.Label8.Text = parts(1)
                            ' When field 1 is not a whole number, TryParse sets totalperiods to 0
                            ' while Label8 still shows the raw text.
                            Integer.TryParse(parts(1).Trim, totalperiods)
                            ' Entries are appended to ListBox4 without clearing it, so the caller
                            ' must clear the list box between classes.
                            For index As Integer = 2 To parts.Length - 1
                                TClasses.ListBox4.Items.Add(parts(index))
                                ' For an entry containing STU, its second space-separated word is
                                ' shown. When several entries contain STU, the last one wins.
                                If parts(index).Contains("STU") Then
                                    Dim words As String() = parts(index).Split(New Char() {" "c})
                                    TClasses.Label16.Text = words(1)
                                End If
                            Next
                        End If
                    Next
                Catch ex As IOException
                    MessageBox.Show("Could not read Classes.txt: " & ex.Message, "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show("Unexpected error loading class particulars: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 12 '!delete class'
                ' Case 12 rebuilds Classes.txt without usedclass. Each kept line is appended to
                ' mytxt, and case 13 then writes that text over the file.
                Dim classFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Classes.txt")
                If Not File.Exists(classFile) Then
                    mytxt = ""
                    Exit Sub
                End If
                Try
                    Dim lines As String() = File.ReadAllLines(classFile)
                    Dim delimiter As Char = ","c
                    For Each line As String In lines
                        If Len(line.Trim) > 0 Then
                            Dim parts As String() = line.Split(delimiter)
                            If Trim(usedclass) <> Trim(parts(0)) Then
                                ' mytxt must be empty on entry, or its old text leads the new
                                ' file. Trim removes spaces only, so the text begins with a line
                                ' break and the rewritten file starts with a blank line, which
                                ' cases 12 and 150 skip.
                                mytxt = Trim(mytxt) & vbCrLf & line
                            End If
                        End If
                    Next
                    ' Case 13 clears mytxt after a successful write. The clear that follows also
                    ' covers a failed write, so mytxt is empty whatever the outcome.
                    Myfileaction(13)
                    mytxt = ""
                Catch ex As IOException
                    MessageBox.Show("Could not read Classes.txt: " & ex.Message, "Delete Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    mytxt = ""
                Catch ex As Exception
                    MessageBox.Show("Unexpected error deleting class: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    mytxt = ""
                End Try
                Exit Sub


            Case 13 '!add classes'
                ' Case 13 overwrites Classes.txt with mytxt and empties mytxt only when the write
                ' succeeds.
                Dim classesFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Classes.txt")
                Try
                    Using outputFile As New StreamWriter(classesFile, False)
                        outputFile.WriteLine(mytxt)
                    End Using
                    mytxt = ""
                Catch ex As IOException
                    MessageBox.Show("Could not save Classes.txt: " & ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As UnauthorizedAccessException
                    MessageBox.Show("Access denied saving Classes.txt. Check folder permissions.", "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show("Unexpected error saving classes: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 14 ' add a new folder for backups
                ' Case 14 creates the Backups folder that cases 15, 17 and 101 rely on. Case 101
                ' throws if that folder does not exist.
                My.Computer.FileSystem.CreateDirectory(mypath & "\" & constfoldername & "\Backups")
            Case 15    ' Copy current timetable folder to backup folder with today's date
                ' The backup folder name is the timetable name followed directly by the long-date
                ' text of the current culture, giving one folder per timetable per day. A second
                ' backup on the same day copies into that same folder and overwrites its files.
                Dim folderName As String = Now.ToString("D")
                My.Computer.FileSystem.CopyDirectory(mypath & "\" & constfoldername & "\" & timetableselected, mypath & "\" & constfoldername & "\Backups\" & timetableselected & folderName, True)

            Case 17  ' Restore the backup by moving it back to the current folder
                ' Case 17 moves Backups\<timetableselected> back under the working folder, so
                ' timetableselected must hold the backup folder name as listed by case 101. With
                ' overwrite set, the files merge into an existing folder, and the backup folder is
                ' gone afterwards.
                Dim sourcePath As String = mypath & "\" & constfoldername & "\Backups\" & timetableselected
                Dim destinationPath As String = mypath & "\" & constfoldername & "\" & timetableselected
                My.Computer.FileSystem.MoveDirectory(sourcePath, destinationPath, True)

            Case 20  '!add Blocks
                ' Case 20 appends one block line. Field 0 is the block name, field 1 the text
                ' shown in TBlocks.TextBox1, and field 2 the lesson count. The later fields hold
                ' form names and subject codes, which cases 25, 28, 132 and 151 search.
                Dim blocksFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Blocks.txt")
                Try
                    Using outputFile As New StreamWriter(blocksFile, True)
                        outputFile.WriteLine(mytxt)
                    End Using
                Catch ex As IOException
                    MessageBox.Show("Could not save Blocks.txt: " & ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As UnauthorizedAccessException
                    MessageBox.Show("Access denied saving Blocks.txt. Check folder permissions.", "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show("Unexpected error saving block data: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 21 ' load  Blocks'new version
                ' Case 21 adds each non-blank block name to ComboBox1 without clearing it. A name
                ' is added once for every line that carries it.
                Dim blocksFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Blocks.txt")

                If Not File.Exists(blocksFile) Then Return

                Try
                    Dim lines As String() = File.ReadAllLines(blocksFile)
                    Dim delimiter As Char = ","c

                    For Each line As String In lines
                        Dim parts As String() = line.Split(delimiter)
                        If Len(parts(0).Trim()) > 0 Then
                            TBlocks.ComboBox1.Items.Add(parts(0))
                        End If
                    Next

                Catch ex As IOException
                    MessageBox.Show("Could not read Blocks.txt: " & ex.Message, "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show("Unexpected error loading blocks: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 23 '! print current allotments
                ' The list is cleared before anything is read and again on any read error, so it
                ' never holds a partial load.
                Dim timetabledBlocksFile As String = Path.Combine(mypath, constfoldername, timetableselected, "TimetabledBlocks.txt")
                timetableBlocks.Clear()
                If Not File.Exists(timetabledBlocksFile) Then Exit Sub
                Try
                    For Each blockLine As String In File.ReadLines(timetabledBlocksFile)
                        ' The label text is used untrimmed here, while case 2301 trims it.
                        ' Trailing spaces in the label therefore change which lines count as the
                        ' current block.
                        If Not blockLine.StartsWith(TformTT.Label3.Text) Then timetableBlocks.Add(blockLine)
                    Next
                Catch ex As IOException
                    MessageBox.Show("Could not read TimetabledBlocks.txt: " & ex.Message, "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    timetableBlocks.Clear()
                Catch ex As Exception
                    MessageBox.Show("Unexpected error reading timetabled blocks: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    timetableBlocks.Clear()
                End Try

            Case 25 '!list the blocks that hold the selected class
                ' For each block line holding usedclass in any field, case 25 adds "blockname
                ' lessons" to ListBox3. A class that appears twice in one line gives two entries.
                Dim blocksFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Blocks.txt")
                If Not File.Exists(blocksFile) Then Return

                Try
                    Dim lines As String() = File.ReadAllLines(blocksFile)
                    Dim delimiter As Char = ","c

                    For Each line As String In lines
                        If line.Trim().Length > 0 Then
                            Dim parts As String() = line.Split(delimiter)
                            ' Lines with fewer than three fields are skipped, because parts(2) is
                            ' shown for every match.
                            If parts.Length >= 3 Then
                                For index As Integer = 0 To parts.Length - 1
                                    If parts(index) = usedclass Then
                                        TClasses.ListBox3.Items.Add(parts(0) & " " & parts(2))
                                    End If
                                Next
                            End If
                        End If
                    Next

                Catch ex As IOException
                    MessageBox.Show("Could not read Blocks.txt: " & ex.Message, "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show("Unexpected error loading block data: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 28 ' get subjects requiring to be printed onto blocks partial
                ' Case 28 looks for fields equal to TformTT.wanted, adds each one to
                ' printListBlocks, and replaces wanted with the whole trimmed line it was found
                ' in.
                Dim blocksFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Blocks.txt")
                printListBlocks.Clear()
                If Not File.Exists(blocksFile) Then Return

                Try
                    Dim lines As String() = File.ReadAllLines(blocksFile), delimiter As Char = ","c
                    For Each line As String In lines
                        If line.Trim().Length > 0 Then
                            Dim parts As String() = line.Split(delimiter)
                            For index As Integer = 0 To parts.Length - 1
                                If parts(index) = TformTT.wanted Then
                                    printListBlocks.Add(parts(index))
                                    ' Once wanted holds a line, later comparisons in the same call
                                    ' look for a field equal to that entire line text, not to the
                                    ' first value.
                                    TformTT.wanted = Trim(line)
                                End If
                            Next
                        End If
                    Next
                Catch ex As IOException
                    MessageBox.Show("Could not read Blocks.txt: " & ex.Message, "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    printListBlocks.Clear()
                Catch ex As Exception
                    MessageBox.Show("Unexpected error comparing blocks: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    printListBlocks.Clear()
                End Try

            Case 2301 '!load rooms and teachers of the timetabled block
                ' For lines that start with the trimmed Label3 text, case 2301 splits each comma
                ' entry not starting with "*" on spaces. Word 2 goes to ListBox4 and to Noclashes
                ' with "R", and word 3 goes to ListBox3 and to Noclashes with "T".
                Dim timetabledBlocksFile As String = Path.Combine(mypath, constfoldername, timetableselected, "TimetabledBlocks.txt")
                If Not File.Exists(timetabledBlocksFile) Then Exit Sub
                Try
                    For Each blockLine As String In File.ReadAllLines(timetabledBlocksFile)
                        If blockLine.StartsWith(Trim(TformTT.Label3.Text)) Then
                            For Each entry As String In blockLine.Split(","c)
                                If Not entry.StartsWith("*") Then
                                    Dim words As String() = entry.Split(" "c)
                                    ' Entries with fewer than four words are skipped, since words
                                    ' 2 and 3 are both read.
                                    If words.Length >= 4 Then
                                        TTblocktabler.ListBox4.Items.Add(Trim(words(2)))
                                        Mconstr.Noclashes(Trim(words(2)), "R")
                                        TTblocktabler.ListBox3.Items.Add(Trim(words(3)))
                                        Mconstr.Noclashes(Trim(words(3)), "T")
                                    End If
                                End If
                            Next
                        End If
                    Next
                Catch ex As IOException
                    MessageBox.Show("Could not read TimetabledBlocks.txt: " & ex.Message, "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show("Unexpected error reading timetabled blocks: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            Case 40 '!store notes in Init.txt
                ' Case 40 swaps field 17 of Init.txt for mynotes and joins all fields back with
                ' commas. Init.txt needs at least 18 fields. A comma inside mynotes would shift
                ' every later field on the next read.
                Dim fileName As String = mypath & "\" & constfoldername & "\" & timetableselected & "\Init.txt"
                If My.Computer.FileSystem.FileExists(fileName) Then

                    Dim initText As String = My.Computer.FileSystem.ReadAllText(fileName)
                    Dim element As Char() = New Char(0) {","c}
                    Dim data As String() = Trim(initText).Split(element)
                    data(17) = mynotes
                    Dim rejoined As String = data(0)
                    For vari As Integer = 1 To data.Length - 1
                        rejoined = rejoined & "," & data(vari)
                    Next
                    My.Computer.FileSystem.WriteAllText(mypath & "\" & constfoldername & "\" & timetableselected & "\Init.txt", rejoined, False)

                End If
            Case 100 '!populate forms'
                ' GetDirectories returns full paths, so each one is cut back to its last name
                ' before being listed.
                For Each Foldername As String In My.Computer.FileSystem.GetDirectories(mypath & "\" & constfoldername)
                    If Len(Foldername) > 0 Then
                        Dim workingFolder As String = mypath & "\" & constfoldername
                        Dim nameOnly As String '! counts back in Foldername to return folder name only '
                        Dim lenfolname, lenpath, lenres As Int32
                        lenfolname = Len(Foldername)
                        lenpath = Len(workingFolder)
                        ' For example, with mypath "C:\App", Foldername "C:\App\IcWork\Term1" is
                        ' 19 characters and the working folder 13. 19 − 13 − 1 leaves 5, so Right
                        ' gives "Term1"; the extra 1 drops the separator.
                        lenres = lenfolname - lenpath
                        lenres = lenres - 1
                        nameOnly = Right(Foldername, lenres)
                        ' Folders with exactly these names are not listed. Current is added once
                        ' after the loop, so it always appears last.
                        If nameOnly <> "Backups" And nameOnly <> "Globals" And nameOnly <> "Current" Then
                            ' ListBox1 is not cleared here. Case 200 clears it before calling case
                            ' 100, and any other caller must do the same to avoid duplicates.
                            TimeTablerTools.ListBox1.Items.Add(nameOnly)
                        End If
                    End If
                Next
                TimeTablerTools.ListBox1.Items.Add("Current")
            Case 101 ' populate backups
                ' Get all backup directories
                Dim backupDirectories As String() = Directory.GetDirectories(mypath & "\" & constfoldername & "\Backups")

                ' Directory.GetDirectories throws when Backups is missing, so case 14 must have
                ' run first. Each entry is a full path, reduced below to the folder name alone.
                For Each backupDirectory As String In backupDirectories
                    ' Get the folder's name
                    Dim backupInfo As New IO.DirectoryInfo(backupDirectory)

                    ' Name is the last path segment, for example the timetable name followed by
                    ' the date text that case 15 appends.
                    TimeTablerTools.ListBox2.Items.Add(backupInfo.Name)
                Next
            Case 103 '!open the working folder
                ' Mono opens no folder by itself, so it is handed to the desktop opener there.
                System.Diagnostics.Process.Start(If(Type.GetType("Mono.Runtime") Is Nothing, "explorer.exe", "xdg-open"), Path.Combine(mypath, constfoldername))
            Case 104 ' get form totals
                ' Case 104 reads Forms.txt whole, splits it on commas, trims each part and drops
                ' empty ones. For "7A, 7B,,8A" and a line break, the list gets 7A, 7B and 8A, and
                ' formnumber becomes "3".
                Dim globalsFolder As String = Path.Combine(mypath, constfoldername, "Globals")
                Dim formsFile As String = Path.Combine(globalsFolder, "Forms.txt")
                If Not File.Exists(formsFile) Then Return
                Try
                    Dim lines As String() = File.ReadAllText(formsFile).Split(New Char() {","c}).Select(Function(line As String) line.Trim()).Where(Function(line As String) line.Length > 0).ToArray
                    TForms.ListBox1.Items.Clear()
                    For Each line As String In lines
                        TForms.ListBox1.Items.Add(line)
                    Next
                    ' This counts only non-empty names. Case 121 derives formnumber from the raw
                    ' comma split instead, so the two can differ.
                    formnumber = lines.Length.ToString
                Catch ex As IOException
                    MessageBox.Show("Didn't find any forms, please enter forms! " & ex.Message, "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Case 1041 '!copy for staff
                ' Case 1041 copies Current\Forms.txt into the selected timetable folder. The case
                ' 104 call that follows reloads the list from Globals\Forms.txt.
                If Len(timetableselected) = 0 Then Exit Sub
                If timetableselected = "Current" Then Exit Sub
                ' A Forms.txt already in the timetable folder is overwritten. An empty name and Current are refused above.
                My.Computer.FileSystem.CopyFile(mypath & "\" & constfoldername & "\Current\Forms.txt", mypath & "\" & constfoldername & "\" & timetableselected & "\Forms.txt", True)
                Myfileaction(104)

            Case 1042  ' Load subject and class 
                ' Case 1042 totals, for each subject, the numbers attached to that subject's
                ' entries across all classes. It appends one "code total" line per subject to
                ' Analyser.TextBox1.
                tempItems.Clear()
                Dim classEntries As New List(Of String)
                Dim result As String = String.Empty
                'get subjects
                Dim filePath As String = Path.Combine(mypath, constfoldername, "Globals", "Subject.txt")
                ' Without Subject.txt nothing is totalled. Without Classes.txt every subject is
                ' still listed, with total 0.
                If My.Computer.FileSystem.FileExists(filePath) Then
                    Dim subjectLines As String() = File.ReadAllLines(filePath)
                    For Each subjectLine As String In subjectLines
                        tempItems.Add(subjectLine)
                    Next
                Else
                    MsgBox("Can't find subject file", vbCritical)
                    Exit Sub
                End If
                'get classes
                Dim classFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Classes.txt")
                If My.Computer.FileSystem.FileExists(classFile) Then
                    Dim classLines As String() = File.ReadAllLines(classFile)
                    For Each classline As String In classLines
                        classEntries.Add(classline)
                    Next
                End If

                For Each subjectLine In tempItems
                    Dim total As Integer = 0
                    Dim data As String() = subjectLine.Split(","c)
                    Dim subject As String = data(0)
                    For Each classEntry As String In classEntries
                        ' Matching is by substring. With class line "10A,30,MAT 5,MATX 2" and
                        ' subject MAT, both "MAT 5" and "MATX 2" contain MAT, so the total is 5 +
                        ' 2 = 7.
                        If classEntry.Contains("," & subject) Then
                            Dim fields As String() = classEntry.Split(New Char() {","c})
                            For Each field As String In fields
                                If field.Contains(data(0)) Then
                                    Dim digit As Integer
                                    ' The second space-separated word of the field is the count.
                                    ' When it is not a whole number, the field adds 0.
                                    If Integer.TryParse(field.Split(" "c)(1), digit) = False Then

                                        digit = 0

                                    End If
                                    total += digit
                                End If

                            Next
                        End If

                    Next
                    result = result & data(0) & " " & total.ToString & vbCrLf
                Next
                ' Results are appended to the existing text, so repeated calls stack their results
                ' in TextBox1.
                Analyser.TextBox1.Text &= result
            Case 1131 '!count teachers
                ' Case 1131 counts every line, blank ones included. When Staff.txt is missing,
                ' teachernumber keeps its previous value.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt") Then Exit Sub
                teachernumber = File.ReadAllLines(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt").Length
            Case 1151 '!count rooms
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Rooms.txt") Then Exit Sub
                roomnumber = File.ReadAllLines(mypath & "\" & constfoldername & "\" & "Globals\" & "Rooms.txt").Length
            ' Case 11802 collects field 2 of every Staff.txt line as the valid codes. It then
            ' scans the Maintt grid from row 2 (rows 0 and 1 are the headers built by case 122)
            ' and from column 1 (form names). Any cell whose teacher code is not in the list is
            ' coloured aqua.
            Case 11802 '!mark teachers on the timetable who are not on the staff list
                Dim found As Boolean = False
                tempItems.Clear()
                If My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt") Then
                    Dim staffLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt")
                    Dim element() As Char = New Char(0) {","c}
                    For Each line As String In staffLines
                        Dim data As String() = line.Split(element)
                        tempItems.Add(data(2))
                    Next
                    For rw As Integer = 2 To Maintt.DataGridView1.Rows.Count - 1
                        For cl As Integer = 1 To Maintt.DataGridView1.ColumnCount - 1
                            Dim cellValue As Object = Maintt.DataGridView1.Rows(rw).Cells(cl).Value
                            Dim entry As String = If(cellValue IsNot Nothing, cellValue.ToString, String.Empty)
                            ' Cells of two characters or fewer, and cells holding "Study", are not
                            ' checked.
                            If Len(entry) > 2 Then
                                If Not entry.StartsWith("*") AndAlso entry <> "" AndAlso entry <> "Study" Then
                                    Dim words As String() = entry.Split(" "c)
                                    For wd As Integer = 0 To words.Length - 1
                                        ' In a plain entry such as "MAT R12 ABC", word 2 ("ABC")
                                        ' is taken as the teacher code.
                                        If wd = 2 AndAlso Not tempItems.Contains(words(wd)) Then
                                            ' Setting CurrentCell moves the grid's selection, so
                                            ' the last flagged cell ends up selected.
                                            Maintt.DataGridView1.CurrentCell = Maintt.DataGridView1.Rows(rw).Cells(cl)
                                            Dim current As Object = Maintt.DataGridView1.CurrentCell.Value
                                            If current IsNot Nothing AndAlso Trim(current.ToString) <> String.Empty Then
                                                Maintt.DataGridView1.CurrentCell.Style.BackColor = Color.Aqua
                                                found = True
                                            End If
                                        End If
                                    Next
                                ElseIf entry.StartsWith("*") Then
                                    ' A starred cell such as "*B1|MAT R12 ABC|ENG R3 XYZ" is split
                                    ' on "|". Part 0 is the block label and is skipped, and word 2
                                    ' of each later part is checked.
                                    Dim parts As String() = entry.Split("|"c)
                                    For pt As Integer = 1 To parts.Length - 1
                                        Dim words As String() = parts(pt).Split(" "c)
                                        For wd As Integer = 0 To words.Length - 1
                                            If wd = 2 Then
                                                Dim teacher As String = words(wd)
                                                If Not tempItems.Contains(teacher) AndAlso Not String.IsNullOrEmpty(teacher) Then
                                                    Maintt.DataGridView1.CurrentCell = Maintt.DataGridView1.Rows(rw).Cells(cl)
                                                    Dim current As Object = Maintt.DataGridView1.CurrentCell.Value
                                                    ' Here a flagged cell must also hold more than seven
                                                    ' characters after trimming, while plain cells need
                                                    ' only be non-blank.
                                                    If current IsNot Nothing AndAlso Trim(current.ToString).Length > 7 Then
                                                        Maintt.DataGridView1.CurrentCell.Style.BackColor = Color.Aqua
                                                        found = True
                                                    End If
                                                End If
                                            End If
                                        Next
                                    Next
                                End If
                            End If
                        Next
                    Next
                End If
                ' One message sums up the whole scan. This case sets colours but never clears aqua
                ' left by an earlier run.
                If found Then
                    MessageBox.Show("Teacher is not on staff list")
                Else
                    MessageBox.Show("No teacher artifacts found")
                End If
                tempItems.Clear()
            ' Case 11803 mirrors case 11802 for rooms. It takes field 0 of Rooms.txt lines as the
            ' valid names, checks word 1 of each entry ("R12" in "MAT R12 ABC"), and colours
            ' unknown cells pink.
            Case 11803 '!mark rooms on the timetable that are not on the rooms list
                Dim found As Boolean = False
                tempItems.Clear()
                If My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Rooms.txt") Then
                    Dim roomLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & "Globals\" & "Rooms.txt")
                    Dim element() As Char = New Char(0) {","c}
                    For Each line As String In roomLines
                        Dim data As String() = line.Split(element)
                        tempItems.Add(data(0))
                    Next
                    For rw As Integer = 2 To Maintt.DataGridView1.Rows.Count - 1
                        For cl As Integer = 1 To Maintt.DataGridView1.ColumnCount - 1
                            ' CStr of an empty cell gives a zero-length value, so Len skips it.
                            Dim entry As String = CStr(Maintt.DataGridView1.Rows(rw).Cells(cl).Value)
                            If Len(entry) > 2 Then
                                If Not entry.StartsWith("*") AndAlso entry <> "" AndAlso entry <> "Study" Then
                                    Dim words As String() = entry.Split(" "c)
                                    For wd As Integer = 0 To words.Length - 1
                                        If wd = 1 AndAlso Not tempItems.Contains(words(wd)) Then
                                            Maintt.DataGridView1.CurrentCell = Maintt.DataGridView1.Rows(rw).Cells(cl)
                                            ' Both branches here require more than seven
                                            ' characters in the cell before it is coloured.
                                            If Len(Trim(CStr(Maintt.DataGridView1.CurrentCell.Value))) > 7 Then
                                                Maintt.DataGridView1.CurrentCell.Style.BackColor = Color.Pink
                                                found = True
                                            End If
                                        End If
                                    Next
                                ElseIf entry.StartsWith("*") Then
                                    Dim parts As String() = entry.Split("|"c)
                                    For pt As Integer = 1 To parts.Length - 1
                                        Dim words As String() = parts(pt).Split(" "c)
                                        For wd As Integer = 0 To words.Length - 1
                                            If wd = 1 AndAlso Not tempItems.Contains(words(wd)) AndAlso words(wd) <> "" Then
                                                Maintt.DataGridView1.CurrentCell = Maintt.DataGridView1.Rows(rw).Cells(cl)
                                                If Len(Trim(CStr(Maintt.DataGridView1.CurrentCell.Value))) > 7 Then
                                                    Maintt.DataGridView1.CurrentCell.Style.BackColor = Color.Pink
                                                    found = True
                                                End If
                                            End If
                                        Next
                                    Next
                                End If
                            End If
                        Next
                    Next
                End If
                If found Then
                    MessageBox.Show("Room is not on the rooms list")
                Else
                    MessageBox.Show("No room artifacts found")
                End If
                tempItems.Clear()
            Case 105 '!new configuration file'
                ' Case 105 fills InitialSetup from Init.txt: fields 0, 1 and 2 go to text boxes,
                ' and field 17 (the notes) goes to TextBox2 and TimeSlots.Label2. Init.txt needs
                ' at least 18 fields.
                Dim initFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Init.txt")

                If Not File.Exists(initFile) Then Exit Sub

                Dim value As String = My.Computer.FileSystem.ReadAllText(initFile)
                Dim element() As Char = New Char(0) {","c}
                Dim data As String() = Trim(value).Split(element)
                InitialSetup.TextBox1.Text = data(0)
                InitialSetup.TextBox3.Text = data(1)
                InitialSetup.TextBox4.Text = data(2)
                InitialSetup.TextBox2.Text = data(17)
                TimeSlots.Label2.Text = data(17)
                ' A flag checkbox is ticked when its field holds any non-blank text, and unticked
                ' when the field is empty or only spaces.
                InitialSetup.CheckBox6.Checked = data(8).Trim <> String.Empty
                InitialSetup.CheckBox7.Checked = data(9).Trim <> String.Empty
                InitialSetup.CheckBox9.Checked = data(15).Trim <> String.Empty
                InitialSetup.CheckBox8.Checked = data(16).Trim <> String.Empty
            Case 106
                ' Case 106 loads Times.txt into the Ttimes grid, one "|" entry per row. For "8:45
                ' T 50|10:35 N 20|", row 0 gets 8:45, 50 and ticked, and row 1 gets 10:35, 20 and
                ' unticked. The trailing empty entry uses up row 2 without changing it.
                Dim timesFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Times.txt")
                If File.Exists(timesFile) Then
                    Dim timesData As String = File.ReadAllText(timesFile).Trim()
                    Dim entries() As String = timesData.Split("|"c)
                    Dim rowIndex As Integer = 0

                    For Each entry As String In entries
                        If rowIndex >= TimeSlots.Ttimes.Rows.Count Then Exit For
                        Dim parts() As String = entry.Split(" "c) ' e.g. "8:45 T 10..."
                        ' Only entries of exactly three space-separated words with a whole-number
                        ' third word are loaded. Any other entry still uses up a row, which keeps
                        ' its old values.
                        If parts.Length = 3 Then

                            Dim minuteVal As Integer
                            If Integer.TryParse(parts(2).Trim(), minuteVal) Then
                                TimeSlots.Ttimes.Rows(rowIndex).Cells(0).Value = parts(0).Trim() ' Ttime
                                TimeSlots.Ttimes.Rows(rowIndex).Cells("Minutes").Value = minuteVal
                                ' Teaching is ticked only when the flag is T, in either case.
                                ' Every other flag gives False.
                                TimeSlots.Ttimes.Rows(rowIndex).Cells("Teaching").Value = (parts(1).Trim().ToUpper() = "T")
                            End If
                        End If
                        rowIndex += 1
                    Next
                    TimeSlots.UpdateTotalMinutes()

                Else
                    ' Set defaults if no file exists
                    For i As Integer = 0 To TimeSlots.Ttimes.Rows.Count - 1
                        ' Without Times.txt every row is blanked and unticked before the total is
                        ' worked out again.
                        TimeSlots.Ttimes.Rows(i).Cells(0).Value = ""
                        TimeSlots.Ttimes.Rows(i).Cells("Minutes").Value = ""
                        TimeSlots.Ttimes.Rows(i).Cells("Teaching").Value = False
                    Next
                    TimeSlots.UpdateTotalMinutes()

                End If

            Case 107 ' find room number
                ' Case 107 adds each Rooms.txt line, whole, to TRooms.ListBox1 without clearing it
                ' first. Peek returns −1 at the end of the file, which ends the loop.
                Dim roomsFile As String = Path.Combine(mypath, constfoldername, "Globals", "Rooms.txt")
                If Not File.Exists(roomsFile) Then Exit Sub
                Try
                    Using reader As New StreamReader(roomsFile)
                        While reader.Peek >= 0
                            TRooms.ListBox1.Items.Add(reader.ReadLine)
                        End While
                    End Using
                Catch ex As IOException
                    MessageBox.Show("Could not read Rooms.txt: " & ex.Message, "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Catch ex As Exception
                    MessageBox.Show("Unexpected error loading rooms: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case 108 ' Remove rooms file
                ' Case 108 deletes the room list. Later case 7 calls start a fresh file.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Rooms.txt") Then Exit Sub
                My.Computer.FileSystem.DeleteFile(mypath & "\" & constfoldername & "\" & "Globals\" & "Rooms.txt")
            Case 109 '!load forms
                ' Case 109 adds each non-empty trimmed form name to both list boxes, skipping
                ' names already present, so repeated calls do not duplicate them.
                Dim formsIniFile As String = Path.Combine(mypath, constfoldername, "Globals", "Forms.txt")
                If Not File.Exists(formsIniFile) Then Exit Sub
                Try
                    Dim fileData As String = File.ReadAllText(formsIniFile).Trim()
                    Dim formsArray As String() = fileData.Split(","c)
                    For Each formItem As String In formsArray
                        Dim formName As String = formItem.Trim()

                        If formName <> "" Then
                            If Not TBlocks.ListBox1.Items.Contains(formName) Then TBlocks.ListBox1.Items.Add(formName)
                            If Not PrintingOptions.ListBox1.Items.Contains(formName) Then PrintingOptions.ListBox1.Items.Add(formName)
                        End If
                    Next
                Catch ex As Exception
                    MessageBox.Show("Could not load Forms.txt: " & ex.Message, "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Case 110 '! load form listbox with staff subjects
                Dim element() As Char = New Char(0) {","c}
                Dim line As String
                ' Case 110 turns each subject line with at least three fields into a ListView row
                ' showing field 2, then field 0, then field 1.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\Globals\" & "Subject.txt") Then Exit Sub
                Dim sr As StreamReader
                sr = My.Computer.FileSystem.OpenTextFileReader(mypath & "\" & constfoldername & "\" & "Globals\" & "Subject.txt")
                Dim subdata As String()
                ' The array has six slots. Only the first three are filled, so the row's remaining
                ' columns are left blank.
                subdata = New String(5) {}
                While sr.Peek >= 0
                    line = sr.ReadLine
                    Dim data As String() = line.Split(element)
                    If data.Length < 3 Then Continue While
                    subdata(0) = data(2)
                    subdata(1) = data(0)
                    subdata(2) = data(1)
                    Dim itm As ListViewItem = New ListViewItem(subdata)
                    Tsubjects.ListView1.Items.Add(itm)
                End While
                sr.Close()

            Case 111 ' List classes
                ' Case 111 clears ListBox2 and then adds one item per non-blank subject line,
                ' built from the trimmed code in field 0 together with the full line.
                Dim element() As Char = New Char(0) {","c}
                Dim line As String = ""
                Dim subdata As String()
                TClasses.ListBox2.Items.Clear()
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Subject.txt") Then Exit Sub
                Dim sr As StreamReader = My.Computer.FileSystem.OpenTextFileReader(mypath & "\" & constfoldername & "\" & "Globals\" & "Subject.txt")
                While sr.Peek >= 0
                    line = sr.ReadLine
                    If line.Trim <> "" Then
                        subdata = line.Split(element)
                        If subdata.Length > 0 Then
                            TClasses.ListBox2.Items.Add(New ListItemWithData(subdata(0).Trim, line))
                        End If
                    End If
                End While
                sr.Close()

            Case 112 '  Read forms from file into listbox and split into useful items

                ' Case 112 adds every comma part of Forms.txt to TClasses.ListBox1 without
                ' clearing it. Unlike case 104, parts are not trimmed and empty parts are kept, so
                ' a trailing comma adds a blank item.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Forms.txt") Then Exit Sub
                Dim formsText As String
                formsText = My.Computer.FileSystem.ReadAllText(mypath & "\" & constfoldername & "\" & "Globals\" & "Forms.txt")
                Dim element() As Char = New Char(0) {","c}
                Dim data As String() = Trim(formsText).Split(element)
                For Each formName As String In data
                    TClasses.ListBox1.Items.Add(formName)
                Next
            Case 113 ' remove teacher from staff.txt
                'prepare the data
                Dim staffFile As String = Path.Combine(mypath, constfoldername, "Globals", "Staff.txt")
                ' Case 113 removes the teacher whose code is in TStaff.TextBox3. It keeps only
                ' lines with at least three fields and a different field 2, so blank lines and
                ' short lines are dropped as well.
                Dim teacherCode As String = Trim(TStaff.TextBox3.Text)
                timetablelist.Clear()
                If Not File.Exists(staffFile) Then Exit Sub
                Try
                    Dim lines As String() = File.ReadAllLines(staffFile)
                    Dim delimiter As Char = ","c
                    For Each line As String In lines
                        If line.Trim().Length > 0 Then
                            Dim parts As String() = line.Split(delimiter)
                            If parts.Length >= 3 AndAlso parts(2) <> teacherCode Then
                                timetablelist.Add(line)
                            End If
                        End If
                    Next
                    ' timetablelist is used as scratch space here, so any lines that case 41 left
                    ' in it are discarded.
                    File.Delete(staffFile)
                    Using sw As New StreamWriter(staffFile, True)
                        For Each row As String In timetablelist
                            If row.Trim().Length > 0 Then sw.WriteLine(row)
                        Next
                    End Using
                Catch ex As IOException
                    MessageBox.Show("Could not update Staff.txt: " & ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    timetablelist.Clear()
                Catch ex As UnauthorizedAccessException
                    MessageBox.Show("Access denied updating Staff.txt. Check folder permissions.", "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    timetablelist.Clear()
                Catch ex As Exception
                    MessageBox.Show("Unexpected error removing teacher: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    timetablelist.Clear()
                End Try

                ' should all be zero after an operation on the array
                timetablelist.Clear()
                Exit Sub
            Case 114 '  Get subjects from file into modifiable comboboxes
                ' Case 114 does the same as case 111, but fills TBlocks.ListBox3.
                Dim element() As Char = New Char(0) {","c}
                TBlocks.ListBox3.Items.Clear()
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Subject.txt") Then Exit Sub
                Dim sr As StreamReader
                sr = My.Computer.FileSystem.OpenTextFileReader(mypath & "\" & constfoldername & "\" & "Globals\" & "Subject.txt")
                While sr.Peek >= 0
                    Dim line As String = sr.ReadLine
                    If line.Trim <> "" Then
                        Dim subdata() As String = line.Split(element)
                        If subdata.Length > 0 Then
                            TBlocks.ListBox3.Items.Add(New ListItemWithData(subdata(0).Trim, line))
                        End If
                    End If
                End While
                sr.Close()

            Case 115 ' Get room names
                ' Case 115 adds the Rooms.txt lines, whole, to whichever of the two forms is
                ' visible. Neither list is cleared first.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Rooms.txt") Then Exit Sub
                Dim roomsLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & "Globals\" & "Rooms.txt")
                If for_teacherReplace.Visible Then
                    For Each room As String In roomsLines
                        for_teacherReplace.ListBox1.Items.Add(room)
                    Next
                End If
                If Flexible.Visible Then
                    For Each room As String In roomsLines
                        Flexible.ListBox2.Items.Add(room)
                    Next
                End If
            Case 116 '! load subjects into staf combobox
                ' Case 116 fills TStaff.subitems and TStaff.ListBox1 from Subject.txt. When the
                ' file is missing, it closes TStaff and returns to TimeTablerTools instead.
                Dim element() As Char = New Char(0) {","c}
                If My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Subject.txt") Then

                    Dim sr As StreamReader = My.Computer.FileSystem.OpenTextFileReader(mypath & "\" & constfoldername & "\" & "Globals\" & "Subject.txt")
                    While sr.Peek >= 0
                        Dim line = sr.ReadLine
                        If Trim(line) = "" Then Continue While
                        ' Every non-blank subject line goes to TStaff.subitems. Field 1 values go to
                        ' ListBox1, once each.
                        TStaff.subitems.Add(Trim(line))
                        ' Field 1 is read for every non-blank line, so each subject line needs at
                        ' least two fields.
                        Dim data As String() = line.Split(element)
                        If TStaff.ListBox1.Items.Contains(Trim(data(1))) = False Then
                            TStaff.ListBox1.Items.Add(Trim(data(1)))
                        End If
                    End While
                    sr.Close()

                Else
                    MsgBox("You need to enter subjects first!", MsgBoxStyle.Critical)
                    TStaff.Close()
                    TimeTablerTools.Show()
                End If
            Case 117 '! load staff file and write data to staff.txt
                ' Case 117 appends mytxt, reads the whole file back, sorts it, and rewrites it
                ' without blank lines. Staff.txt therefore stays ordered by full line text, which
                ' means by field 0 first.
                Dim sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt", True)
                sw.WriteLine(mytxt)
                sw.Close()
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt") Then Exit Sub
                Dim staffLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt")
                Array.Sort(staffLines)
                ' The file was written just above, so this check only guards the delete.
                If (My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt")) = True Then
                    My.Computer.FileSystem.DeleteFile(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt")
                End If
                ' After the delete, opening in append mode creates a new file that holds only the
                ' sorted lines.
                sw = My.Computer.FileSystem.OpenTextFileWriter(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt", True)

                Dim m As Integer
                For m = 0 To staffLines.Length - 1
                    If Len(staffLines(m).Trim) > 0 Then
                        sw.WriteLine(staffLines(m))
                    End If
                Next
                sw.Close()
            Case 118 '! load staff list in staff form
                ' Case 118 clears four list boxes and refills them from Staff.txt lines that have
                ' at least three fields. It clears PrintingOptions.ListBox1, which cases 109 and
                ' 1281 also fill, so it must run before them for their entries to remain.
                Dim staffFile As String = Path.Combine(mypath, constfoldername, "Globals", "Staff.txt")
                If Not File.Exists(staffFile) Then Exit Sub
                Try
                    Dim lines As String() = File.ReadAllLines(staffFile)
                    TStaff.ListBox4.Items.Clear()
                    Flexible.ListBox1.Items.Clear()
                    for_teacherReplace.ListBox1.Items.Clear()
                    PrintingOptions.ListBox1.Items.Clear()
                    For Each line As String In lines
                        Dim parts As String() = line.Split(","c)
                        If parts.Length >= 3 Then

                            TStaff.ListBox4.Items.Add(parts(2))

                            If Flexible.Visible Then
                                Dim displaytext As String = parts(2)
                                ' Field 3 is skipped. MaximumTeachingLessons reads it as the
                                ' teaching percentage, and fields 4 onward are listed after the
                                ' code with two spaces between them.
                                For index As Integer = 4 To parts.Length - 1
                                    displaytext = displaytext & "  " & parts(index)
                                Next
                                Flexible.Text = "All teachers on list"
                                Flexible.ListBox1.Items.Add(displaytext)

                            End If

                            If for_teacherReplace.Visible Then for_teacherReplace.ListBox1.Items.Add(parts(2))
                            If PrintingOptions.Visible Then
                                ' Teacher codes go into PrintingOptions with a leading space, and
                                ' each is added only once.
                                Dim teacherEntry As String = " " & parts(2)
                                If Not PrintingOptions.ListBox1.Items.Contains(teacherEntry) Then
                                    PrintingOptions.ListBox1.Items.Add(teacherEntry)
                                End If
                            End If

                        End If
                    Next

                Catch ex As Exception
                    MessageBox.Show("Could not load Staff.txt: " & ex.Message, "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Case 119 '1 list staff to form completions
                ' Case 119 fills TStaff for usedteacher: fields 0, 1 and 2 go to the text boxes,
                ' and fields from 4 onward go to ListBox3, which is not cleared first. Field 3 is
                ' not shown.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt") Then Exit Sub
                Dim staffLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt"), delimiter As Char = ","c
                For index As Integer = 0 To staffLines.Length - 1
                    Dim data As String() = staffLines(index).Split(delimiter)
                    If usedteacher = data(2) And Len(data(2)) > 0 Then
                        TStaff.TextBox1.Text = data(0)
                        TStaff.TextBox2.Text = data(1)
                        TStaff.TextBox3.Text = data(2)
                        For vari As Integer = 4 To data.Length - 1
                            TStaff.ListBox3.Items.Add(data(vari))
                        Next
                    End If
                Next
            Case 1200 '!rewrite staff.txt without the teacher in usedteacher
                ' Tracing usedteacher "AB" with lines X, Y(AB) and Z: the file is deleted on the
                ' first pass, then X and Z are appended and re-sorted, which leaves X and Z. An
                ' empty Staff.txt never enters the loop, so the file is kept.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt") Then Exit Sub
                Dim staffLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt")
                Dim element() As Char = New Char(0) {","c}
                Dim counter As Integer = 0
                For Each line As String In staffLines
                    Dim data As String() = line.Split(element)
                    ' The file is deleted on the first line only, after its contents are already
                    ' in staffLines. Each kept line is then appended back through case 117, which
                    ' re-sorts the file each time.
                    If counter = 0 Then
                        Myfileaction(300)
                    End If
                    If usedteacher <> data(2) Then
                        mytxt = line
                        Myfileaction(117)
                        ' mytxt is emptied after each append, so it is empty when case 1200
                        ' finishes.
                        mytxt = ""
                    End If
                    counter += 1
                Next
            Case 121 '! get formnumber
                ' Case 121 splits the raw Forms.txt on commas. formnumber is the part count minus
                ' one, which is 3 for "7A,7B,8A," because the trailing comma leaves an empty last
                ' part.
                Dim formsFilePath As String = Path.Combine(mypath, constfoldername, "Globals", "Forms.txt")
                If Not File.Exists(formsFilePath) Then Exit Sub
                Dim formnames As String() = File.ReadAllText(formsFilePath).Split(","c)
                Dim result As Integer = formnames.Length - 1
                formnumber = result.ToString
                result = formnames.Length - 2
                Dim rw As Integer

                ' The first count − 1 parts go into column 0 from row 2 downward; "7A,7B,8A,"
                ' fills rows 2, 3 and 4. Those grid rows must already exist.
                For rw = 0 To result
                    Maintt.DataGridView1(0, rw + 2).Value = formnames(rw)
                Next
            Case 122 ' forlookingon response to extended cycle 
                ' Case 122 rebuilds the Maintt grid: a name column first, then one column for each
                ' form and slot pair, and two read-only header rows.
                Dim timesFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Times.txt")
                Dim initFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Init.txt")

                If Not File.Exists(timesFile) OrElse Not File.Exists(initFile) Then
                    MsgBox("You need to setup the data to see a timetable", vbExclamation)
                    Exit Sub
                End If

                ' Read form count from Init.txt (expects first field = number of forms)
                Dim initFields As String() = File.ReadAllText(initFile).Trim().Split(","c)
                Dim numForms As Integer
                ' When field 0 is not a whole number, numForms is 0 and only the name column is
                ' built.
                Integer.TryParse(initFields(0), numForms)

                Dim startIndex As Integer = 3 ' First form name is always at index 3
                Dim formNames As New List(Of String)

                ' extract formnames
                For i As Integer = 0 To numForms - 1
                    ' Form names start at field 3. With field 0 equal to "2", fields 3 and 4
                    ' become the two form names.
                    formNames.Add(initFields(startIndex + i))
                Next

                ' Read times from Times.txt
                Dim timesData As String = File.ReadAllText(timesFile).Trim()
                ' Each slot must have all three words, "time flag minutes", because words 0, 1 and
                ' 2 are all read.
                Dim slotTimes As String() = timesData.Split(New Char() {"|"c}, StringSplitOptions.RemoveEmptyEntries)
                ' slotCount counts the "|"-separated slots; the empty part after a trailing "|" is
                ' dropped.
                Dim slotCount As Integer = slotTimes.Length

                ' Setup DataGridView
                Maintt.DataGridView1.Columns.Clear()
                ' Clearing columns and rows removes any earlier timetable from the grid before it
                ' is rebuilt.
                Maintt.DataGridView1.Rows.Clear()
                Maintt.DataGridView1.ColumnHeadersVisible = False

                ' First column is for form names
                Dim formColumn As New DataGridViewTextBoxColumn()
                formColumn.Width = 120
                Maintt.DataGridView1.Columns.Add(formColumn)

                ' Add columns: numForms × slotCount
                Dim totalDataColumns As Integer = numForms * slotCount
                ' With 2 forms and 5 slots this adds 10 data columns, giving 11 columns with the
                ' name column. The columns run form by form, and each form lists all of its slots.
                For colIndex As Integer = 1 To totalDataColumns
                    Dim col As New DataGridViewTextBoxColumn()
                    col.Width = 80
                    Maintt.DataGridView1.Columns.Add(col)
                Next

                ' Add rows — 1 header + 1 time row
                Maintt.DataGridView1.RowCount = 2

                ' Fill headers and time entries
                Dim colIdx As Integer = 1
                ' Only rows 0 and 1 are created here. Entry rows from index 2 onward come later,
                ' for example from case 171, which grows the grid. Cases 11802 and 11803 and
                ' MaximumTeachingLessons all start scanning at row 2 for this reason.
                For f As Integer = 0 To numForms - 1
                    Dim formName As String = formNames(f)

                    For s As Integer = 0 To slotCount - 1
                        ' Each slot is "time flag minutes" (case 6), split on spaces, and all
                        ' three parts must be present.
                        Dim timeParts As String() = slotTimes(s).Split(" "c)
                        ' Row 1 holds, for example, "8:45 T 50". MaximumTeachingLessons reads the
                        ' last two words of it as the flag and the minutes.
                        Dim displayTime As String = timeParts(0).Trim()
                        Dim minutes As String = timeParts(2).Trim()
                        Dim yardFlag As String = timeParts(1).Trim()

                        ' Row 0: Form name
                        Maintt.DataGridView1.Rows(0).Cells(colIdx).Value = formName

                        ' Row 1: time, flag and duration, as MaximumTeachingLessons reads them
                        Maintt.DataGridView1.Rows(1).Cells(colIdx).Value = displayTime & " " & yardFlag & " " & minutes

                        colIdx += 1
                    Next
                Next

                ' forms and titles data read only

                For rw As Integer = 0 To 1
                    ' Making both header rows read-only means only entry rows from 2 onward can be
                    ' edited.
                    For Each cell As DataGridViewCell In Maintt.DataGridView1.Rows(rw).Cells
                        cell.ReadOnly = True
                    Next
                Next

            Case 123 '! get the weekdays
                ' Case 123 loads the weekdays, daysincycle and fullteachingtimes from Init.txt.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & timetableselected & "\" & "Init.txt") Then
                    Exit Sub
                End If
                Dim initText As String = My.Computer.FileSystem.ReadAllText(mypath & "\" & constfoldername & "\" & timetableselected & "\" & "Init.txt")
                Dim element() As Char = New Char(0) {","c}
                Dim fields As String() = Trim(initText).Split(element)
                weekdays.Clear()

                ' Only grab strings that *look* like days
                For Each token As String In fields
                    ' A field qualifies when it is longer than five characters and its second
                    ' character is a letter. "Monday" qualifies, but so does any other long text
                    ' field, such as a long form name.
                    If Len(token) > 5 AndAlso Char.IsLetter(token(1)) Then

                        weekdays.Add(token) ' Includes "30 August Sunday"
                    End If
                Next
                ' Field 0 is the same field that case 122 reads as the number of forms.
                If Integer.TryParse(fields(0), daysincycle) = False Then

                    daysincycle = 0

                End If

                ' CDbl throws when field 2 is not numeric, and the case then stops after weekdays
                ' and daysincycle have already been set.
                fullteachingtimes = CDbl(fields(2))
            Case 124 '!write mynotes to Notes.txt
                ' Case 124 overwrites Notes.txt with mynotes. Case 125 reads the whole file back
                ' and throws if it is missing, so case 10 should have created it first.
                My.Computer.FileSystem.WriteAllText(mypath & "\" & constfoldername & "\Globals\" & "Notes.txt", mynotes, False)
            Case 125 ' obtains mynote value from Notes.txt'
                mynotes = My.Computer.FileSystem.ReadAllText(mypath & "\" & constfoldername & "\Globals\" & "Notes.txt")
            Case 126 '! print staff
                printListstaff.Clear()
                ' Case 126 builds one numbered print line per staff line with at least three
                ' fields. "First,Last,XY,80,MAT" gives "1    XY  First      Last
                ' 80,MAT,": the number is padded to 5, the code to 3, field 0 to 10 and field 1 to
                ' 15, and each extra field is followed by a comma.
                Dim staffFile As String = Path.Combine(mypath, constfoldername, "Globals", "Staff.txt")
                If Not File.Exists(staffFile) Then Exit Sub
                Try
                    Dim lines As String() = File.ReadAllLines(staffFile)
                    Dim delimiter As Char = ","c
                    Dim str As String = ""
                    Dim extraFields As String = ""
                    Dim i As Integer = 1
                    For Each line As String In lines
                        If line.Trim().Length > 0 Then
                            Dim parts As String() = line.Split(delimiter)
                            If parts.Length >= 3 Then
                                str = Trim(str) & parts(2).PadRight(3) & " " & parts(0).PadRight(10) & " " & parts(1).PadRight(15)
                                For Var As Integer = 3 To parts.Length - 1
                                    extraFields &= parts(Var) & ","

                                Next
                                str = str & extraFields
                                printListstaff.Add(i.ToString.PadRight(5) & str)
                                extraFields = String.Empty
                                str = String.Empty
                                i += 1
                            End If
                        End If
                    Next
                    ' i starts at 1 and goes up once per listed line, so i − 1 is the number of
                    ' teachers listed.
                    mytxt = "Teachers on list " & i - 1
                Catch ex As IOException
                    MessageBox.Show("Could not read Staff.txt: " & ex.Message, "Load Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    printListstaff.Clear()
                Catch ex As Exception
                    MessageBox.Show("Unexpected error loading staff list: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    printListstaff.Clear()
                End Try
            Case 1261 '! list staff names
                printListstaff.Clear()
                ' Case 1261 lists only the teacher code, field 2, of each line. Every line, blank
                ' ones included, must have three fields.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt") Then Exit Sub
                Dim staffLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt")
                For Each line As String In staffLines
                    Dim data As String() = line.Split(","c)
                    printListstaff.Add(data(2))
                Next
            Case 127 ' Print subjects
                printList.Clear()
                ' Case 127 prints each subject as field 2 padded to 35, field 0 padded to 7, and
                ' field 1 padded to 7, numbered from 1. count includes every line.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\Globals\" & "Subject.txt") Then
                    Exit Sub
                End If
                Dim subjectLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\Globals\" & "Subject.txt")
                Dim element() As Char = New Char(0) {","c}
                Dim subjectEntry As String
                Dim count As Integer
                For Each item As String In subjectLines
                    count += 1
                    Dim subdata As String() = item.Split(element)
                    subjectEntry = subdata(2).PadRight(35) & subdata(0).PadRight(7) & " " & subdata(1).PadRight(7)
                    printList.Add(count.ToString.PadRight(5) & subjectEntry)
                Next
                mytxt = "Subjects on record " & count.ToString
            Case 1281 '! print rooms
                ' Case 1281 fills printListRooms with field 0 of each line and sets the caption,
                ' then copies the rooms into PrintingOptions when that form is visible and
                ' printNum is 8.
                printListRooms.Clear()
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Rooms.txt") Then Exit Sub
                Dim roomLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & "Globals\" & "Rooms.txt")
                For Each line As String In roomLines
                    Dim data As String() = line.Split(","c)
                    printListRooms.Add(data(0))
                Next
                Dim count As Integer = printListRooms.Count
                mytxt = "Rooms available " & count.ToString
                If PrintingOptions.Visible And printNum = 8 Then
                    ' count holds the total for the caption first, and is then reused as the loop
                    ' index.
                    For count = 0 To printListRooms.Count - 1
                        PrintingOptions.ListBox1.Items.Add(printListRooms(count))
                    Next
                End If
            Case 1282 '! list rooms
                ' Case 1282 fills the same list as case 1281, but sets no caption and copies
                ' nothing.
                printListRooms.Clear()
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Rooms.txt") Then Exit Sub
                Dim roomLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & "Globals\" & "Rooms.txt")
                For Each line As String In roomLines
                    Dim data As String() = line.Split(","c)
                    printListRooms.Add(data(0))
                Next
            Case 129 '!load blocks in maintt'could be useful?'
                ' Cases 129, 1291 and 1292 copy the raw lines of Blocks.txt, TimetabledBlocks.txt
                ' and Classes.txt into printList. Cases 1291 and 1292 empty mytxt first, so their
                ' caption is blank when the file is missing, while case 129 leaves mytxt as it
                ' was.
                printList.Clear()
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & timetableselected & "\Blocks.txt") Then
                    Exit Sub
                End If
                Dim blockLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & timetableselected & "\Blocks.txt")
                For Each item As String In blockLines
                    printList.Add(item)
                Next
                mytxt = "Blocks for Timetable"
            Case 1291 '! print blocks on the timetable
                printList.Clear()
                mytxt = ""
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & timetableselected & "\TimetabledBlocks.txt") Then
                    Exit Sub
                End If
                Dim blockLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & timetableselected & "\TimetabledBlocks.txt")
                For Each item As String In blockLines
                    printList.Add(item)
                Next
                mytxt = "Blocks on Timetable"
            Case 1292 '! print classes
                printList.Clear()
                mytxt = ""
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & timetableselected & "\Classes.txt") Then
                    Exit Sub
                End If
                Dim classLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & timetableselected & "\Classes.txt")
                For Each item As String In classLines
                    printList.Add(item)
                Next
                mytxt = "Classes on list"
            Case 130 '! starts the deletion involving blocktodelete'
                ' Case 130 drops the block whose trimmed name equals blocktodelete. mytxt must be
                ' empty on entry, because the kept lines are appended to it.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & timetableselected & "\Blocks.txt") Then
                    Exit Sub
                End If
                Dim blockLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & timetableselected & "\Blocks.txt")
                Dim delimiter As Char = ","c
                Dim data As String()
                For Each line As String In blockLines
                    If line <> String.Empty Then
                        data = line.Split(delimiter)
                        ' Empty lines are dropped as well. Every kept line is followed by a line
                        ' break, and the final Trim removes only spaces.
                        If Trim(blocktodelete) <> Trim(data(0)) Then
                            mytxt = Trim(mytxt) & line & vbCrLf
                        End If
                    End If
                Next
                mytxt = Trim(mytxt)

                ' Case 302 deletes Blocks.txt and case 131 then writes mytxt as the new file and
                ' clears mytxt. The clear after them leaves mytxt empty.
                Myfileaction(302)
                Myfileaction(131) ' rewrites Blocks.txt
                mytxt = ""
            Case 131 ' loading the rewrite for blocks in myfileaction.
                ' Case 131 overwrites Blocks.txt with mytxt as it stands and always empties mytxt
                ' afterwards.
                Dim sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(mypath & "\" & constfoldername & "\" & timetableselected & "\Blocks.txt", False)
                sw.WriteLine(mytxt)
                sw.Close()
                mytxt = ""
            Case 132 '!load Tblocks on choosing selfromboxes
                ' Case 132 loads the block named blockselected. Field 1 goes to TBlocks.TextBox1
                ' and field 2 to the lesson counter, forms go to whichever of TBlocks or
                ' TTblocktabler is visible, and subject codes are listed once per occurrence.
                ' Forms.txt, Blocks.txt and Subject.txt must all exist, or it stops with a
                ' message.
                TBlocks.ListBox2.Items.Clear()
                TBlocks.ListBox4.Items.Clear()
                Dim blocksFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Blocks.txt")
                Dim blockLines As List(Of String)
                If My.Computer.FileSystem.FileExists(blocksFile) Then
                    blockLines = File.ReadAllLines(blocksFile).ToList
                Else
                    MsgBox("No Blocks file found")
                    Exit Sub
                End If
                Dim formsText As String
                Dim formsFile As String = Path.Combine(mypath, constfoldername, "Globals", "Forms.txt")
                If My.Computer.FileSystem.FileExists(formsFile) Then

                    formsText = File.ReadAllText(formsFile)

                Else
                    MsgBox("No Forms file found")

                    Exit Sub
                End If
                Dim subjectLines As List(Of String)
                Dim subjectsFile As String = Path.Combine(mypath, constfoldername, "Globals", "Subject.txt")
                If My.Computer.FileSystem.FileExists(subjectsFile) Then
                    subjectLines = File.ReadAllLines(subjectsFile).ToList
                Else
                    MsgBox("No Subjects file found")
                    Exit Sub
                End If

                ' Form names come from the raw comma split of Forms.txt, so they are not trimmed.
                Dim formNames As List(Of String) = formsText.Split(","c).ToList()
                For Each blockLine As String In blockLines
                    Dim blockFields As String() = blockLine.Split(","c)
                    If Trim(blockselected) = Trim(blockFields(0)) Then
                        TBlocks.TextBox1.Text = Trim(blockFields(1))

                        Dim lessons As Integer
                        If Integer.TryParse(blockFields(2), lessons) Then
                            ' NumericUpDown throws when the value lies outside its Minimum and
                            ' Maximum, so the lesson count must fit the control's range.
                            TBlocks.NumericUpDown1.Value = lessons
                        Else
                            TBlocks.NumericUpDown1.Value = 0
                        End If
                        For Each formName As String In formNames
                            ' A form matches when its name follows a comma anywhere in the line.
                            ' "7A" therefore also matches a line containing ",7AB".
                            If blockLine.Contains("," & formName) Then
                                If TBlocks.Visible = True Then
                                    If TBlocks.ListBox2.Items.Contains(formName) = False Then
                                        TBlocks.ListBox2.Items.Add(formName)
                                    End If
                                ElseIf TTblocktabler.Visible = True Then
                                    If TTblocktabler.ListBox1.Items.Contains(formName) = False Then
                                        TTblocktabler.ListBox1.Items.Add(formName)
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
                For Each blockLine As String In blockLines
                    Dim blockFields As String() = blockLine.Split(","c)
                    If Trim(blockselected) = Trim(blockFields(0)) Then

                        'fill secondform
                        For Each subjectLine As String In subjectLines
                            Dim subjectFields = subjectLine.Split(","c)
                            If subjectFields(0) <> "" AndAlso blockLine.Contains(subjectFields(0)) Then
                                ' The search starts Len(field 0) + Len(field 1) characters in. For
                                ' "B1,Maths,4,7A,MAT,MAT" that is index 7, inside "Maths", so code
                                ' "MAT" is found at 14 and at 18, giving two occurrences.
                                Dim start As Integer = Len(blockFields(0)) + Len(blockFields(1))
                                Dim occurrences As Integer = 0
                                Dim subjectCode As String = subjectFields(0)
                                Do
                                    start = blockLine.IndexOf(subjectCode, start)
                                    If start <> -1 Then
                                        occurrences += 1
                                        ' After a hit, the search resumes at the end of the match.
                                        start = start + subjectCode.Length
                                    End If
                                Loop Until start = -1

                                ' Each occurrence adds the code again, so the list box holds one
                                ' entry per lesson of that subject in the block.
                                If TTblocktabler.Visible = False Then
                                    For index As Integer = 1 To occurrences
                                        TBlocks.ListBox4.Items.Add(subjectFields(0))
                                    Next
                                Else
                                    For index As Integer = 1 To occurrences
                                        TTblocktabler.ListBox2.Items.Add(subjectFields(0))
                                    Next
                                End If
                            End If
                        Next

                    End If
                Next

            Case 140 ' after load subject and class load listbox with data in class form
                ' Case 140 appends every Subject.txt line to Flexible.subTags without clearing it,
                ' so repeated calls duplicate the lines.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Subject.txt") Then Exit Sub
                Dim subjectLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & "Globals\" & "Subject.txt")
                For Each line As String In subjectLines
                    Flexible.subTags.Add(line)
                Next
            Case 150 ' populate Tformttools listbox'

                ' Make sure Tformttools exists
                If Not Tformttools.Visible Then
                    ' Case 150 shows Tformttools first if it is hidden and briefly processes
                    ' pending messages, so that its list box can be filled.
                    Tformttools.Show()
                    System.Windows.Forms.Application.DoEvents()
                    System.Threading.Thread.Sleep(50)
                End If

                ' Make sure its UI is fully constructed
                If Tformttools.ListBox1 Is Nothing Then
                    ' Force the form to process pending UI updates
                    System.Windows.Forms.Application.DoEvents()
                    System.Threading.Thread.Sleep(50)

                    ' If still not initialized, give up gracefully
                    If Tformttools.ListBox1 Is Nothing Then Exit Sub
                End If

                ' Load data from file
                Dim filePath As String = Path.Combine(mypath, constfoldername, timetableselected, "Classes.txt")
                If Not File.Exists(filePath) Then Exit Sub

                ' The match ignores case: formselected and field 0 are both trimmed and
                ' upper-cased before they are compared.
                Dim searchForm As String = formselected.Trim().ToUpperInvariant()

                For Each line As String In IO.File.ReadLines(filePath)
                    If String.IsNullOrWhiteSpace(line) Then Continue For

                    Dim parts As String() = line.Split(","c)
                    ' A line with two or fewer fields holds no entries to list.
                    If parts.Length <= 2 Then Continue For

                    Dim classname As String = parts(0).Trim().ToUpperInvariant()
                    If classname <> searchForm Then Continue For

                    ' Found the class — avoid duplicates
                    TClasses.Label8.Text = parts(0).Trim()
                    For i As Integer = 2 To parts.Length - 1
                        Dim item As String = parts(i).Trim()
                        If item = "" Then
                            Continue For
                        Else
                            ' Entries from field 2 onward are added only when not already listed,
                            ' so repeated lines or calls add nothing new.
                            If Not Tformttools.ListBox1.Items.Contains(item) Then
                                Tformttools.ListBox1.Items.Add(item)
                            End If
                        End If
                    Next
                Next
            Case 151 ' load dataintroflexible
                ' Case 151 lists, for every Blocks.txt line that holds formselected in any field,
                ' "*name lessons", for example "*B1 4" for "B1,Maths,4,7A". The match is
                ' case-sensitive, unlike case 150.
                Dim filePath As String = mypath & "\" & constfoldername & "\" & timetableselected & "\Blocks.txt"
                If Not File.Exists(filePath) Then Exit Sub

                Dim lines As String() = File.ReadAllLines(filePath)
                Dim selectedSymbol As String = formselected.Trim()

                For Each line As String In lines
                    If line.Trim() = "" Then Continue For

                    Dim fields As String() = line.Split(","c)
                    For i As Integer = 0 To fields.Length - 1
                        If fields(i).Trim() = selectedSymbol Then
                            If fields.Length > 2 Then
                                Tformttools.ListBox1.Items.Add("*" & fields(0).Trim() & " " & fields(2).Trim())
                            End If

                            ' Exit For stops scanning the line after its first match, so each line
                            ' adds at most one item.
                            Exit For
                        End If
                    Next
                Next

            Case 153 '! to reply to selectedIndexChanged'
                ' Case 153 shows the full Staff.txt line of currentteacher. When the code occurs
                ' more than once, the last matching line is shown.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt") Then Exit Sub
                Dim staffLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt")
                Dim element() As Char = New Char(0) {","c}
                Dim data As String()
                For Each line As String In staffLines
                    data = line.Split(element)
                    If currentteacher = data(2) And Len(data(2)) > 0 Then
                        TformTT.Label12.Text = line
                    End If
                Next

            Case 161 ' show current allotments only
                ' Case 161 places line a of TimeTable2.txt in grid row a, one comma field per
                ' column. A line of one to three characters fills column 0 only.
                If Not (My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & timetableselected & "\" & "TimeTable2.txt")) Then Exit Sub
                Dim timetableLines As String() = File.ReadAllLines(mypath & "\" & constfoldername & "\" & timetableselected & "\" & "TimeTable2.txt")
                Dim element() As Char = New Char(0) {","c}
                Dim data As String()
                For a As Integer = 0 To timetableLines.Length - 1
                    If Len(timetableLines(a)) > 3 Then
                        data = timetableLines(a).Split(element)
                        For b As Integer = 0 To Maintt.DataGridView1.Columns.Count - 1
                            Maintt.DataGridView1(b, a).Value = data(b)
                        Next
                    ElseIf Len(timetableLines(a)) > 0 And Len(timetableLines(a)) < 4 Then
                        Maintt.DataGridView1(0, a).Value = timetableLines(a)
                    End If
                Next
                ' Rows with an empty column 0 are removed from the bottom up, so the indices still
                ' to be checked stay valid.
                For a As Integer = Maintt.DataGridView1.Rows.Count - 1 To 0 Step -1

                    If Len(Maintt.DataGridView1(0, a).Value) = 0 Then

                        Maintt.DataGridView1.Rows.RemoveAt(a)
                    End If
                Next

            Case 162 '! allot details

                ' Case 162 appends mytxt as one line to YardDuty.txt. Case 304 deletes the file.
                Dim sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(mypath & "\" & constfoldername & "\" & timetableselected & "\" & "YardDuty.txt", True)
                sw.WriteLine(mytxt)
                sw.Close()
            Case 170 ' write allotment de novo
                ' Case 170 first makes sure TimeTable2.txt exists, then overwrites it with one
                ' "row,col,value" line per non-empty cell, with rows and columns counted from 0
                ' and header rows included. A cell at row 3, column 5 holding "MAT R12 ABC" gives
                ' "3,5,MAT R12 ABC".
                Dim filePath As String = Path.Combine(mypath, constfoldername, timetableselected, "TimeTable2.txt")
                Try
                    If Not File.Exists(filePath) Then
                        File.Create(filePath).Close()
                    End If
                Catch ex As IOException
                    MessageBox.Show("Could not create TimeTable2.txt: " & ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Catch ex As UnauthorizedAccessException
                    MessageBox.Show("Access denied creating TimeTable2.txt. Check folder permissions.", "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Catch ex As Exception
                    MessageBox.Show("Unexpected error saving timetable: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                Using sw As New StreamWriter(mypath & "\" & constfoldername & "\" & timetableselected & "\" & "TimeTable2.txt")
                    For rowIndex As Integer = 0 To Maintt.DataGridView1.RowCount - 1
                        For colIndex As Integer = 0 To Maintt.DataGridView1.ColumnCount - 1
                            ' Len returns a number, which is taken as True whenever the cell text
                            ' is non-empty.
                            If Len(Maintt.DataGridView1.Rows(rowIndex).Cells(colIndex).Value) Then
                                Dim str As String = Maintt.DataGridView1.Rows(rowIndex).Cells(colIndex).Value
                                str = rowIndex & "," & colIndex & "," & str
                                sw.WriteLine(str)
                            End If

                        Next
                    Next
                End Using
            Case 171 ' populate datagridview in maintt
                ' Expected format: "row,column,value"
                Dim filePath As String = Path.Combine(mypath, constfoldername, timetableselected, "TimeTable2.txt")
                ' Case 171 reads "row,col,value" lines back into the grid. File.ReadLines throws
                ' when TimeTable2.txt is missing. Only the third comma field is used, so a value
                ' must not contain commas.
                For Each line As String In File.ReadLines(filePath)
                    Dim data As String() = line.Split(","c)
                    ' need at least row, column, value
                    If data.Length < 3 OrElse String.IsNullOrEmpty(data(2)) Then Continue For
                    Dim rowIndex As Integer

                    ' An index that is not a whole number becomes 0, so the value lands in the
                    ' first row or column.
                    If Not Integer.TryParse(data(0), rowIndex) Then rowIndex = 0

                    Dim colIndex As Integer
                    If Not Integer.TryParse(data(1), colIndex) Then colIndex = 0
                    Dim value As String = data(2)

                    ' Extend rows if needed
                    While Maintt.DataGridView1.Rows.Count <= rowIndex
                        ' Rows are added until row rowIndex exists, and columns until colIndex
                        ' exists, so the file can grow the grid.
                        Maintt.DataGridView1.Rows.Add()
                    End While

                    ' Extend columns if needed
                    While Maintt.DataGridView1.Columns.Count <= colIndex
                        ' New columns are named and headed "Col" plus their index, for example
                        ' "Col11".
                        Maintt.DataGridView1.Columns.Add("Col" & Maintt.DataGridView1.Columns.Count, "Col" & Maintt.DataGridView1.Columns.Count)
                    End While

                    ' The stored row is the grid row, header rows included, as case 170 writes it.
                    Maintt.DataGridView1.Rows(rowIndex).Cells(colIndex).Value = value

                Next

            Case 195 'copy directory'
                ' fromfolder and tofolder are folder names under the working folder. Existing files in
                ' the target are overwritten.
                My.Computer.FileSystem.CopyDirectory(mypath & "\" & constfoldername & "\" & fromfolder, mypath & "\" & constfoldername & "\" & tofolder, True)
            Case 200 '!delete current directory
                ' Case 200 deletes the selected timetable folder to the Recycle Bin, showing the
                ' system dialogs. If the user cancels, nothing is deleted, but the folder list is
                ' still rebuilt.
                If Not Len(timetableselected) > 0 Then Exit Sub
                My.Computer.FileSystem.DeleteDirectory(mypath & "\" & constfoldername & "\" & timetableselected, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                TimeTablerTools.ListBox1.Items.Clear()
                Myfileaction(100)
            Case 201 ' create current 
                If Directory.Exists(mypath & "\" & constfoldername & "\Current") Then
                    ' The old Current folder is removed first, so the copy starts from empty.
                    ' fromfolder and tofolder must be set.
                    My.Computer.FileSystem.DeleteDirectory(mypath & "\" & constfoldername & "\Current", FileIO.DeleteDirectoryOption.DeleteAllContents)
                    My.Computer.FileSystem.CopyDirectory(mypath & "\" & constfoldername & "\" & fromfolder, mypath & "\" & constfoldername & "\" & tofolder, True)
                    ' Current also receives the shared Forms.txt, which case 1041 later copies
                    ' into a timetable folder.
                    My.Computer.FileSystem.CopyFile(mypath & "\" & constfoldername & "\Globals\Forms.txt", mypath & "\" & constfoldername & "\Current\Forms.txt", True)
                Else
                    MsgBox("Directory doesn't exist")
                End If
            Case 300 '!delete staff.txt
                ' Case 1200 calls this to empty Staff.txt before it re-adds the kept lines.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt") Then Exit Sub
                My.Computer.FileSystem.DeleteFile(mypath & "\" & constfoldername & "\" & "Globals\" & "Staff.txt")

            Case 301 '!delete classes.txt
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\Globals\" & "Classes.txt") Then Exit Sub
                My.Computer.FileSystem.DeleteFile(mypath & "\" & constfoldername & "\Globals\" & "Classes.txt")

            Case 302  '! Delete Blocks.txt
                ' Case 130 calls this before case 131 writes the new Blocks.txt.
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & timetableselected & "\" & "Blocks.txt") Then Exit Sub
                My.Computer.FileSystem.DeleteFile(mypath & "\" & constfoldername & "\" & timetableselected & "\" & "Blocks.txt")

            Case 303 '!delete maintt.txt
                If Not My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & timetableselected & "\" & "TimeTable2.txt") Then Exit Sub
                My.Computer.FileSystem.DeleteFile(mypath & "\" & constfoldername & "\" & timetableselected & "\" & "TimeTable2.txt")


            Case 304 '!delete yarduty
                If My.Computer.FileSystem.FileExists(mypath & "\" & constfoldername & "\" & timetableselected & "\" & "YardDuty.txt") Then
                    My.Computer.FileSystem.DeleteFile(mypath & "\" & constfoldername & "\" & timetableselected & "\" & "YardDuty.txt")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' MaximumTeachingLessons compares currentteacher's teaching minutes with an allowance equal to
    ''' cycle minutes times the teacher's percentage divided by 100. It reads the grid that case 122
    ''' built: row 1 holds each column's flag and minutes, and rows 2 onward hold the entries.
    ''' </summary>
    Sub MaximumTeachingLessons()
        Dim staffFile As String = Path.Combine(mypath, constfoldername, "Globals", "Staff.txt")
        Dim initFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Init.txt")

        Dim fields As String()
        Dim maxTeachPercent As Integer = 0
        Dim foundTeacher As Boolean = False
        Dim totalCycleMinutes As Integer = 0
        Dim periodMinutes As Integer = 0
        Dim teachingMinutes As Integer = 0
        Dim maxTeachingMinutesPerCycle As Integer = 0

        ' Load current teacher's max teaching percent from Staff.txt
        If My.Computer.FileSystem.FileExists(staffFile) Then
            For Each line As String In System.IO.File.ReadAllLines(staffFile)
                fields = line.Split(","c)


                ' Field 3 is the teacher's maximum teaching percentage. A line needs at least four
                ' fields to match, and the first match is used.
                If fields.Length >= 4 AndAlso fields(2).Trim() = currentteacher Then
                    If Not Integer.TryParse(fields(3).Trim(), maxTeachPercent) Then
                        maxTeachPercent = 100 ' fallback to 100% if not parsable
                    End If
                    foundTeacher = True
                    Exit For
                End If


            Next
            If Not foundTeacher Then
                MessageBox.Show("Current teacher not found in Staff.txt")
                Exit Sub
            End If
        Else
            MessageBox.Show("Staff.txt not found.")
            Exit Sub
        End If

        ' Load total cycle minutes from Init.txt
        If My.Computer.FileSystem.FileExists(initFile) Then
            Dim lines As String() = System.IO.File.ReadAllLines(initFile)
            If lines.Length > 0 Then
                fields = lines(0).Split(","c)
                If fields.Length >= 19 Then
                    ' Total cycle minutes come from field 18 of the first line of Init.txt, so
                    ' that line needs at least 19 fields.
                    If Not Integer.TryParse(fields(18).Trim(), totalCycleMinutes) Then
                        MessageBox.Show("Init.txt has an invalid value for total cycle minutes: '" & fields(18).Trim() & "'")
                        Exit Sub
                    End If
                Else
                    MessageBox.Show("Init.txt does not have enough columns.")
                    Exit Sub
                End If
            Else
                MessageBox.Show("Init.txt does not have enough columns.")
                Exit Sub
            End If
        Else
            MessageBox.Show("Init.txt not found.")
            Exit Sub
        End If

        ' With 1500 cycle minutes and 80 percent the allowance is 1200. CInt rounds half to even,
        ' so 1455 × 75 / 100 = 1091.25 gives 1091.
        maxTeachingMinutesPerCycle = CInt(totalCycleMinutes * maxTeachPercent / 100)

        ' Go through each form column in maintt.DataGridView1
        teachingMinutes = 0

        For col As Integer = 1 To Maintt.DataGridView1.ColumnCount - 1
            ' Period length is assumed to be in row 1
            Dim record As String = Maintt.DataGridView1.Item(col, 1).Value
            ' Columns with an empty row 1, such as ones added by case 171, are skipped.
            If String.IsNullOrWhiteSpace(record) Then Continue For
            Dim parts As String() = record.Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            If parts.Length < 2 Then Continue For
            ' The flag and minutes are the last two words, so "8:45 T 50" gives flag T and 50
            ' minutes. Columns with a non-numeric last word are skipped.
            Dim flag As String = parts(parts.Length - 2).Trim().ToUpper()      ' 'T' or 'N'
            If Integer.TryParse(parts(parts.Length - 1).Trim(), periodMinutes) = False Then Continue For

            If flag = "T" Then
                ' Search for selectedteacher in this form's column
                Dim teacherTag As String = " " & currentteacher.Trim()
                For row As Integer = 2 To Maintt.DataGridView1.RowCount - 1
                    Dim entryText As String = Maintt.DataGridView1.Item(col, row).Value
                    If String.IsNullOrWhiteSpace(entryText) Then Continue For

                    If entryText.Contains(teacherTag) Then
                        teachingMinutes += periodMinutes
                        ' A column counts once even when the teacher appears in several of its
                        ' rows.
                        Exit For ' Only count once per column
                    End If
                Next
            End If
        Next
        ' Display the result
        If Staffttable IsNot Nothing Then

            ' The count turns pink only when it is above the allowance. Equal to the allowance
            ' stays green.
            Staffttable.Label5.Text = maxTeachingMinutesPerCycle.ToString()
            Staffttable.Label3.Text = teachingMinutes.ToString()
            Staffttable.Label3.BackColor = If(teachingMinutes > maxTeachingMinutesPerCycle, Color.LightPink, Color.LightGreen)
        End If

        If TformTT IsNot Nothing Then
            TformTT.Label14.Text = maxTeachingMinutesPerCycle.ToString()
            TformTT.Label11.Text = teachingMinutes.ToString()
            TformTT.Label11.BackColor = If(teachingMinutes > maxTeachingMinutesPerCycle, Color.LightPink, Color.LightGreen)
        End If

    End Sub

    ''' <summary>
    ''' Silence is meant for key handlers: it marks Enter as suppressed so the control does not
    ''' receive that key press, and it always returns Nothing.
    ''' </summary>
    Public Function Silence(ByVal e As KeyEventArgs) As String
        If e.KeyValue = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
        Return Nothing
    End Function
End Module
