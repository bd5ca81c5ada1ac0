''' <summary>
''' Field layout of a VPP table as LoadTableData reads it.
''' </summary>
Public Class TableInfo

    Public FieldNames As New List(Of String)
    Public FieldNumbers As New List(Of String)

    Public Sub New(ByVal TableNo As Integer)
    End Sub

End Class
