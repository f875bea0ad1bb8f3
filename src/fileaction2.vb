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
