Option Explicit On
Partial Public Class TClasses
    Inherits System.Windows.Forms.Form
    Friend click3flag As Integer
    Private Sub TClasses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Appends to the designer title "Classes" each time the form loads.
        Me.Text = Me.Text & "  - Timetable:  " & FileAction.timetableselected   'Put selected Timetable in Title bar so user knows which is being adjusted
        FileAction.totalperiods = 0
        Label8.Text = "0"
        Label10.Text = "0"
        Label9.Text = "0"
        Label13.Text = "0"
        Label12.Text = "Lessons/Cycle:"
        ' Starts each session at 3 lessons per subject.
        NumericUpDown1.Value = 3
        FileAction.Myfileaction(112) 'open Subjects to see if there are any
        ' ListBox1 is tested right after the call above; when empty the form closes and hands back
        ' to TimeTablerTools without reading forms or data.
        If ListBox1.Items.Count = 0 Then
            MsgBox("No forms found! Please enter forms first.")
            Me.Close()
            TimeTablerTools.Show()
        Else
            FileAction.Myfileaction(111)  'Get Forms list
            FileAction.Myfileaction(114)  'Get Data info
            ' Fills Label13 from Times.txt and Init.txt of the selected timetable.
            CountLessons()
            ' Must follow Myfileaction(111), since it drops whatever item is last in ListBox1 at
            ' this point.
            ListBox1.Items.RemoveAt(ListBox1.Items.Count - 1)  'Last item is the Classnumbers listing, not needed for this
            click3flag = 0
        End If
    End Sub
    Private Sub Saveclass()
        Dim classLine As String
        Dim d As Integer

        'Check that Classes.txt file exists
        If My.Computer.FileSystem.FileExists(FileAction.mypath & "\" & FileAction.constfoldername & "\" & FileAction.timetableselected & "\Classes.txt") = False Then
            ' Runs only when Classes.txt is missing from the selected timetable folder, before
            ' anything is written to it.
            FileAction.Myfileaction(13)
        End If

        ' With a total of "0" nothing is written and none of the reset below runs.
        If Me.Label8.Text <> "0" Then       'To make sure that it will not record a number of "0" in the listings.
            ' With no class chosen the message shows, but the reset steps below still run.
            If Me.Label8.Text <> String.Empty And FileAction.usedclass <> String.Empty Then
                ' Saved line is class, total, then each ListBox4 entry, e.g. "7A,9,MAT 5,ENG 4".
                classLine = FileAction.usedclass & "," & Trim(Me.Label8.Text)
                For d = 0 To ListBox4.Items.Count - 1
                    classLine = classLine & "," & ListBox4.Items.Item(d).ToString
                Next
                classLine = classLine.Trim
                ' mytxt is read by Myfileaction(12) and is cleared at the end of Saveclass whether
                ' or not anything was written.
                FileAction.mytxt = classLine
                FileAction.Myfileaction(12)
            Else
                MsgBox("Nothing to save")
            End If

            ' A ticked CheckBox1 keeps the lists, the total and usedclass, so the same allotment
            ' can be saved for the next class picked.
            If Not CheckBox1.Checked Then
                FileAction.totalperiods = 0
                Label8.Text = "0"
                FileAction.usedclass = ""
                ListBox3.Items.Clear()
                ListBox4.Items.Clear()

            End If
            ListBox1.SelectedIndex = -1
            ListBox2.SelectedIndex = -1
            Label10.Text = "0"
            Label9.Text = "0"
            Label16.Text = "0"
        End If
        FileAction.mytxt = ""    'Clear the used one and ready for other data
    End Sub

    Private Sub Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        TimeTablerTools.Show()
    End Sub

    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        ' Unticked, choosing a class clears the current allotment and reloads that class's blocks;
        ' ticked, only the class name changes and ListBox4 is kept.
        If Not CheckBox1.Checked Then
            ListBox4.Items.Clear()
            Label8.Text = "0"
            Label10.Text = "0"
            Label8.Text = "0"
            ListBox4.Items.Clear()
            ' Trim of Nothing gives an empty string, so a click with no item selected skips the
            ' reload.
            If Len(Trim(ListBox1.SelectedItem)) > 0 Then
                Label5.Text = "Class: " & Trim(ListBox1.SelectedItem)
                usedclass = Trim(ListBox1.SelectedItem)
                FileAction.Myfileaction(11)    'open usedclass Periods.txt
                ListBox3.Items.Clear()
                FileAction.Myfileaction(25)    'get listbox3 with allotted blocks
            End If
        ElseIf CheckBox1.Checked Then
            usedclass = Trim(ListBox1.SelectedItem)
            Label5.Text = "Class: " & Trim(usedclass)
        End If
        ' Runs in both branches so the totals always match what the lists now hold.
        CalcPeriods()
    End Sub
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim num_string As String
        Dim subjectItem As ListItemWithData
        Dim subjectCode As String = "" 'temporary value
        Dim total As Integer
        If Label5.Text = "Class:" Then
            MsgBox("Please select a Form")
            Exit Sub
        End If
        If Not ListBox2.SelectedItem Is Nothing Then
            ' ListBox2 items are ListItemWithData; Display is the code written into ListBox4 and
            ' Data is the full title shown on hover.
            subjectItem = ListBox2.SelectedItem
            If Len(Trim(subjectItem.Display)) > 0 Then
                subjectCode = Trim(subjectItem.Display)
            End If
        Else
            MsgBox("You need to select a Subject")
            Exit Sub
        End If

        If NumericUpDown1.Text = 0 Then
            MsgBox("You need to enter number of Lessons")
            Exit Sub
        End If

        'If no value is in Label8, then 0
        If Label8.Text = "" Then
            Label8.Text = "0"
        End If

        ' Add Periods when STU is selected
        If subjectCode = "STU" Then
            ' Store the Study Time in Label16.Text when "STU" is selected
            Label16.Text = Trim(NumericUpDown1.Text)

            ' Sum the values from Label9.Text, Label10.Text, and Label16.Text
            Dim periodsValue As Integer
            Dim blockPeriodsValue As Integer
            Dim studyTimeValue As Integer

            ' Parse values from the labels
            If Not Integer.TryParse(Label9.Text.Trim(), periodsValue) Then
                MessageBox.Show("Invalid value for Periods.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Not Integer.TryParse(Label10.Text.Trim(), blockPeriodsValue) Then
                MessageBox.Show("Invalid value for Block Periods.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Not Integer.TryParse(Label16.Text.Trim(), studyTimeValue) Then
                MessageBox.Show("Invalid value for Study Time.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Calculate the total periods allocation for the class
            total = periodsValue + blockPeriodsValue + studyTimeValue
            ' CalcPeriods at the end of this handler overwrites Label8 again, and the STU line
            ' added to ListBox4 is then counted in Label9 like any other subject.
            Label8.Text = total ' Now display the total allocation
        End If

        ' Concatenating subjectCode and NumericUpDown1.Text then assign to num_string
        num_string = Trim(subjectCode) + " " + Trim(NumericUpDown1.Text)

        ' Add num_string into ListBox4
        ListBox4.Items.Add(num_string)

        ' Defaults to 0, if there have not been any inputs yet
        CalcPeriods()
    End Sub
    ''' <summary>
    ''' Sums the second space-separated token of each item: ListBox3 gives block periods (Label10),
    ''' ListBox4 gives periods (Label9), and Label8 is their sum. For example, "B1 4" with "MAT 5"
    ''' and "ENG 4" gives 4, 9 and 13.
    ''' </summary>
    Private Sub CalcPeriods()
        Dim num_string As String = ""
        Dim num_period As Integer = 0
        Dim num_block As Integer = 0
        Dim iar As Integer = 0

        ' Calculate the total for ListBox3
        Dim count1 As Integer = ListBox3.Items.Count
        If count1 > 0 Then
            For iar = 0 To count1 - 1
                ' Get the current item from ListBox3
                num_string = ListBox3.Items(iar)

                ' Split the string into parts based on spaces
                Dim splitArray As String() = num_string.Split(" ")

                ' Check if there are enough elements in the array
                If splitArray.Length > 1 Then
                    ' Try to parse the second element (index 1)
                    Dim numericValue1 As Integer
                    ' Only token 1 is read, so a subject code containing a space shifts the count
                    ' out of place. A line that fails shows a message and adds nothing; the other
                    ' lines are still summed.
                    If Integer.TryParse(splitArray(1), numericValue1) Then
                        ' Successfully parsed, add the value to num_block
                        num_block += numericValue1
                    Else
                        ' Parsing failed; handle this as an error
                        MessageBox.Show("Invalid or missing period value at index " & iar & ": " & num_string, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    ' Not enough elements in the array; handle this as an error
                    MessageBox.Show("Invalid or missing period value at index " & iar & ": " & num_string, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Next
        End If

        ' Calculate the total for ListBox4
        Dim count2 As Integer = ListBox4.Items.Count
        If count2 > 0 Then
            For iar = 0 To count2 - 1
                ' Get the current item from ListBox4
                num_string = ListBox4.Items(iar)

                ' Check if the string is not empty before parsing
                If num_string <> "" Then
                    ' Split the string into parts based on spaces
                    Dim splitArray As String() = num_string.Split(" ")

                    ' Check if there are enough elements in the array
                    If splitArray.Length > 1 Then
                        ' Try to parse the second element (index 1)
                        Dim numericValue2 As Integer
                        If Integer.TryParse(splitArray(1), numericValue2) Then
                            ' Successfully parsed, add the value to num_period
                            num_period += numericValue2
                        Else
                            ' Parsing failed; handle this as an error
                            MessageBox.Show("Invalid or missing period value in: " & num_string, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                    Else
                        ' Not enough elements in the array; handle this as an error
                        MessageBox.Show("Invalid or missing period value in: " & num_string, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Next
        End If

        ' Update Label10 and Label9, and calculate the total
        Label10.Text = num_block
        Label9.Text = num_period
        Label8.Text = num_block + num_period
    End Sub

    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim m As Integer
        Dim answer As MsgBoxResult
        Dim itemCount As Integer

        'If there are Period nos in ListBox4, either delete 1, or delete all
        If ListBox4.SelectedItems.Count > 0 Then
            ListBox4.Items.Remove(ListBox4.SelectedItem)
            CalcPeriods()
        Else
            answer = MsgBox("All items will get deleted!", MsgBoxStyle.YesNo, "Delete item or all")
            Select Case answer
                Case MsgBoxResult.Yes
                    itemCount = ListBox4.Items.Count
                    For m = 0 To itemCount
                        ListBox4.Items.Clear()
                        Label8.Text = "0"
                    Next m
                Case MsgBoxResult.No
                    Exit Sub
            End Select
            FileAction.Myfileaction(12)
        End If
    End Sub

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        ' The cap keeps every lesson count at two digits or fewer for ListBox4_DoubleClick.
        If NumericUpDown1.Value > 99 Then
            MsgBox("99 is highest number of lessons possible")
            NumericUpDown1.Value = 99
        End If
    End Sub

    Private Sub ListBox4_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox4.DoubleClick
        Dim str As String

        ' Check if there is a selected item and it's not empty
        If Len(Trim(ListBox4.SelectedItem)) > 0 Then
            str = Trim(ListBox4.SelectedItem)

            ' If the string contains "STU", reset Label16 to "0"
            If str.Contains("STU") Then
                ' Contains matches STU anywhere in the entry, not just as the code.
                Label16.Text = "0"
            End If

            ' Remove the selected item from ListBox4
            ListBox4.Items.Remove(ListBox4.SelectedItem)

            ' Save the updated list
            FileAction.Myfileaction(12)

            ' Extract the numeric part of the string
            str = str.Substring(str.Length - 2).Trim()

            ' Try to parse Label8 to get the total periods
            If Integer.TryParse(Label8.Text, FileAction.totalperiods) Then
                Dim n As Integer

                ' Try to convert the extracted string to an integer
                If Integer.TryParse(str, n) Then
                    ' Subtract the parsed value from the total periods
                    FileAction.totalperiods -= n
                    Label8.Text = FileAction.totalperiods.ToString()
                Else
                    ' Handle cases where the extracted string is not a valid number
                    MessageBox.Show("Invalid lesson value: " & str, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' Handle cases where Label8's value cannot be parsed as an integer
                MessageBox.Show("Invalid value in Label8.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        ' Check if ListBox4 is empty, and if so, reset Label8
        If ListBox4.Items.Count = 0 Then
            Label8.Text = String.Empty
        End If

        ' Recalculate periods
        CalcPeriods()
    End Sub


    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Saveclass()
    End Sub

    Private Sub ListBox2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox2.MouseClick
        Dim itm As ListItemWithData
        If ListBox2.SelectedIndex <> -1 Then
            itm = ListBox2.SelectedItem

            ' This is only a warning; the subject stays selected.
            If NumericUpDown1.Value = 0 Then
                MsgBox("Please enter number of Lessons")
            End If
        End If
    End Sub

    Private Sub ListBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.MouseLeave
        Label11.Text = ""
    End Sub

    Private Sub ListBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox2.MouseMove
        ' IndexFromPoint gives -1 off any item, so Label11 keeps its last text until MouseLeave
        ' clears it.
        Dim index As Integer = ListBox2.IndexFromPoint(e.Location)
        Dim item As ListItemWithData
        If index > -1 Then
            item = ListBox2.Items(index)
            Dim tip As String = item.Data
            Label11.Text = tip ' Show the subject's full title
        End If
    End Sub
    ''' <summary>
    ''' Lessons per cycle is the number of "|"-separated entries in Times.txt containing " T ",
    ''' times the day count in the first comma field of Init.txt. For example, 6 such entries and
    ''' "5,..." give 30. A missing file or an unparsable day count gives 0.
    ''' </summary>
    Private Sub CountLessons()
        Dim timesContent As String = ""
        Dim teachingSlots As Integer = 0
        Dim days As Integer = 0
        Dim result As Integer = 0

        ' Define file paths
        Dim timesFilePath As String = Path.Combine(mypath, constfoldername, timetableselected, "Times.txt")
        Dim initFilePath As String = Path.Combine(mypath, constfoldername, timetableselected, "Init.txt")

        ' Read and parse Times.txt
        If My.Computer.FileSystem.FileExists(timesFilePath) Then
            timesContent = My.Computer.FileSystem.ReadAllText(timesFilePath).Trim()
            If timesContent <> "" Then
                Dim timesArr() As String = timesContent.Split("|"c)
                ' The spaces around T keep a T inside a word from being counted.
                teachingSlots = timesArr.Count(Function(lesson) lesson.Contains(" T "))
            End If
        End If

        ' Read and parse Init.txt
        If My.Computer.FileSystem.FileExists(initFilePath) Then
            Dim initContent As String = My.Computer.FileSystem.ReadAllText(initFilePath).Trim()
            If Not String.IsNullOrWhiteSpace(initContent) Then
                Dim initFields() As String = initContent.Split(","c)
                If initFields.Length > 0 Then
                    If Integer.TryParse(initFields(0).Trim(), days) = False Then
                        MessageBox.Show("Invalid value for number of days.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            End If
        End If

        ' Calculate total lessons
        result = teachingSlots * days

        ' Update the label
        Label13.Text = result.ToString()
    End Sub

End Class
