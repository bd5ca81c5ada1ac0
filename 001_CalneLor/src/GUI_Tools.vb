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

    ''' <summary>
    ''' Mono leaves the MDI window manager's LocationChanged handler on a form that leaves its MDI
    ''' parent, and that handler then throws. Called just before MdiParent is set to Nothing.
    ''' </summary>
    Public Shared Sub RemoveMdiLocationHandler(ByVal frm As Form)
        Dim fi As FieldInfo = GetType(Control).GetField("LocationChangedEvent", BindingFlags.Static Or BindingFlags.NonPublic)
        If fi Is Nothing Then Exit Sub
        Dim handlers As ComponentModel.EventHandlerList = GetType(ComponentModel.Component).GetProperty("Events", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm, Nothing)
        handlers.RemoveHandler(fi.GetValue(Nothing), handlers(fi.GetValue(Nothing)))
    End Sub
End Class
