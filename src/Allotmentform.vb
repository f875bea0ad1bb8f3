Public Class Allotmentform

End Class
