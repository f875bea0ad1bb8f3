''' <summary>
''' The agreement shown at the first start. Accept stores EulaAccepted and answers Yes; Decline or
''' closing answers No, which ends the start.
''' </summary>
Public Class frmEULA

    Private Sub Accept_Click(sender As Object, e As EventArgs) Handles Button1.Click
        My.Settings.EulaAccepted = True
        My.Settings.Save()
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub Decline_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = DialogResult.No
    End Sub
End Class
