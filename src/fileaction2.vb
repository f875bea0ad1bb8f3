''' <summary>
''' The second file module: cases the callers reach through Myfileaction2. Its numbers are its
''' own and mean other things than the same numbers of FileAction.Myfileaction.
''' </summary>
Module fileaction2
    Friend int1 As Integer
    Friend int3 As Integer
    Friend TempListC As New List(Of String)
    Friend allTeachers As New List(Of String)
    Friend AllRooms As New List(Of String)
    Friend AllprintForms As New List(Of String)
    Friend flexflag As Integer = 0
    Friend yardstringT As New List(Of String)
    Friend daylyorg As String = myYear & "DailyOrg"

    Friend Sub Myfileaction2(num As Integer)
        Select Case num
            Case 0

            Case 5

            Case 12

            Case 17

            Case 18

            Case 25

            Case 33

            Case 34

            Case 35

            Case 40

            Case 42

            Case 44

            Case 46

            Case 48

            Case 50

            Case 60
                ' The forms of Globals\Forms.txt for the "Keep Notes for Forms" print, which has no
                ' guard for an empty list.
                AllprintForms.Clear()
                Dim formsFile As String = Path.Combine(mypath, constfoldername, "Globals", "Forms.txt")
                If File.Exists(formsFile) Then AllprintForms.AddRange(File.ReadAllText(formsFile).Split(","c).Select(Function(f) f.Trim()).Where(Function(f) f.Length > 0))
                mytxt = "Forms on list " & AllprintForms.Count
                If AllprintForms.Count = 0 Then AllprintForms.Add("No forms on list")

            Case 63
                ' The same forms for the block member lookup; mytxt is left as it is.
                AllprintForms.Clear()
                Dim formsFile As String = Path.Combine(mypath, constfoldername, "Globals", "Forms.txt")
                If File.Exists(formsFile) Then AllprintForms.AddRange(File.ReadAllText(formsFile).Split(","c).Select(Function(f) f.Trim()).Where(Function(f) f.Length > 0))

            Case 65
                ' Numbered lines of Globals\Rooms.txt for the "All Rooms" print, whose heading is
                ' mytxt followed straight by "Page:".
                printListRooms.Clear()
                Dim roomsFile As String = Path.Combine(mypath, constfoldername, "Globals", "Rooms.txt")
                If File.Exists(roomsFile) Then
                    For Each roomLine As String In File.ReadAllLines(roomsFile).Where(Function(l) l.Trim().Length > 0)
                        Dim parts As String() = roomLine.Split(","c)
                        printListRooms.Add((printListRooms.Count + 1).ToString.PadRight(5) & parts(0).Trim().PadRight(6) & " " & String.Join(", ", parts.Skip(1)))
                    Next
                End If
                mytxt = "Rooms on list " & printListRooms.Count & ":  "
                If printListRooms.Count = 0 Then printListRooms.Add("No rooms on list")

            Case 70

            Case 80

            Case 101
                ' Day names and every slot (T and N) into arrinit and arrtime, and the break times
                ' into yardstringT: from YardTimes.txt, else the N slots of Times.txt.
                Mconstr.Timeconstruct()
                yardstringT.Clear()
                Dim yardFile As String = Path.Combine(mypath, constfoldername, timetableselected, "YardTimes.txt")
                If File.Exists(yardFile) Then
                    yardstringT.AddRange(File.ReadAllText(yardFile).Split("|"c))
                Else
                    yardstringT.AddRange(Mconstr.arrtime.Where(Function(t) t IsNot Nothing AndAlso t.Contains(" N ")))
                End If

            Case 130

            Case 200

        End Select
    End Sub

    Friend Sub EnterUnavailable(kind As Integer, idC As String)

    End Sub
End Module

Public Class ListItemWithData
    Public ReadOnly Property Display As String
    Public ReadOnly Property Data As String

    Public Sub New(display As String, data As String)
        Me.Display = display
        Me.Data = data
    End Sub

    Public Overrides Function ToString() As String
        Return Display
    End Function
End Class
