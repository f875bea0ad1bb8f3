''' <summary>
''' The timetabler's hub: the timetable and backup folders, and the forms that set a timetable up.
''' Every data form returns here when it closes.
''' </summary>
Public Class TimeTablerTools

    Private Sub TimeTablerTools_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Myfileaction(0)
        ' Both shared strings start empty, so TimetablePicked refuses every timetable-only button
        ' until a timetable is chosen in ListBox1.
        mytxt = ""
        timetableselected = ""
        Myfileaction(2)
        Myfileaction(14)
        Myfileaction(413)
        Myfileaction(10)
        ReloadLists()
    End Sub

    ''' <summary>
    ''' New, Copy and Restore call this after changing the folders, while Backup refreshes only
    ''' ListBox2 itself; each list is cleared right before its own Myfileaction call.
    ''' </summary>
    Private Sub ReloadLists()
        ListBox1.Items.Clear()
        Myfileaction(100)
        ListBox2.Items.Clear()
        Myfileaction(101)
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' A cleared selection gives "" instead of reading SelectedItem, which is Nothing at index
        ' -1.
        timetableselected = If(ListBox1.SelectedIndex = -1, "", ListBox1.SelectedItem.ToString)
    End Sub

    ''' <summary>True when a timetable is selected; otherwise says so.</summary>
    Private Function TimetablePicked() As Boolean
        If timetableselected = "" Then MsgBox("Please select a timetable first.")
        ' Callers exit when this is False, so the message is the only effect of a click with no
        ' timetable picked.
        Return timetableselected <> ""
    End Function

    ''' <summary>Asks for the name of a new timetable folder; "" when the name is refused.</summary>
    Private Function AskNewName(prompt As String) As String
        ' InputBox gives "" when cancelled, so a cancel and a blank name both end here without a
        ' message.
        Dim name As String = Trim(InputBox(prompt, "Timetable"))
        If name = "" Then Return ""
        ' The match ignores case, so "backups" or "CURRENT" is refused as well as any name already
        ' in ListBox1.
        For Each used As String In {"Globals", "Backups", "Current"}.Concat(ListBox1.Items.Cast(Of String))
            If String.Equals(name, used, StringComparison.OrdinalIgnoreCase) Then
                MsgBox("A timetable named " & name & " already exists or the name is reserved.")
                Return ""
            End If
        Next
        ' Windows does not allow these characters in a folder name, and the comma is refused as
        ' well.
        If name.IndexOfAny("\/:*?""<>|,".ToCharArray) >= 0 Then
            MsgBox("A timetable name cannot contain \ / : * ? "" < > | or a comma.")
            Return ""
        End If
        Return name
    End Function

    Private Sub NewTimetable_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The shared newfoldername is set before Myfileaction(3), and an empty result stops here
        ' so that call never runs without a name.
        newfoldername = AskNewName("Name of the new timetable:")
        If newfoldername = "" Then Exit Sub
        Myfileaction(3)
        ReloadLists()
        ' Setting SelectedItem raises SelectedIndexChanged, which puts the new name into
        ' timetableselected.
        ListBox1.SelectedItem = newfoldername
    End Sub

    Private Sub Copy_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Not TimetablePicked() Then Exit Sub
        ' The target name passes the same reserved-name and duplicate checks as a new timetable,
        ' so a copy cannot land on an existing folder.
        tofolder = AskNewName("Copy " & timetableselected & " to the new timetable:")
        If tofolder = "" Then Exit Sub
        ' Both fromfolder and tofolder are set before Myfileaction(195) runs.
        fromfolder = timetableselected
        Myfileaction(195)
        ReloadLists()
        ListBox1.SelectedItem = tofolder
    End Sub

    Private Sub Delete_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If Not TimetablePicked() Then Exit Sub
        If MsgBox("Delete the timetable " & timetableselected & " and all its files?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Myfileaction(200)
        ' Clearing the name makes the timetable-only buttons ask for a new pick.
        timetableselected = ""
    End Sub

    Private Sub Backup_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If Not TimetablePicked() Then Exit Sub
        Myfileaction(14)
        Myfileaction(15)
        ListBox2.Items.Clear()
        Myfileaction(101)
    End Sub

    Private Sub Restore_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If ListBox2.SelectedIndex = -1 Then
            MsgBox("Please select a backup first.")
            Exit Sub
        End If
        Dim restored As String = ListBox2.SelectedItem.ToString
        ' The backup's name becomes timetableselected before Myfileaction(17), and restored keeps
        ' it for reselecting after ReloadLists.
        timetableselected = restored
        Myfileaction(17)
        ReloadLists()
        ListBox1.SelectedItem = restored
    End Sub

    Private Sub MakeCurrent_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If Not TimetablePicked() Then Exit Sub
        ' "Current" is the target of this copy, so picking it would copy a folder onto itself.
        If timetableselected = "Current" Then
            MsgBox("This is the current timetable already.")
            Exit Sub
        End If
        Myfileaction(413)
        fromfolder = timetableselected
        tofolder = "Current"
        Myfileaction(201)
        MsgBox(fromfolder & " is now the current timetable.")
    End Sub

    Private Sub OpenFolder_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Myfileaction(103)
    End Sub

    Private Sub Staff_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' The hub is hidden, not closed, so the data form can show it again when it closes, as
        ' Tsubjects does.
        Me.Hide()
        TStaff.Show()
    End Sub

    Private Sub Rooms_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Me.Hide()
        TRooms.Show()
    End Sub

    Private Sub Subjects_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Me.Hide()
        Tsubjects.Show()
    End Sub

    Private Sub Forms_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Me.Hide()
        TForms.Show()
    End Sub

    Private Sub Classes_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ' Classes, Blocks, Days and Time slots need a picked timetable, but Staff, Rooms, Subjects
        ' and Forms open without one.
        If Not TimetablePicked() Then Exit Sub
        Me.Hide()
        TClasses.Show()
    End Sub

    Private Sub Blocks_Click(sender As Object, e As EventArgs) Handles Button13.Click
        If Not TimetablePicked() Then Exit Sub
        Me.Hide()
        TBlocks.Show()
    End Sub

    Private Sub Days_Click(sender As Object, e As EventArgs) Handles Button14.Click
        If Not TimetablePicked() Then Exit Sub
        Me.Hide()
        InitialSetup.Show()
    End Sub

    Private Sub TimeSlots_Click(sender As Object, e As EventArgs) Handles Button15.Click
        If Not TimetablePicked() Then Exit Sub
        Me.Hide()
        TimeSlots.Show()
    End Sub

    Private Sub OpenTimetable_Click(sender As Object, e As EventArgs) Handles Button16.Click
        If Not TimetablePicked() Then Exit Sub
        ' The hub stays visible here and for the Analyser, unlike for the data forms.
        Maintt.Show()
        Maittools.Show()
    End Sub

    Private Sub Print_Click(sender As Object, e As EventArgs) Handles Button17.Click
        If Not TimetablePicked() Then Exit Sub
        Maintt.Show()
        MainHider()
        ' generalflag is set to 20 before PrintingForm is shown, and the hub is hidden only after
        ' that.
        generalflag = 20
        PrintingForm.Show()
        Me.Hide()
    End Sub

    Private Sub Analyser_Click(sender As Object, e As EventArgs) Handles Button18.Click
        If Not TimetablePicked() Then Exit Sub
        Analyser.Show()
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button19.Click
        InClass.Show()
        Me.Close()
    End Sub
End Class
