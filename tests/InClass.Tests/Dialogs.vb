''' <summary>
''' Answers the program's message boxes and input boxes while a test runs: each is recorded in
''' Seen and answered with the next queued button text (else Yes, else OK) or typed text.
''' </summary>
Public Module Dialogs
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly buttonAnswers As New Queue(Of String)
    Private ReadOnly typed As New Queue(Of String)
    Private WithEvents ticker As New System.Windows.Forms.Timer With {.Interval = 40}

    Public Sub Reset()
        Seen.Clear()
        buttonAnswers.Clear()
        typed.Clear()
        ticker.Start()
    End Sub

    ''' <summary>Queues the button (by its text, e.g. "No") for the next message box.</summary>
    Public Sub Answer(buttonText As String)
        buttonAnswers.Enqueue(buttonText)
    End Sub

    ''' <summary>Queues the text typed into the next input box.</summary>
    Public Sub Type(text As String)
        typed.Enqueue(text)
    End Sub

    Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim fi = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Seen.Add(CStr(fi.GetValue(f)))
                Dim buttons = f.Controls.OfType(Of Button)().ToList()
                Dim want As String = If(buttonAnswers.Count > 0, buttonAnswers.Dequeue(), "")
                Dim pick = If(buttons.FirstOrDefault(Function(b) b.Text = want),
                              If(buttons.FirstOrDefault(Function(b) b.Text = "Yes"),
                                 If(buttons.FirstOrDefault(Function(b) b.Text = "OK"), buttons(0))))
                pick.PerformClick()
            ElseIf f.GetType() Is GetType(Form) AndAlso f.Modal Then
                Dim box = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                Dim label = f.Controls.OfType(Of Label)().FirstOrDefault()
                Seen.Add(If(label Is Nothing, f.Text, label.Text))
                If box IsNot Nothing AndAlso typed.Count > 0 Then box.Text = typed.Dequeue()
                f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            End If
        Next
    End Sub
End Module
