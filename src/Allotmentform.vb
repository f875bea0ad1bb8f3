''' <summary>
''' Lists the teachers that Maintt and TformTT add to ListBox1 after showing it.
''' </summary>
Public Class Allotmentform

    Private Sub Close_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Close()
    End Sub
End Class
