Public Class YardDutyCover

End Class
