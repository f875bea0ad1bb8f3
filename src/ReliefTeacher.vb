''' <summary>
''' The relief (casual) teachers AllotOrg offers in its Relief list: "CODE,Name" lines in
''' Globals\Relief.txt, the code being 3 characters. A new one gets its cover-history line.
''' </summary>
Public Class ReliefTeacher
    ''' <summary>
    ''' Built when the form object is created, from the mypath and constfoldername values at that
    ''' moment.
    ''' </summary>
    Private ReadOnly reliefpath As String = Path.Combine(mypath, constfoldername, "Globals", "Relief.txt")

    Private Sub ReliefTeacher_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListBox1.Items.Clear()
        ' Each file line becomes one list item, so the duplicate check below runs against the
        ' file's contents as loaded.
        If File.Exists(reliefpath) Then ListBox1.Items.AddRange(File.ReadAllLines(reliefpath))
    End Sub

    Private Sub AddRelief_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim code As String = Trim(TextBox1.Text)
        ' The comma separates code from name in each line, so a code holding one would break the
        ' split.
        If Len(code) <> 3 OrElse code.Contains(",") OrElse code.Contains(" ") Then
            MsgBox("A relief teacher needs a code of 3 characters")
            Exit Sub
        End If
        For Each item As String In ListBox1.Items
            ' Matching on the code plus its comma keeps ABC from clashing with a longer code such
            ' as ABCD.
            If item.StartsWith(code & ",") Then
                MsgBox("Code already used")
                Exit Sub
            End If
        Next
        Dim line As String = code & "," & Trim(TextBox2.Text)
        File.AppendAllLines(reliefpath, {line})
        Addnew(code)
        ListBox1.Items.Add(line)
        TextBox1.Text = ""
        TextBox2.Text = ""
        ' Case 50 runs only while an AllotOrg window is open.
        If Application.OpenForms.OfType(Of AllotOrg).Any Then Myfileaction2(50)
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
