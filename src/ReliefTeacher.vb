Public Class ReliefTeacher

End Class
