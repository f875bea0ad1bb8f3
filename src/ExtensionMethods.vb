Imports System.Reflection

Module ExtensionMethods
    <System.Runtime.CompilerServices.Extension()>
    Public Sub DoubleBuffered(ByVal datagridview1 As DataGridView, ByVal setting As Boolean)
        Dim dgvType As Type = datagridview1.[GetType]()
        ' DoubleBuffered is protected on Control, so only reflection with NonPublic can set it
        ' here.
        Dim pi As PropertyInfo = dgvType.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi.SetValue(datagridview1, setting, Nothing)
    End Sub
End Module
