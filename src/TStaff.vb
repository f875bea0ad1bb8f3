Public Class TStaff
    ''' <summary>Every line of Subject.txt, filled by case 116.</summary>
    Friend subitems As New List(Of String)
    ''' <summary>Set to 1 by coveraction.ChanTT when the teacher is still on the timetable.</summary>
    Friend teachertimetabled As Integer = 0

End Class
