Public Class frmAbout

    Private Const AppVersion As String = "Vers. 1.2"

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = "About"  ' Set the form's caption
        Dim year As String = Now.Year.ToString

        ' Position relative to the InClass form
        Me.Left = InClass.Left
        ' Midpoint of InClass less half this form's height: InClass Top 100 and Height 600 with
        ' form Height 200 gives Top 300.
        Me.Top = (InClass.Top + (InClass.Height * 0.5)) - (Me.Height * 0.5) ' Center vertically on the InClass form

        lblCopyright.Text = "Copyright: 1996-" & year & " Jordan Ellis"
        lblVersion.Text = AppVersion
        lblABN.Text = "ABN: 12345678901"
        lblInstallFolder.Text = "Install folder: " & mypath
        ' Reports Found only if mypath, constfoldername and Backups combine into an existing
        ' directory.
        lblBackupsStatus.Text = "Backups folder: " &
            If(My.Computer.FileSystem.DirectoryExists(
            Path.Combine(FileAction.mypath, FileAction.constfoldername, "Backups")),
            "Found", "Missing")

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub
End Class
