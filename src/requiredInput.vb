''' <summary>
''' Shows the start and end columns that the next two left clicks in Maintt write into Label2 and
''' Label4.
''' </summary>
Public Class requiredInput

    Private Sub requiredInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClearInput()
    End Sub

    Private Sub Clear_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ClearInput()
    End Sub

    ''' <summary>
    ''' Maintt counts every left click, so the count starts again here for the start click.
    ''' </summary>
    Private Sub ClearInput()
        Maintt.count = 0
        Maintt.str1 = ""
        Maintt.str2 = ""
        Label2.Text = ""
        Label4.Text = ""
    End Sub

    Private Sub Close_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
