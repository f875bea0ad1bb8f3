''' <summary>
''' Swaps one code for another inside the text cells of Maintt.DataGridView1, with
''' FileAction.numIndex choosing the mode. Load takes the code from the selected cell's text and
''' shows it in Label4. Button2 must then pass a clash check, which sets controlstring to "1".
''' Button3 refuses to run until that check has passed and Label4 and Label5 both hold codes. It
''' then rewrites the code as a whole word in the chosen cells, resets the grid colours and closes
''' the related forms.
''' </summary>
Public Class ReplaceTeacher

    ''' <summary>
    ''' Holds "0" until the check finds no clash, and goes back to "0" when a clash is found;
    ''' Replace refuses to run while it is "0".
    ''' </summary>
    Dim controlstring As String = "0"
    Private Sub ReplaceTeacher_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Leaves Label4 untouched when cellcon is Nothing, DBNull or blank; text starting with "*"
        ' is also skipped.
        If Maintt.cellcon IsNot Nothing AndAlso Not TypeOf CObj(Maintt.cellcon) Is DBNull AndAlso Maintt.cellcon.ToString().Trim().Length <> 0 Then
            Dim cellText As String = Maintt.cellcon
            If Not cellText.StartsWith("*") Then
                If FileAction.numIndex = 5 Then
                    If Maintt.DataGridView1.SelectedCells.Count > 0 Then
                        ' Modes 5 and 4 take the third space-separated word and modes 3 and 2 take
                        ' the second, so with three words such as "Math 10A LA" mode 5 gives "LA"
                        ' and mode 3 gives "10A".
                        cellText = cellText.Split(" "c)(2)
                        Label4.Text = cellText.Trim
                    End If
                End If

                If FileAction.numIndex = 3 Then
                    If Maintt.DataGridView1.SelectedCells.Count > 0 Then
                        cellText = cellText.Split(" "c)(1)
                        Label4.Text = cellText.Trim
                    End If
                End If

                If FileAction.numIndex = 4 Then
                    If Maintt.DataGridView1.SelectedCells.Count > 0 Then
                        cellText = cellText.Split(" "c)(2)
                        Label4.Text = cellText.Trim
                        Dim colindex As Integer = Maintt.DataGridView1.SelectedCells(0).ColumnIndex
                        Dim rowindex As Integer = Maintt.DataGridView1.SelectedCells(0).RowIndex
                        ' The light green mark is what the check and the mode 2 and 4 replacement
                        ' look for later.
                        Maintt.DataGridView1.Rows(rowindex).Cells(colindex).Style.BackColor = Color.LightGreen
                    End If
                End If

                If FileAction.numIndex = 2 Then
                    If Maintt.DataGridView1.SelectedCells.Count > 0 Then

                        cellText = cellText.Split(" "c)(1)

                        Label4.Text = cellText.Trim

                        Dim colindex As Integer = Maintt.DataGridView1.SelectedCells(0).ColumnIndex
                        Dim rowindex As Integer = Maintt.DataGridView1.SelectedCells(0).RowIndex

                        Maintt.DataGridView1.Rows(rowindex).Cells(colindex).Style.BackColor = Color.LightGreen

                    End If

                End If

            End If
        End If

    End Sub

    Private Sub Check_Click(sender As Object, e As EventArgs) Handles Button2.Click

        for_teacherReplace.specCounter = 0

        Dim greenMark As String = ""
        Dim blueMark As String = ""

        Dim lastRow As Integer = Maintt.DataGridView1.RowCount - 1
        Dim lastCol As Integer = Maintt.DataGridView1.ColumnCount() - 1

        Dim i As Integer = 0
        Dim j As Integer = 0

        ' Any other mode skips the scan and falls through to set controlstring to "1".
        If FileAction.numIndex = 4 Or FileAction.numIndex = 5 Or FileAction.numIndex = 2 Or FileAction.numIndex = 3 Then
            For j = 1 To lastCol
                greenMark = ""
                blueMark = ""
                ' The scan starts at row 2 and column 1, so rows 0 and 1 and column 0 are never
                ' checked.
                For i = 2 To lastRow
                    If Maintt.DataGridView1.Rows(i).Cells(j).Style.BackColor = Color.LightGreen Then greenMark = "1"
                    If Maintt.DataGridView1.Rows(i).Cells(j).Style.BackColor = Color.CornflowerBlue Then blueMark = "2"
                Next
                ' The marks are reset per column, so "12" appears only when the same column holds
                ' both a light green and a cornflower blue cell. A column with only green gives
                ' "1" and passes.
                If greenMark & blueMark = "12" Then
                    MsgBox("Can't replace because clash detected!", MsgBoxStyle.Critical)
                    greenMark = "" : blueMark = ""
                    Label5.Text = "_"
                    controlstring = "0"
                    for_teacherReplace.specCounter = 2
                    ColorAction.ChangeMainttSafe("exceptblue")
                    Exit Sub
                End If
            Next
            MessageBox.Show("No clashes")
        End If

        controlstring = "1"

    End Sub

    Private Sub ReplaceMent_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim lastRow As Integer = Maintt.DataGridView1.RowCount - 1
        Dim lastCol As Integer = Maintt.DataGridView1.ColumnCount() - 1
        Dim oldCode As String = Label4.Text
        Dim newCode As String = Label5.Text
        ' The code as a whole word: after a space, before a space, "|" or the end (LA, not LA in LAB).
        Dim wholeCode As String = " " & System.Text.RegularExpressions.Regex.Escape(oldCode) & "(?=[ |]|$)"
        Dim i As Integer = 0
        Dim j As Integer = 0

        ' "_" is the empty placeholder in both labels, and controlstring "0" means the check has
        ' not passed.
        If oldCode = "_" Or newCode = "_" Or controlstring = "0" Then
            MsgBox("Replacement could not be made" & vbCrLf & "because of clash or missing information", MsgBoxStyle.Critical)
            Label4.Text = "_" : Label5.Text = "_"
            ColorAction.ChangeMainttSafe("all")
            Exit Sub
        End If

        ' Modes 3 and 5 rewrite the single cell at row fileaction2.int3, column fileaction2.int1.
        If FileAction.numIndex = 3 Or FileAction.numIndex = 5 Then
            ' Only the whole code is replaced, and every such occurrence in the cell changes: room LAB
            ' stays for teacher LA.
            Maintt.DataGridView1.Rows(fileaction2.int3).Cells(fileaction2.int1).Value = System.Text.RegularExpressions.Regex.Replace(Maintt.DataGridView1.Rows(fileaction2.int3).Cells(fileaction2.int1).Value.ToString, wholeCode, " " & newCode)
        End If

        ' Modes 2 and 4 rewrite every cell still marked light green in rows 2 onward and columns 1
        ' onward.
        If FileAction.numIndex = 2 Or FileAction.numIndex = 4 Then

            For j = 1 To lastCol
                For i = 2 To lastRow
                    If Maintt.DataGridView1.Rows(i).Cells(j).Style.BackColor = Color.LightGreen Then
                        Maintt.DataGridView1.Rows(i).Cells(j).Value = System.Text.RegularExpressions.Regex.Replace(Maintt.DataGridView1.Rows(i).Cells(j).Value.ToString, wholeCode, " " & newCode)
                    End If
                Next
            Next

        End If

        ' Modes 3 and 5 also sweep the selected cell's column from row 2 down. Contains only
        ' prefilters here, because the regex still demands a whole word. For example, " LAB"
        ' contains " LA" but stays unchanged.
        If FileAction.numIndex = 5 Or FileAction.numIndex = 3 Then
            Dim currentCol As Integer = Maintt.DataGridView1.SelectedCells(0).ColumnIndex

            For i = 2 To Maintt.DataGridView1.RowCount - 1
                Dim cellValue As String = Maintt.DataGridView1.Item(currentCol, i).Value
                If Not String.IsNullOrWhiteSpace(cellValue) Then
                    If cellValue.Contains(" " & oldCode) Then
                        Maintt.DataGridView1.Item(currentCol, i).Value = System.Text.RegularExpressions.Regex.Replace(cellValue, wholeCode, " " & newCode)
                    End If
                End If
            Next
        End If

        ' Resetting both labels to "_" means a later Replace fails the gate until new codes are
        ' chosen.
        Label4.Text = "_"
        Label5.Text = "_"
        ColorAction.ChangeMainttSafe("all")
        for_teacherReplace.ListBox1.ClearSelected()
        for_teacherReplace.Close()
        fileaction2.Myfileaction2(5)
        Close()
        Maintt.DataGridView1.ClearSelection()

    End Sub

    ''' <summary>
    ''' Cancels the session. The value 100 matches none of modes 2 to 5, so the mode branches in
    ''' Load, the check and Replace all do nothing afterwards.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Label4.Text = "_"
        Label5.Text = "_"
        FileAction.numIndex = 100
        ColorAction.ChangeMainttSafe("all")
        for_teacherReplace.ListBox1.ClearSelected()
    End Sub

#Region "Moving the window on the form"
    ''' <summary>
    ''' The cursor's offset from the form's top-left corner is stored on mouse down. Subtracting it
    ''' on each move keeps the grab point under the cursor while the borderless form is dragged.
    ''' </summary>
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer

    Private Sub ReplaceTeacher_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        drag = True
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub

    Private Sub ReplaceTeacher_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub ReplaceTeacher_MouseUp(sender As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        drag = False
    End Sub
#End Region

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button1.Click
        for_teacherReplace.Close()
        Starselect.Close()
        ColorAction.ChangeMainttSafe("all")
        ' Clearing cellcon makes the next Load skip filling Label4.
        Maintt.cellcon = ""
        Me.Close()
        Maittools.Show()
    End Sub

End Class
