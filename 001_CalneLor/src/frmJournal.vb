' PLACEHOLDER, replaced by the journal window
Public Class frmJournal
    Inherits Form
    Public VposVersion As String
    Public Sub ImportJnlFile(ByVal FileName As String)
    End Sub
End Class
