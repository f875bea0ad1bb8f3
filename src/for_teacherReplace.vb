''' <summary>
''' Shows a narrow list of teacher or room codes beside Maittools and feeds the picks into the
''' ReplaceTeacher form. FileAction.numIndex sets the mode. In modes 0 and 1 a change of selection
''' highlights the chosen code. In modes 2 to 5, clicks put a first pick in ReplaceTeacher's Label4
''' and a second pick in Label5, highlighting each on the main grid. Label4 showing "_" marks that
''' no first pick exists yet, and specCounter turns that into the click step. The form can be
''' dragged with the mouse.
''' </summary>
Public Class for_teacherReplace
    Friend controlstring As String = "0"
    Friend specCounter As Integer = 0
    Private teachertoReplace As String = ""
    Private roomtoreplace As String = ""
    Private replacer As String = ""
    Private selectedLine As String = ""
    Private lineParts() As String = Nothing
    Private roomCode As String = ""
#Region " Form "
    Private Sub For_teacherReplace_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim mode As Integer = FileAction.numIndex
        Me.Left = Maittools.Left - Me.Width - 20
        Me.Top = Maittools.Top
        Me.Height = Maittools.Height
        ListBox1.Width = 50
        Me.Width = ListBox1.Width + 10
        Select Case mode
            ' An empty list calls Myfileaction with 118 in modes 0, 4 and 5, and with 115 plus a
            ' 90-pixel list in modes 1 to 3; a list that already has items is left as is.
            Case 0, 4, 5
                If ListBox1.Items.Count = 0 Then
                    Myfileaction(118)
                    Exit Sub
                End If
            Case 1, 2, 3
                If ListBox1.Items.Count = 0 Then
                    Myfileaction(115)
                    ListBox1.Width = 90
                End If
        End Select
    End Sub
#End Region
#Region " ListBox1 "
    Private Sub ListBox1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListBox1.MouseClick
        ChangeMainttSafe("nogreen")
        ' When Label4 shows "_", specCounter starts at 0 and the increment below makes it 1, so
        ' the click fills Label4; any other text starts it at 2, making 3, so the click fills
        ' Label5.
        If ReplaceTeacher.Label4.Text = "_" Then
            specCounter = 0
        Else
            specCounter = 2
        End If
        Dim mode As Integer = FileAction.numIndex
        If ReplaceTeacher.Visible And (mode = 4 Or mode = 5) Then
            ' Mode 4 resets highlighting with "all" only on a first pick; mode 5 keeps the
            ' existing highlights.
            If specCounter = 0 And mode = 4 Then
                ChangeMainttSafe("all")
            End If
            specCounter += 1
            If Len(Trim(ListBox1.SelectedItem)) > 0 Then
                If specCounter = 1 Then
                    teachertoReplace = Trim(ListBox1.SelectedItem)
                    ReplaceTeacher.Label4.Text = teachertoReplace
                    Dim selectedCode = Trim(ListBox1.SelectedItem)
                    If mode = 4 Then
                        HighlTeacherorRoom(selectedCode)
                    ElseIf mode = 5 Then
                        HighlSingleTeacherorRoom(selectedCode)
                    End If
                ElseIf specCounter > 1 Then
                    ' For a second pick Label4 stays and Label5 takes the clicked code, which is
                    ' highlighted with the "1" variant of the call.
                    teachertoReplace = Trim(ListBox1.SelectedItem)
                    ReplaceTeacher.Label5.Text = teachertoReplace
                    specCounter = 1
                    Dim selectedCode = Trim(ListBox1.SelectedItem)
                    If mode = 4 Then
                        HighlTeacherorRoom1(selectedCode)
                    ElseIf mode = 5 Then
                        HighlsingleTeacherorRoom1(selectedCode)
                    End If
                End If
            End If
        End If
        If ReplaceTeacher.Visible And (mode = 2 Or mode = 3) Then
            If specCounter = 0 Then
                ChangeMainttSafe("all")
            End If
            specCounter += 1
            If Len(Trim(ListBox1.SelectedItem)) > 0 Then
                If specCounter = 1 Then
                    selectedLine = Trim(ListBox1.SelectedItem)
                    ' Room items carry the code before the first comma, so "R12,Lab" gives "R12";
                    ' a second pick repeats the same split.
                    lineParts = selectedLine.Split(",")
                    roomCode = lineParts(0)
                End If
                If specCounter = 1 Then
                    roomtoreplace = Trim(roomCode)
                    ReplaceTeacher.Label4.Text = roomtoreplace
                    If mode = 2 Then
                        HighlTeacherorRoom(roomtoreplace)
                    ElseIf mode = 3 Then
                        HighlSingleTeacherorRoom(roomtoreplace)
                    End If
                ElseIf specCounter > 1 Then
                    ChangeMainttSafe("onlyblue")
                    replacer = Trim(ListBox1.SelectedItem)
                    lineParts = replacer.Split(",")
                    roomCode = lineParts(0)
                    ReplaceTeacher.Label5.Text = roomCode
                    specCounter = 1
                    If mode = 2 Then
                        HighlTeacherorRoom1(roomCode)
                    ElseIf mode = 3 Then
                        HighlsingleTeacherorRoom1(roomCode)
                    End If
                End If
            End If
        End If
        If ReplaceTeacher.Visible Then
            ' Picking the same code twice is refused: both labels go back to "_", so the next
            ' click starts a new first pick.
            If ReplaceTeacher.Label4.Text = ReplaceTeacher.Label5.Text Then
                MsgBox("Nothing to replace" & vbCrLf & " Same item selected", MsgBoxStyle.Critical)
                ReplaceTeacher.Label4.Text = "_"
                ReplaceTeacher.Label5.Text = "_"
                ColorAction.ChangeMainttSafe("all")
            End If
        End If
    End Sub
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If Len(Trim(ListBox1.SelectedItem)) > 0 Then
            ' Modes 0 and 1 react to selection changes rather than clicks, and they highlight
            ' without touching ReplaceTeacher.
            If FileAction.numIndex = 0 Or FileAction.numIndex = 1 Then
                teachertoReplace = Trim(ListBox1.SelectedItem)
                Dim selectedCode = Trim(ListBox1.SelectedItem)
                ChangeMainttSafe("nogreen")
                HighlTeacherorRoom(selectedCode)
            End If
        End If
    End Sub
#End Region
#Region " Moving form "
    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer
    Private Sub For_teacherReplace_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        drag = True
        ' Keeping the cursor's offset from the form's corner lets MouseMove preserve it, so the
        ' form does not jump to the cursor.
        mousex = Windows.Forms.Cursor.Position.X - Me.Left
        mousey = Windows.Forms.Cursor.Position.Y - Me.Top
    End Sub
    Private Sub For_teacherReplace_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        If drag Then
            Me.Top = Windows.Forms.Cursor.Position.Y - mousey
            Me.Left = Windows.Forms.Cursor.Position.X - mousex
        End If
    End Sub
    Private Sub For_teacherReplace_MouseUp(sender As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        drag = False
    End Sub
#End Region
#Region "Filling"
    Friend Sub ListBox1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ListBox1.DrawItem
        ' Windows draws an empty list that has the focus with index -1.
        If e.Index < 0 Then Return
        ' ListBox1 is owner-drawn, so each item is painted here as black text at the top left of
        ' its bounds.
        e.DrawBackground()
        e.Graphics.DrawString(ListBox1.Items(e.Index).ToString, e.Font, Brushes.Black, New PointF(e.Bounds.X, e.Bounds.Y))
        e.DrawFocusRectangle()
    End Sub
#End Region

End Class
