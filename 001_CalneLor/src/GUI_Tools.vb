Imports System.Reflection

Public Class GUI_Tools
    ''' <summary>
    ''' DoubleBuffered is not public on DataGridView, so it is set through reflection to reduce
    ''' repaint flicker.
    ''' </summary>
    Public Shared Sub EnableDoubleBuffered(ByVal dgv As DataGridView)
        Dim dgvType As Type = dgv.[GetType]()
        Dim pi As PropertyInfo = dgvType.GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
        pi.SetValue(dgv, True, Nothing)
    End Sub
End Class
