Public Class Tnotes

End Class
