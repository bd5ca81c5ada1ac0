Imports CalneLor

''' <summary>
''' Each test runs ExcelExport inside Printed and compares what it writes to the console. The
''' expected lines give the sheet name, then the table's sheet, range and style, then the cells,
''' tab-separated.
''' </summary>
Public Class ExcelExportTests

    ''' <summary>
    ''' The grid sits on a form and both get CreateControl, so the data binding produces its rows
    ''' before export. AllowUserToAddRows = False keeps the empty new-row out, so header plus two
    ''' rows spans A1:B3.
    ''' </summary>
    Private Shared Function Grid() As DataGridView
        Dim table As New DataTable
        table.Columns.Add("PLU", GetType(String))
        table.Columns.Add("Amount", GetType(Decimal))
        ' The column is String, so the leading zeros of "007" must reach the sheet unchanged.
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
        ' With an empty file name, the expected text shows the table written to a new sheet
        ' Tabelle2 and Tabelle1 active again afterwards. The Decimal 12.5 comes out as 12,5, with
        ' a comma for the decimal point.
        Dim text As String = Printed(Sub() ok = New userInterface().ExcelExport("", Grid(), userInterface.ExportTableStyles.TableStyleDark3))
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
        ' The DataTable overload takes no style argument. The expected text shows TableStyleLight9
        ' and a named sheet; one header row and one data row give the range A1:A2.
        Dim text As String = Printed(Sub() ok = New userInterface().ExcelExport("", table))
        Assert.True(ok)
        Assert.Equal("Excel sheet: Lanrabex eJournal Auswertung" & vbLf &
                     "Table: Tabelle2 A1:A2 TableStyleLight9" & vbLf &
                     "Receipt" & vbLf & "1" & vbLf, text)
    End Sub

    <Fact>
    Public Sub StyleNoneWritesCellsWithoutTable()
        Dim ok As Boolean
        Dim text As String = Printed(Sub() ok = New userInterface().ExcelExport("", Grid(), userInterface.ExportTableStyles.TableStyleNone))
        Assert.True(ok)
        ' TableStyleNone still writes header and cells but creates no table object.
        Assert.DoesNotContain("Table:", text)
        Assert.Contains("PLU" & vbTab & "Amount" & vbLf, text)
    End Sub

    <Fact>
    Public Sub AWorkbookThatIsNotOpenThrowsToTheCaller()
        ' A workbook name that is not open reaches the caller as ArgumentException rather than a
        ' False result.
        Assert.Throws(Of ArgumentException)(Function() New userInterface().ExcelExport("Report.xlsx", Grid(), userInterface.ExportTableStyles.TableStyleLight1))
    End Sub

End Class
