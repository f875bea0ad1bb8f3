Public Class TimeSlots

    Friend Sub UpdateTotalMinutes()

    End Sub
End Class
