''' <summary>
''' Times.txt editor for the selected timetable: the slots of one day as
''' "time T|N minutes|...", T for a teaching slot and N for a break.
''' </summary>
Public Class TimeSlots
    Private daysInCycle As Integer
    Private teachingPerDay As Integer

    Private Sub TimeSlots_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Time slots - Timetable: " & timetableselected
        Dim initFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Init.txt")
        If File.Exists(initFile) Then
            Dim data As String() = Trim(File.ReadAllText(initFile)).Split(","c)
            daysInCycle = CInt(Val(data(0)))
            If data.Length > 17 Then Label2.Text = data(17)
        End If
        Ttimes.Rows.Add(16)
        Myfileaction(106)
    End Sub

    ''' <summary>Adds up the minutes of the teaching slots, per day and per cycle.</summary>
    Friend Sub UpdateTotalMinutes()
        teachingPerDay = 0
        For Each row As DataGridViewRow In Ttimes.Rows
            If CStr(row.Cells("Teaching").Value) = "True" AndAlso Trim("" & row.Cells(0).Value) <> "" Then teachingPerDay += CInt(Val("" & row.Cells("Minutes").Value))
        Next
        Label1.Text = "Teaching minutes per day: " & teachingPerDay & "   per cycle: " & teachingPerDay * daysInCycle
    End Sub

    Private Sub Ttimes_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles Ttimes.CellValueChanged
        UpdateTotalMinutes()
    End Sub

    ''' <summary>Mono raises no dirty-state event for a check box click, so the click commits it too.</summary>
    Private Sub Ttimes_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles Ttimes.CurrentCellDirtyStateChanged, Ttimes.CellContentClick
        If TypeOf Ttimes.CurrentCell Is DataGridViewCheckBoxCell Then Ttimes.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub Save_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Ttimes.EndEdit()
        Dim slots As String = ""
        For Each row As DataGridViewRow In Ttimes.Rows
            Dim time As String = Trim("" & row.Cells(0).Value)
            Dim minutes As Integer
            If time = "" Then Continue For
            If time.IndexOfAny(" |".ToCharArray) >= 0 OrElse Not Integer.TryParse(Trim("" & row.Cells("Minutes").Value), minutes) Then
                MsgBox("Row " & row.Index + 1 & ": the time must have no spaces and the minutes must be a whole number.")
                Exit Sub
            End If
            slots &= time & If(CStr(row.Cells("Teaching").Value) = "True", " T ", " N ") & minutes & "|"
        Next
        mytxt = slots
        Myfileaction(6)
        ' Init.txt field 18 keeps the teaching minutes per cycle.
        Dim initFile As String = Path.Combine(mypath, constfoldername, timetableselected, "Init.txt")
        If File.Exists(initFile) Then
            Dim data As String() = Trim(File.ReadAllText(initFile)).Split(","c)
            If data.Length = 19 Then
                UpdateTotalMinutes()
                data(18) = (teachingPerDay * daysInCycle).ToString
                mytxt = String.Join(",", data)
                Myfileaction(5)
            End If
        End If
        mytxt = ""
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        TimeTablerTools.Show()
    End Sub
End Class
