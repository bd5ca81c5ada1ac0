' PLACEHOLDER, replaced by the dump header reader
Public Class HeaderVersion
    Public InfoText As String = ""
    Public Sub New(ByVal FileName As String)
    End Sub
    Public Function CompareInfo(ByVal VppVersion As String) As Boolean
        Return True
    End Function
End Class
