<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Puts the program's working folder and settings in a fresh temp folder for each test, and closes
''' the forms an earlier test left open.
''' </summary>
Public Module TestEnv
    Public Function Fresh() As String
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        ' Default instances that were filled but never shown are dropped too.
        Dim forms As Object = Global.InClass.My.MyProject.Forms
        For Each fi In forms.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
            Dim f = TryCast(fi.GetValue(forms), Form)
            If f IsNot Nothing Then
                f.Dispose()
                fi.SetValue(forms, Nothing)
            End If
        Next
        Application.DoEvents()
        Dialogs.Reset()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "inclass-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Global.InClass.FileAction.mypath = dir
        Global.InClass.FileAction.timetableselected = ""
        Global.InClass.FileAction.printNum = 0
        Global.InClass.FileAction.generalflag = 0
        Global.InClass.My.Settings.Reset()
        Global.InClass.My.Settings.SchoolName = "Test School"
        Return dir
    End Function

    ''' <summary>Path under the working folder, written with the program's own backslashes.</summary>
    Public Function Work(ParamArray parts As String()) As String
        Return Global.InClass.FileAction.mypath & "\IcWork\" & String.Join("\", parts)
    End Function
End Module
