' Turns a DataGridView's double buffering on or off by setting its non-public DoubleBuffered
' instance property through reflection, because the property is not public.
Imports System.Reflection

Module ExtensionMethods
    <System.Runtime.CompilerServices.Extension()>
    Public Sub DoubleBuffered(ByVal grid As DataGridView, ByVal setting As Boolean)
        Dim dgvType As Type = grid.[GetType]()
        Dim pi As PropertyInfo = dgvType.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi.SetValue(grid, setting, Nothing)
    End Sub
End Module
