''' <summary>
''' Tool window beside Maintt for the timetable being edited: edit the selected form, swap days,
''' pick a column range, save, and close the timetable.
''' </summary>
Public Class Maittools

    Private Sub Maittools_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Near the right edge and below the top, so for_teacherReplace (left of it) and
        ' pleaseWait (above it) have room.
        Left = Screen.PrimaryScreen.WorkingArea.Right - Width - 10
        Top = 150
    End Sub

    ''' <summary>
    ''' Writes the Maintt grid to the selected timetable's TimeTable2.txt (FileAction case 170).
    ''' Maintt_Load calls it before this window has ever been shown.
    ''' </summary>
    Friend Sub Savemytimetable()
        If timetableselected = "" Then Exit Sub
        Myfileaction(170)
    End Sub

    Private Sub EditForm_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' selrow and formselected come from the last click on a form row of Maintt.
        If selrow < 2 OrElse selrow >= Maintt.DataGridView1.RowCount OrElse Trim(formselected) = "" Then
            MsgBox("Please click a form in the timetable first")
            Exit Sub
        End If
        printNum = 0
        ' TformTT's Exit enables these again.
        Maintt.Button3.Enabled = False
        Maintt.Button4.Enabled = False
        Maintt.Button8.Enabled = False
        TformTT.Show()
        ' The teacher and room picker sits on the editor's left (Flexible_Load).
        Flexible.Show()
    End Sub

    Private Sub SwapDays_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Swapdays.Show()
        Hide()
    End Sub

    Private Sub RequiredInput_Click(sender As Object, e As EventArgs) Handles Button3.Click
        requiredInput.Show()
    End Sub

    Private Sub Save_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Savemytimetable()
        MsgBox("Timetable saved")
    End Sub

    Private Sub CloseTimetable_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If MsgBox("Save the timetable before closing?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Savemytimetable()
        TimeTablerTools.Show()
        If Swapdays.Visible Then Swapdays.Close()
        If requiredInput.Visible Then requiredInput.Close()
        Maintt.Close()
        Close()
    End Sub
End Class
