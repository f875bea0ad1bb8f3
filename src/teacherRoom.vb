''' <summary>
''' Holds one procedure, teachroom, which takes an integer and has an empty body.
''' </summary>
Module teacherRoom

    Friend Sub teachroom(ByVal num As Integer)
    End Sub

End Module
