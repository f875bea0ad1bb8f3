Public Class requiredInput

End Class
