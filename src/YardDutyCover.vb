''' <summary>
''' Yard-duty roster: row 0 day, row 1 break slot, one column per break clicked in Maintt's header
''' rows, duty areas down column 0. The teacher picked in Flexible (Label2) goes into the clicked
''' duty cell. Kept in the timetable's YardDuty.txt, one grid row a line, cells separated by "|".
''' </summary>
Public Class YardDutyCover

    Private Sub YardDutyCover_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label2.Text = ""
        Dim rosterFile As String = mypath & "\" & constfoldername & "\" & timetableselected & "\YardDuty.txt"
        Dim lines As String() = {"Day", "Break"}
        If File.Exists(rosterFile) Then lines = File.ReadAllLines(rosterFile)
        DataGridView1.ColumnCount = Math.Max(1, lines.Max(Function(l) l.Split("|"c).Length))
        DataGridView1.Columns(0).HeaderText = "Area"
        For Each line As String In lines
            DataGridView1.Rows.Add(line.Split("|"c))
        Next
        For r As Integer = 0 To 1
            DataGridView1.Rows(r).DefaultCellStyle.BackColor = Color.BlanchedAlmond
        Next
    End Sub

    ''' <summary>
    ''' A teacher already on duty in the same break is marked LightCoral instead of being placed
    ''' twice; Flexible clears the mark when another teacher is picked.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex < 2 OrElse e.ColumnIndex < 1 OrElse Label2.Text = "" Then Exit Sub
        If DataGridView1.Rows(e.RowIndex).IsNewRow Then Exit Sub
        For r As Integer = 2 To DataGridView1.RowCount - 1
            If r <> e.RowIndex AndAlso CStr(DataGridView1(e.ColumnIndex, r).Value) = Label2.Text Then
                DataGridView1(e.ColumnIndex, r).Style.BackColor = Color.LightCoral
                MsgBox(Label2.Text & " is already on duty in this break")
                Exit Sub
            End If
        Next
        DataGridView1(e.ColumnIndex, e.RowIndex).Value = Label2.Text
    End Sub

    Private Sub Save_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DataGridView1.EndEdit()
        Myfileaction(304)
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.IsNewRow Then Continue For
            mytxt = String.Join("|", row.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))
            Myfileaction(162)
        Next
        mytxt = ""
    End Sub

    Private Sub Close_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
