''' <summary>
''' A menu form: one button opens DailyOrg and runs Myfileaction2 on four codes, another opens
''' AllotOrg only if a Globals data folder exists, one returns to InClass, and one sets shared flags
''' before opening PrintingForm.
''' </summary>
Public Class dailyorgChoice
    Private Sub dailyorgChoice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "InClass: " & Date.Now.Date.ToString("MM/dd/yyyy")
    End Sub

    Private Sub ToCover_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DailyOrg.Show()
        Myfileaction2(40)
        Myfileaction2(42)
        Myfileaction2(44)
        Myfileaction2(48)
        Me.Close()

    End Sub

    Private Sub Cover_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The path is mypath\constfoldername\Globals\daylyorg, and only its existence is checked.
        Dim Mydirectory As String = mypath & "\" & constfoldername & "\" & "Globals" & "\" & daylyorg
        If IO.Directory.Exists(Mydirectory) Then
            AllotOrg.Show()
        ElseIf Not IO.Directory.Exists(Mydirectory) Then
            MsgBox("No data recorded" & vbCrLf & "Use Daily Changes first!")
        End If
        Return

    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Maintt.Close()
        InClass.Show()
        generalflag = 0
        Me.Close()
    End Sub

    Private Sub Print_Click(sender As Object, e As EventArgs) Handles Button4.Click
        timetableselected = "Current"
        ShowMaintt()
        ' Both shared values are set before PrintingForm is shown, and this form is hidden rather
        ' than closed.
        generalflag = 21
        PrintingForm.Show()
        Me.Hide()
    End Sub
End Class
