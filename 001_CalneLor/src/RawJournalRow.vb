''' <summary>
''' Plain data holder with public fields. Numbers default to 0 and value to Nothing until set.
''' </summary>
Public Class RawJournalRow
    Public idx As Integer

    Public rec_no As Integer
    Public field_no As Integer
    Public value As String
End Class
