Public Class DailyOrg

End Class
