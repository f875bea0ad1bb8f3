Public Class Swapdays

    Public mydiff As Integer
    Public startcol As Integer

    Private Sub Swapdays_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'clear labels
        Label5.Text = ""
        Label6.Text = ""
    End Sub


    Private Sub SwapDays_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim day1 As String = Label5.Text.Trim()
        Dim day2 As String = Label6.Text.Trim()

        If day1 = "" OrElse day2 = "" Then
            MessageBox.Show("Input incomplete!")
            Maittools.Show()
            Me.Close()
            Exit Sub
        End If

        ' Find the correct column indices by searching the first row
        Dim sourceColIndex As Integer = -1
        Dim targetColIndex As Integer = -1

        For col As Integer = 0 To Maintt.DataGridView1.ColumnCount - 1
            Dim cellValue As String = ""
            If Maintt.DataGridView1.Rows(0).Cells(col).Value IsNot Nothing Then
                cellValue = Maintt.DataGridView1.Rows(0).Cells(col).Value.ToString().Trim()
            End If

            ' Found source day column
            If cellValue = day1 AndAlso sourceColIndex = -1 Then
                sourceColIndex = col
            End If

            ' Found target day column
            If cellValue = day2 AndAlso targetColIndex = -1 Then
                targetColIndex = col
            End If

            ' If both found, exit loop
            If sourceColIndex <> -1 AndAlso targetColIndex <> -1 Then
                Exit For
            End If
        Next

        ' Check if both columns were found
        If sourceColIndex = -1 OrElse targetColIndex = -1 Then
            MessageBox.Show("Could not find source or target day in timetable!")
            Exit Sub
        End If

        ' Calculate the difference (positive = move right, negative = move left)
        Dim offset As Integer = targetColIndex - sourceColIndex

        ' Swap every column of the source day with the column at the same offset
        For col As Integer = 0 To Maintt.DataGridView1.ColumnCount - 1
            Dim cellValue As String = ""
            If Maintt.DataGridView1.Rows(0).Cells(col).Value IsNot Nothing Then
                cellValue = Maintt.DataGridView1.Rows(0).Cells(col).Value.ToString().Trim()
            End If

            ' Check if this is a source day column
            If cellValue = day1 Then
                ' Calculate target column index
                Dim targetCol As Integer = col + offset

                ' Make sure target column is within bounds
                If targetCol >= Maintt.DataGridView1.ColumnCount Then
                    ' Skip if out of range
                    Continue For
                End If

                ' Move all data in this column
                For r As Integer = 2 To Maintt.DataGridView1.RowCount - 1
                    Dim sourceValue As String = ""
                    Dim targetValue As String = ""

                    ' Read source cell value
                    If Maintt.DataGridView1.Rows(r).Cells(col).Value IsNot Nothing Then
                        sourceValue = Maintt.DataGridView1.Rows(r).Cells(col).Value.ToString()
                    End If

                    ' Read target cell value
                    If Maintt.DataGridView1.Rows(r).Cells(targetCol).Value IsNot Nothing Then
                        targetValue = Maintt.DataGridView1.Rows(r).Cells(targetCol).Value.ToString()
                    End If

                    ' Swap the values at the same row
                    Maintt.DataGridView1.Rows(r).Cells(col).Value = targetValue
                    Maintt.DataGridView1.Rows(r).Cells(targetCol).Value = sourceValue
                Next
            End If
        Next
        Maittools.Show()
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        'clear labels
        Label5.Text = ""
        Label6.Text = ""
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Maittools.Show()
        Me.Close()
    End Sub

    Private Sub Label6_TextChanged(sender As Object, e As EventArgs) Handles Label6.TextChanged

        If Label5.Text <> "" And Label6.Text <> "" Then
            If Trim(Label5.Text) = Trim(Label6.Text) Then
                Me.Hide()
                Maittools.Hide()
                MsgBox("There is no action when same day is selected twice" & vbNewLine & "Please select an other day", MsgBoxStyle.Critical)
                Label5.Text = ""
                Label6.Text = ""
                Me.Visible = True
                Exit Sub
            End If
        End If
    End Sub

End Class
