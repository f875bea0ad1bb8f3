Public Class TimeTablerTools

End Class
