''' <summary>
''' The second file module: cases the callers reach through Myfileaction2. Its numbers are its
''' own and mean other things than the same numbers of FileAction.Myfileaction.
''' </summary>
Module fileaction2
    Friend int1 As Integer
    Friend int3 As Integer
    Friend TempListC As New List(Of String)
    Friend allTeachers As New List(Of String)
    Friend AllRooms As New List(Of String)
    Friend AllprintForms As New List(Of String)
    Friend flexflag As Integer = 0
    Friend yardstringT As New List(Of String)
    Friend daylyorg As String = myYear & "DailyOrg"

    Friend Sub Myfileaction2(num As Integer)
        Select Case num
            Case 0

            Case 5

            Case 12

            Case 17

            Case 18

            Case 25

            Case 33

            Case 34

            Case 35

            Case 40

            Case 42

            Case 44

            Case 46

            Case 48

            Case 50

            Case 60

            Case 63

            Case 65

            Case 70

            Case 80

            Case 101

            Case 130

            Case 200

        End Select
    End Sub

    Friend Sub EnterUnavailable(kind As Integer, idC As String)

    End Sub
End Module

Public Class ListItemWithData
    Public ReadOnly Property Display As String
    Public ReadOnly Property Data As String

    Public Sub New(display As String, data As String)
        Me.Display = display
        Me.Data = data
    End Sub

    Public Overrides Function ToString() As String
        Return Display
    End Function
End Class
