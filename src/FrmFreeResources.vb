Partial Public Class InClass
    ''' <summary>
    ''' Lists the teachers and rooms that are free in every highlighted slot of TformTT.
    ''' </summary>
    Public Class FrmFreeResources
        Inherits Form

        ''' <summary>
        ''' Teachers go in ListBox1 and rooms in ListBox2, each filled once by the constructor.
        ''' </summary>
        Friend ListBox1 As New ListBox
        Friend ListBox2 As New ListBox
        Friend Label1 As New Label
        Friend WithEvents Button1 As New Button

        ''' <summary>
        ''' The whole layout is built here in code, and the lists keep the order of the lists passed
        ''' in; slotCount only feeds the label, so 3 gives "Free in all 3 slots".
        ''' </summary>
        Public Sub New(teachers As List(Of String), rooms As List(Of String), slotCount As Integer, selectedBlock As Integer)
            Me.Text = "Free resources"
            Me.ClientSize = New Size(420, 320)
            Label1.AutoSize = True
            Label1.Location = New Point(12, 9)
            Label1.Text = "Free in all " & slotCount & " slots"
            ListBox1.SetBounds(12, 30, 190, 240)
            ListBox2.SetBounds(216, 30, 190, 240)
            ListBox1.Items.AddRange(teachers.ToArray())
            ListBox2.Items.AddRange(rooms.ToArray())
            Button1.SetBounds(326, 280, 80, 28)
            Button1.Text = My.Resources._Exit
            ' With ShowDialog, this makes the button close the window and return OK.
            Button1.DialogResult = DialogResult.OK
            Me.Controls.AddRange({Label1, ListBox1, ListBox2, Button1})
            Me.StartPosition = FormStartPosition.CenterParent
        End Sub
    End Class
End Class
