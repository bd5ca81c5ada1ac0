''' <summary>
''' Plain data holder; properties, so a grid bound to a list of rows shows them. Numbers default to
''' 0 and value to Nothing until set.
''' </summary>
Public Class RawJournalRow
    Public Property idx As Integer

    Public Property rec_no As Integer
    Public Property field_no As Integer
    Public Property value As String
End Class
