Public Class Maittools

    ''' <summary>
    ''' Writes the Maintt grid to the selected timetable's TimeTable2.txt (FileAction case 170).
    ''' Maintt_Load calls it before this window has ever been shown.
    ''' </summary>
    Friend Sub Savemytimetable()
        If timetableselected = "" Then Exit Sub
        Myfileaction(170)
    End Sub
End Class
