Module teacherRoom

    Friend Sub teachroom(ByVal num As Integer)
        Dim i As Integer = num
    End Sub

End Module
