Imports CalneLor

Public Class ExcelExportTests

    ' Runs an export and returns what the Excel stand-in wrote when the program made it visible.
    Private Shared Function Exported(ByVal export As Func(Of userInterface, Boolean), ByRef result As Boolean) As String
        Dim out As New StringWriter, stdout As TextWriter = Console.Out
        Console.SetOut(out)
        Try
            result = export(New userInterface)
        Finally
            Console.SetOut(stdout)
        End Try
        Return out.ToString.Replace(vbCrLf, vbLf)
    End Function

    Private Shared Function Grid() As DataGridView
        Dim table As New DataTable
        table.Columns.Add("PLU", GetType(String))
        table.Columns.Add("Amount", GetType(Decimal))
        table.Rows.Add("007", 12.5D)
        table.Rows.Add("42", 3D)
        Dim dgv As New DataGridView With {.AllowUserToAddRows = False}
        Dim frm As New Form
        frm.Controls.Add(dgv)
        dgv.DataSource = table
        frm.CreateControl()
        dgv.CreateControl()
        Return dgv
    End Function

    <Fact>
    Public Sub GridExportWritesHeaderRowsAndTableStyleToANewSheet()
        Dim ok As Boolean
        Dim text As String = Exported(Function(ui) ui.ExcelExport("", Grid(), userInterface.ExportTableStyles.TableStyleDark3), ok)
        Assert.True(ok)
        Assert.Equal("Excel sheet: Tabelle2" & vbLf &
                     "Table: Tabelle2 A1:B3 TableStyleDark3" & vbLf &
                     "PLU" & vbTab & "Amount" & vbLf &
                     "007" & vbTab & "12,5" & vbLf &
                     "42" & vbTab & "3" & vbLf &
                     "Excel sheet: Tabelle1" & vbLf, text)
    End Sub

    <Fact>
    Public Sub TableExportUsesLight9AndNamesTheSheet()
        Dim table As New DataTable
        table.Columns.Add("Receipt")
        table.Rows.Add("1")
        Dim ok As Boolean
        Dim text As String = Exported(Function(ui) ui.ExcelExport("", table), ok)
        Assert.True(ok)
        Assert.Equal("Excel sheet: Lanrabex eJournal Auswertung" & vbLf &
                     "Table: Tabelle2 A1:A2 TableStyleLight9" & vbLf &
                     "Receipt" & vbLf & "1" & vbLf, text)
    End Sub

    <Fact>
    Public Sub StyleNoneWritesCellsWithoutTable()
        Dim ok As Boolean
        Dim text As String = Exported(Function(ui) ui.ExcelExport("", Grid(), userInterface.ExportTableStyles.TableStyleNone), ok)
        Assert.True(ok)
        Assert.DoesNotContain("Table:", text)
        Assert.Contains("PLU" & vbTab & "Amount" & vbLf, text)
    End Sub

    <Fact>
    Public Sub AWorkbookThatIsNotOpenThrowsToTheCaller()
        Dim ok As Boolean
        Assert.Throws(Of ArgumentException)(Function() Exported(Function(ui) ui.ExcelExport("Report.xlsx", Grid(), userInterface.ExportTableStyles.TableStyleLight1), ok))
    End Sub

End Class
