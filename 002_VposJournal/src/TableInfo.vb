''' <summary>
''' Field layout of a VPP table as LoadTableData reads it.
''' </summary>
Public Class TableInfo

    Public FieldNames As New List(Of String)
    Public FieldNumbers As New List(Of String)

    ''' <summary>
    ''' The journal tables 49, 529 and 1089 hold in field 1 and 2 the values exported as fields
    ''' 901 and 902, in field 3 the journal record number and from field 4 on the record's data
    ''' fields 1 to 20, in the order ConvJournalData reads them. Other tables have no layout.
    ''' </summary>
    Public Sub New(ByVal TableNo As Integer)
        Select Case TableNo
            Case VppWrapper.TableName.tblJournal, VppWrapper.TableName.tblJournalInNet, VppWrapper.TableName.tblEventJournal
                FieldNames.AddRange({"901", "902", "Record"})
                For intField As Integer = 1 To 20
                    FieldNames.Add("Column_" & intField)
                Next
                For intField As Integer = 1 To FieldNames.Count
                    FieldNumbers.Add(intField.ToString)
                Next
        End Select
    End Sub

End Class
