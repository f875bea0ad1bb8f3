''' <summary>
''' The main window: the Timetabler and Daily organiser roles, each behind a name and password
''' checked by Wishlist (the first ones given are registered, later ones must match). It is TopMost
''' because Mono gives a message box the main form's TopMost, not the active window's as Windows does:
''' so the boxes show over the TopMost tool windows.
''' </summary>
Public Class InClass

    Private Sub InClass_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.Resources._InClass_School_Timetabling & " : " & My.Settings.SchoolName
    End Sub

    ''' <summary>Checks the name and password for a role: 1 = Timetabler, 2 = Daily organiser.</summary>
    Friend Function RoleAllowed(role As Integer) As Boolean
        Dim checker As New Wishlist
        If role = 1 Then
            checker.User1 = TextBox1.Text
            checker.Passw1 = TextBox2.Text
            If checker.User1 = "True" And checker.Passw1 = "True" Then Return True
        Else
            checker.User2 = TextBox1.Text
            checker.Passw2 = TextBox2.Text
            If checker.User2 = "True" And checker.Passw2 = "True" Then Return True
        End If
        MsgBox("Name or password not recognised.")
        Return False
    End Function

    Private Sub Timetabler_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not RoleAllowed(1) Then Exit Sub
        TextBox2.Text = ""
        TimeTablerTools.Show()
        Me.Hide()
    End Sub

    Private Sub Organiser_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Not RoleAllowed(2) Then Exit Sub
        TextBox2.Text = ""
        timetableselected = "Current"
        ShowMaintt()
        Me.Hide()
    End Sub

    Private Sub About_Click(sender As Object, e As EventArgs) Handles Button3.Click
        frmAbout.Show()
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Hidden forms would keep the application alive after this window closes.
        Application.Exit()
    End Sub
End Class
