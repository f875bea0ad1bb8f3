' Sets up the Visual Basic application framework to run as a single instance with a fixed main
' form. Startup is gated by two dialogs, and the application stops before the main form opens if
' either one is not completed.
Option Strict On
Option Explicit On
Namespace My
Partial Friend Class MyApplication

    <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
    Public Sub New()
        MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        ' A second launch hands control to the running instance instead of starting another copy.
        Me.IsSingleInstance = True
        Me.EnableVisualStyles = True
        ' The framework does not persist My.Settings changes at shutdown, so any value that must
        ' survive has to be saved explicitly.
        Me.SaveMySettingsOnExit = False
        ' The application keeps running until every open form closes, not just the main form.
        Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
    End Sub

    <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
    Protected Overrides Sub OnCreateMainForm()
        Me.MainForm = My.Forms.InClass
    End Sub

    <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
    Protected Overrides Function OnInitialize(ByVal commandLineArgs As Global.System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
        ' A value of zero adds no minimum delay for a splash screen.
        Me.MinimumSplashScreenDisplayTime = 0
        Return MyBase.OnInitialize(commandLineArgs)
    End Function

    Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
        ' Any result other than Yes, including closing the dialog, cancels startup before the main
        ' form is created.
        If Not My.Settings.EulaAccepted Then
            Using frm As New frmEULA()
                If frm.ShowDialog() <> Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If
            End Using
        End If

        If String.IsNullOrWhiteSpace(My.Settings.SchoolName) Then
            Using setupForm As New frmSchoolSetup()
                setupForm.ShowDialog()
            End Using
            ' The setting is checked again because only the setup dialog can fill it in, so a name
            ' that is still blank stops startup.
            If String.IsNullOrWhiteSpace(My.Settings.SchoolName) Then e.Cancel = True ' Cancel startup if no school name provided
        End If
    End Sub

    Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shutdown
    End Sub

End Class
End Namespace
