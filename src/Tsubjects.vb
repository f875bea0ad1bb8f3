Public Class Tsubjects

End Class
