''' <summary>
''' Drives the start-up forms without a user and checks what they store. Each test resets the
''' environment through TestEnv.Fresh, clicks buttons on frmEULA, frmSchoolSetup, the main InClass
''' form's role login and its about box, then checks dialog results, My.Settings and the messages
''' collected by Dialogs. Settings carry over between steps inside a test, so the order of clicks
''' matters: for example, the wrong password is tried only after the first one has been registered.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Eula_accept_stores_it_and_decline_ends_the_start()
        TestEnv.Fresh()
        Using frm As New frmEULA()
            frm.Show()
            ' Button2 declines and answers No; EulaAccepted is checked only after the form is
            ' disposed, so nothing saved on close can hide a wrong value.
            frm.Button2.PerformClick()
            Assert.Equal(DialogResult.No, frm.DialogResult)
        End Using
        Assert.False(Global.InClass.My.Settings.EulaAccepted)
        Using frm As New frmEULA()
            frm.Show()
            ' Button1 accepts and answers Yes, which must survive the Reload below.
            frm.Button1.PerformClick()
            Assert.Equal(DialogResult.Yes, frm.DialogResult)
        End Using
        ' The next start reads the saved file: the choice stays and no default is lost.
        Global.InClass.My.Settings.Reload()
        Assert.True(Global.InClass.My.Settings.EulaAccepted)
        Assert.Equal(366, Global.InClass.My.Settings._idcov.Length)
    End Sub

    <Fact>
    Public Sub School_name_is_refused_blank_and_stored_trimmed()
        TestEnv.Fresh()
        Global.InClass.My.Settings.SchoolName = ""
        Using frm As New frmSchoolSetup()
            frm.Show()
            ' Three spaces count as blank: the click neither stores the name nor closes the form,
            ' so DialogResult stays None and a second try is possible.
            frm.TextBox1.Text = "   "
            frm.Button1.PerformClick()
            Assert.Equal("", Global.InClass.My.Settings.SchoolName)
            Assert.Equal(DialogResult.None, frm.DialogResult)
            frm.TextBox1.Text = "  Hill School "
            frm.Button1.PerformClick()
        End Using
        Assert.Equal("Hill School", Global.InClass.My.Settings.SchoolName)
    End Sub

    <Fact>
    Public Sub Role_login_registers_the_first_user_then_refuses_a_wrong_password()
        TestEnv.Fresh()
        Dim main = Global.InClass.My.MyProject.Forms.InClass
        main.TextBox1.Text = "Anna"
        main.TextBox2.Text = "secret"
        ' With no user stored, role 1 accepts and registers the first name and password given. The
        ' same name with another password is then refused with the message checked below.
        Assert.True(main.RoleAllowed(1))
        main.TextBox2.Text = "wrong"
        Assert.False(main.RoleAllowed(1))
        Assert.Contains("Name or password not recognised.", Dialogs.Seen)
        ' The organiser role registers its own name and password.
        main.TextBox1.Text = "Ben"
        main.TextBox2.Text = "pw2"
        Assert.True(main.RoleAllowed(2))
        main.TextBox2.Text = "secret"
        Assert.False(main.RoleAllowed(2))
    End Sub

    <Fact>
    Public Sub About_box_reports_the_backups_folder_missing_then_found()
        TestEnv.Fresh()
        Dim main = Global.InClass.My.MyProject.Forms.InClass
        main.Show()
        ' Button3 opens frmAbout, which reads the Backups folder under the working folder each
        ' time it opens. That is why closing it and clicking again shows the folder created in
        ' between.
        main.Button3.PerformClick()
        Assert.Equal("Backups folder: Missing", Global.InClass.My.MyProject.Forms.frmAbout.lblBackupsStatus.Text)
        Global.InClass.My.MyProject.Forms.frmAbout.btnExit.PerformClick()
        Directory.CreateDirectory(TestEnv.Work("Backups"))
        main.Button3.PerformClick()
        Assert.Equal("Backups folder: Found", Global.InClass.My.MyProject.Forms.frmAbout.lblBackupsStatus.Text)
    End Sub
End Class
