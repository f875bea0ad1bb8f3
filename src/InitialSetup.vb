Public Class InitialSetup

End Class
