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
    ''' Mono leaves the MDI window manager's handlers on a form that leaves its MDI parent, and
    ''' they then throw on a move or resize; nor does it take the form's merged menu items back out
    ''' of the parent's menu. Called just before MdiParent is set to Nothing.
    ''' </summary>
    Public Shared Sub LeaveMdiParent(ByVal frm As Form)
        ToolStripManager.RevertMerge(frm.MdiParent.MainMenuStrip, frm.MainMenuStrip)
        Dim handlers As ComponentModel.EventHandlerList = GetType(ComponentModel.Component).GetProperty("Events", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm, Nothing)
        For Each fi As FieldInfo In GetType(Control).GetFields(BindingFlags.Static Or BindingFlags.NonPublic).Concat(GetType(Form).GetFields(BindingFlags.Static Or BindingFlags.NonPublic))
            Dim key As Object = fi.GetValue(Nothing)
            If key Is Nothing OrElse handlers(key) Is Nothing Then Continue For
            For Each handler As [Delegate] In handlers(key).GetInvocationList
                If handler.Target IsNot Nothing AndAlso handler.Target.GetType.Name = "MdiWindowManager" Then handlers.RemoveHandler(key, handler)
            Next
        Next
    End Sub
End Class
