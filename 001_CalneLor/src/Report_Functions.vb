' Compares per-PLU totals from report data with totals from journal data in the SQLite database
' and returns both side by side in one table.
Imports Newtonsoft.Json

Public Class Report_Functions

    Public Function CreatePluComparison() As DataTable

        Dim sql = New SQLite_Functions
        Dim RepFac As DataTable
        Dim JournalFac As DataTable
        Dim jnlRow As Boolean, i As Integer, y As Integer
        Dim without_report As List(Of String)

        ' Report totals add value_1 over fields 1 to 20 per dataset; journal totals add plu_factor
        ' over receipt type 3 with a non-zero PLU.
        RepFac = sql.ReadTable("SELECT  dataset_no AS plu_number, SUM(value_1) AS plu_factor_reports FROM report_plus WHERE field_no > 0 AND field_no < 21 GROUP BY dataset_no")
        JournalFac = sql.ReadTable("SELECT plu_number, SUM(plu_factor) AS plu_factor_journal FROM journal_plus WHERE receipt_type = 3 AND plu_number <> 0 GROUP BY plu_number")
        RepFac.Columns.Add("plu_factor_journal")
        without_report = New List(Of String)

        ' A journal PLU matching a report row fills that row's journal column; unmatched ones are
        ' kept by row index and appended after the loop with an empty report count, while report
        ' PLUs without journal data keep an empty journal column.
        For i = 0 To JournalFac.Rows.Count - 1
            jnlRow = False
            For y = 0 To RepFac.Rows.Count - 1
                If JournalFac.Rows(i).Item("plu_number") = RepFac.Rows(y).Item("plu_number") Then
                    RepFac.Rows(y).Item("plu_factor_journal") = JournalFac.Rows(i).Item("plu_factor_journal")
                    jnlRow = True
                Else
                End If
            Next
            If jnlRow = False Then without_report.Add(CStr(i))
        Next

        For Each myRowIdx As String In without_report
            RepFac.Rows.Add(JournalFac.Rows(CInt(myRowIdx)).Item("plu_number"), "", JournalFac.Rows(CInt(myRowIdx)).Item("plu_factor_journal"))
        Next

        ' Renaming goes by position, so it relies on the column order plu number, report sum,
        ' journal sum.
        RepFac.Columns(0).ColumnName = "PLU number"
        RepFac.Columns(1).ColumnName = "Report count"
        RepFac.Columns(2).ColumnName = "Journal count"

        Return RepFac
    End Function
End Class
