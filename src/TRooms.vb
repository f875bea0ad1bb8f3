Public Class TRooms

End Class
