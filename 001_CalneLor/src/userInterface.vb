''' <summary>
''' Klasse ModulUI stellt verschiedene Methoden mit Interaktionen des Users bereit
''' </summary>
Public Class userInterface

    ''' <summary>
    ''' Exportiert ein DataTable Objekt nach Excel
    ''' </summary> 
    ''' <param name="WorkbookName">
    ''' Name der Arbeitsmappe
    ''' </param>
    ''' <param name="ExportTable">
    ''' zu exportierende DataTable
    ''' </param>
    ''' <returns>
    ''' Boolean das wiedergibt, ob der Export erfolgreich war
    ''' </returns> 
    Public Function ExcelExport(ByVal WorkbookName As String, ByVal ExportTable As DataTable) As Boolean
        ' Forwards to the styled DataTable export with TableStyleLight9 as the default table
        ' style.
        Return ExcelExport(WorkbookName, ExportTable, ExportTableStyles.TableStyleLight9)
    End Function

    ''' <summary>
    ''' Exportiert ein DataGridView nach Excel
    ''' </summary> 
    ''' <param name="WorkbookName">
    ''' Name der Arbeitsmappe
    ''' </param>
    ''' <param name="ExportTable">
    ''' zu exportierendes DataGridView
    ''' </param>
    ''' <returns>
    ''' Boolean das wiedergibt, ob der Export erfolgreich war
    ''' </returns> 
    Public Function ExcelExport(ByVal WorkbookName As String, ByVal ExportTable As DataGridView) As Boolean
        ' Forwards to the styled DataGridView export with TableStyleLight9 as the default
        ' table style.
        Return ExcelExport(WorkbookName, ExportTable, ExportTableStyles.TableStyleLight9)
    End Function

    ''' <summary>
    ''' Exportiert ein DataTable Objekt nach Excel
    ''' </summary> 
    ''' <param name="WorkbookName">
    ''' Name der Arbeitsmappe
    ''' </param>
    ''' <param name="ExportTable">
    ''' zu exportierende DataTable
    ''' </param> 
    ''' <remarks>
    ''' Mögliche Werte für ExportTableStyle sind:
    ''' <para>
    ''' TableStyleNone = 0
    ''' </para>
    ''' <para>
    ''' TableStyleLight1 = 1
    ''' </para>
    ''' <para>
    ''' TableStyleLight2 = 2
    ''' </para>
    ''' <para>
    ''' TableStyleLight3 = 3
    ''' </para>
    ''' <para>
    ''' TableStyleLight4 = 4
    ''' </para>
    ''' <para>
    ''' TableStyleLight5 = 5
    ''' </para>
    ''' <para>
    ''' TableStyleLight6 = 6
    ''' </para>
    ''' <para>
    ''' TableStyleLight7 = 7
    ''' </para>
    ''' <para>
    ''' TableStyleLight8 = 8
    ''' </para>
    ''' <para>
    ''' TableStyleLight9 = 9
    ''' </para>
    ''' <para>
    ''' TableStyleLight10 = 10
    ''' </para>
    ''' <para>
    ''' TableStyleLight11 = 11
    ''' </para>
    ''' <para>
    ''' TableStyleLight12 = 12
    ''' </para>
    ''' <para>
    ''' TableStyleLight13 = 13
    ''' </para>
    ''' <para>
    ''' TableStyleLight14 = 14
    ''' </para>
    ''' <para>
    ''' TableStyleLight15 = 15
    ''' </para>
    ''' <para>
    ''' TableStyleLight16 = 16
    ''' </para>
    ''' <para>
    ''' TableStyleLight17 = 17
    ''' </para>
    ''' <para>
    ''' TableStyleLight18 = 18
    ''' </para>
    ''' <para>
    ''' TableStyleLight19 = 19
    ''' </para>
    ''' <para>
    ''' TableStyleLight20 = 20
    ''' </para>
    ''' <para>
    ''' TableStyleLight21 = 21
    ''' </para>
    ''' <para>
    ''' TableStyleMedium1 = 101
    ''' </para>
    ''' <para>
    ''' TableStyleMedium2 = 102
    ''' </para>
    ''' <para>
    ''' TableStyleMedium3 = 103
    ''' </para>
    ''' <para>
    ''' TableStyleMedium4 = 104
    ''' </para>
    ''' <para>
    ''' TableStyleMedium5 = 105
    ''' </para>
    ''' <para>
    ''' TableStyleMedium6 = 106
    ''' </para>
    ''' <para>
    ''' TableStyleMedium7 = 107
    ''' </para>
    ''' <para>
    ''' TableStyleMedium8 = 108
    ''' </para>
    ''' <para>
    ''' TableStyleMedium9 = 109
    ''' </para>
    ''' <para>
    ''' TableStyleMedium10 = 110
    ''' </para>
    ''' <para>
    ''' TableStyleMedium11 = 111
    ''' </para>
    ''' <para>
    ''' TableStyleMedium12 = 112
    ''' </para>
    ''' <para>
    ''' TableStyleMedium13 = 113
    ''' </para>
    ''' <para>
    ''' TableStyleMedium14 = 114
    ''' </para>
    ''' <para>
    ''' TableStyleMedium15 = 115
    ''' </para>
    ''' <para>
    ''' TableStyleMedium16 = 116
    ''' </para>
    ''' <para>
    ''' TableStyleMedium17 = 117
    ''' </para>
    ''' <para>
    ''' TableStyleMedium18 = 118
    ''' </para>
    ''' <para>
    ''' TableStyleMedium19 = 119
    ''' </para>
    ''' <para>
    ''' TableStyleMedium20 = 120
    ''' </para>
    ''' <para>
    ''' TableStyleMedium21 = 121
    ''' </para>
    ''' <para>
    ''' TableStyleMedium22 = 122
    ''' </para>
    ''' <para>
    ''' TableStyleMedium23 = 123
    ''' </para>
    ''' <para>
    ''' TableStyleMedium24 = 124
    ''' </para>
    ''' <para>
    ''' TableStyleMedium25 = 125
    ''' </para>
    ''' <para>
    ''' TableStyleMedium26 = 126
    ''' </para>
    ''' <para>
    ''' TableStyleMedium27 = 127
    ''' </para>
    ''' <para>
    ''' TableStyleMedium28 = 128
    ''' </para>
    ''' <para>
    ''' TableStyleDark1 = 1001
    ''' </para>
    ''' <para>
    ''' TableStyleDark2 = 1002
    ''' </para>
    ''' <para>
    ''' TableStyleDark3 = 1003
    ''' </para>
    ''' <para>
    ''' TableStyleDark4 = 1004
    ''' </para>
    ''' <para>
    ''' TableStyleDark5 = 1005
    ''' </para>
    ''' <para>
    ''' TableStyleDark6 = 1006
    ''' </para>
    ''' <para>
    ''' TableStyleDark7 = 1007
    ''' </para>
    ''' <para>
    ''' TableStyleDark8 = 1008
    ''' </para>
    ''' <para>
    ''' TableStyleDark9 = 1009
    ''' </para>
    ''' <para>
    ''' TableStyleDark10 = 1010
    ''' </para>
    ''' <para>
    ''' TableStyleDark11 = 1011
    ''' </para>
    ''' </remarks>
    ''' <returns>
    ''' Boolean das wiedergibt, ob der Export erfolgreich war
    ''' </returns> 
    Public Function ExcelExport(ByVal WorkbookName As String, ByVal ExportTable As DataTable, ByVal ExportTableStyle As ExportTableStyles) As Boolean

        ' Excel limits sheet names to 31 characters and this one has 28. A longer name would
        ' make the rename throw inside the Try, and the export would then report False.
        Const default_sheetname As String = "Lanrabex eJournal Auswertung"
        ' The ListObject gets this name and is looked up by it again to set the style, so both
        ' uses must stay the same.
        Const default_table As String = "Tabelle2"

        Dim result As Boolean = True
        Dim appL As Microsoft.Office.Interop.Excel.Application
        ' A new Application is created and used when no EXCEL process exists. Otherwise appL
        ' is attached through GetActiveObject to the instance registered as active.
        Dim processes() As Process = Process.GetProcessesByName("EXCEL")

        Dim iCount As Integer = processes.Count
        If iCount = 0 Then
            'No EXCEL Instance running, create a new one
            appL = New Microsoft.Office.Interop.Excel.Application()
        Else
            appL = TryCast(System.Runtime.InteropServices.Marshal.GetActiveObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
        End If

        ' If the active object is missing or is not an Excel Application, the export reports
        ' False without touching any workbook.
        If appL Is Nothing Then
            result = False
        Else
            Dim wkbs As Object = appL.Workbooks
            If Not WorkbookName = "" Then
                wkbs = appL.Workbooks(WorkbookName)
            End If

            ' A new workbook is always added and the data goes to its first sheet, so open
            ' workbooks are left alone.
            Dim wkb As Microsoft.Office.Interop.Excel.Workbook = appL.Workbooks.Add()
            Dim wks As Object = wkb.Worksheets(1)

            Try
                'Bennenen des Worksheet
                wks.Name = default_sheetname

                ' Excel cells are 1-based. The header goes to row 1, data row i to row i + 2
                ' and column k to column k + 1. Example: 3 rows and 4 columns fill A1:D4.
                Dim ColCount As Integer = ExportTable.Columns.Count
                Dim RowCount As Integer = ExportTable.Rows.Count

                For h As Integer = 0 To ColCount - 1
                    wks.Cells(1, h + 1) = ExportTable.Columns(h).Caption
                Next

                For i As Integer = 0 To RowCount - 1
                    For k As Integer = 0 To ColCount - 1
                        ' Every value is written as its string form, and DBNull becomes an
                        ' empty string.
                        wks.Cells(i + 2, k + 1) = ExportTable.Rows(i).Item(k).ToString
                    Next
                Next

                ' The enum member name is used as the Excel table style name, e.g.
                ' TableStyleLight9. Renaming a member therefore changes the style that is
                ' requested.
                If ExportTableStyle.ToString <> "" And ExportTableStyle.ToString <> "TableStyleNone" Then
                    'Formatieren der Daten als Tabelle
                    Dim iOrign As Integer = 1
                    Dim iTarget As Integer = 2

                    Dim objListObjects As Object = wks.ListObjects
                    ' appL.Range and appL.Cells resolve against the active sheet, which is the
                    ' first sheet of the workbook just added. The range covers the header plus
                    ' all data rows: 3 rows and 4 columns give A1:D4. The first argument 1 is
                    ' the source type for an existing range.
                    With objListObjects.Add(iOrign, appL.Range(appL.Cells(1, 1), appL.Cells(RowCount + 1, ColCount)), , )
                        .Name = default_table
                    End With
                    ' The style is set after naming because the table is found again by
                    ' default_table.
                    wks.ListObjects(default_table).TableStyle = ExportTableStyle.ToString
                End If

                ' SplitRow 1 together with FreezePanes keeps the header row fixed while the
                ' user scrolls the data.
                With appL
                    .ActiveWindow.SplitRow = 1
                    .ActiveWindow.FreezePanes = True
                End With
                ' Selecting A1 and scrolling to its row and column moves the view back to the
                ' top-left corner after filling.
                appL.Range("A1").Select()
                appL.ActiveWindow.ScrollColumn = appL.ActiveWindow.ActiveCell.Column
                appL.ActiveWindow.ScrollRow = appL.ActiveWindow.ActiveCell.Row
                ' AutoFit runs after all values are written so the column widths match the
                ' final contents.
                wks.Columns.AutoFit()

                ' The window is shown last so the user sees the finished sheet. An instance
                ' created through COM starts hidden.
                appL.Visible = True

            Catch ex As Exception
                ' An error part way through leaves the partly filled workbook open in Excel
                ' and only reports False.
                result = False
            Finally
                ' Dropping the references and running GC.Collect lets the runtime release the
                ' COM wrappers held by this method. Excel itself stays open for the user.
                wks = Nothing
                wkb = Nothing
                appL = Nothing
                GC.Collect()
            End Try

        End If

        Return result

    End Function

    ''' <summary>
    ''' Exportiert ein DataGridView nach Excel
    ''' </summary> 
    ''' <param name="WorkbookName">
    ''' Name der Arbeitsmappe
    ''' </param>
    ''' <param name="ExportTable">
    ''' zu exportierendes DataGridView
    ''' </param> 
    ''' <remarks>
    ''' Mögliche Werte für ExportTableStyle sind:
    ''' <para>
    ''' TableStyleNone = 0
    ''' </para>
    ''' <para>
    ''' TableStyleLight1 = 1
    ''' </para>
    ''' <para>
    ''' TableStyleLight2 = 2
    ''' </para>
    ''' <para>
    ''' TableStyleLight3 = 3
    ''' </para>
    ''' <para>
    ''' TableStyleLight4 = 4
    ''' </para>
    ''' <para>
    ''' TableStyleLight5 = 5
    ''' </para>
    ''' <para>
    ''' TableStyleLight6 = 6
    ''' </para>
    ''' <para>
    ''' TableStyleLight7 = 7
    ''' </para>
    ''' <para>
    ''' TableStyleLight8 = 8
    ''' </para>
    ''' <para>
    ''' TableStyleLight9 = 9
    ''' </para>
    ''' <para>
    ''' TableStyleLight10 = 10
    ''' </para>
    ''' <para>
    ''' TableStyleLight11 = 11
    ''' </para>
    ''' <para>
    ''' TableStyleLight12 = 12
    ''' </para>
    ''' <para>
    ''' TableStyleLight13 = 13
    ''' </para>
    ''' <para>
    ''' TableStyleLight14 = 14
    ''' </para>
    ''' <para>
    ''' TableStyleLight15 = 15
    ''' </para>
    ''' <para>
    ''' TableStyleLight16 = 16
    ''' </para>
    ''' <para>
    ''' TableStyleLight17 = 17
    ''' </para>
    ''' <para>
    ''' TableStyleLight18 = 18
    ''' </para>
    ''' <para>
    ''' TableStyleLight19 = 19
    ''' </para>
    ''' <para>
    ''' TableStyleLight20 = 20
    ''' </para>
    ''' <para>
    ''' TableStyleLight21 = 21
    ''' </para>
    ''' <para>
    ''' TableStyleMedium1 = 101
    ''' </para>
    ''' <para>
    ''' TableStyleMedium2 = 102
    ''' </para>
    ''' <para>
    ''' TableStyleMedium3 = 103
    ''' </para>
    ''' <para>
    ''' TableStyleMedium4 = 104
    ''' </para>
    ''' <para>
    ''' TableStyleMedium5 = 105
    ''' </para>
    ''' <para>
    ''' TableStyleMedium6 = 106
    ''' </para>
    ''' <para>
    ''' TableStyleMedium7 = 107
    ''' </para>
    ''' <para>
    ''' TableStyleMedium8 = 108
    ''' </para>
    ''' <para>
    ''' TableStyleMedium9 = 109
    ''' </para>
    ''' <para>
    ''' TableStyleMedium10 = 110
    ''' </para>
    ''' <para>
    ''' TableStyleMedium11 = 111
    ''' </para>
    ''' <para>
    ''' TableStyleMedium12 = 112
    ''' </para>
    ''' <para>
    ''' TableStyleMedium13 = 113
    ''' </para>
    ''' <para>
    ''' TableStyleMedium14 = 114
    ''' </para>
    ''' <para>
    ''' TableStyleMedium15 = 115
    ''' </para>
    ''' <para>
    ''' TableStyleMedium16 = 116
    ''' </para>
    ''' <para>
    ''' TableStyleMedium17 = 117
    ''' </para>
    ''' <para>
    ''' TableStyleMedium18 = 118
    ''' </para>
    ''' <para>
    ''' TableStyleMedium19 = 119
    ''' </para>
    ''' <para>
    ''' TableStyleMedium20 = 120
    ''' </para>
    ''' <para>
    ''' TableStyleMedium21 = 121
    ''' </para>
    ''' <para>
    ''' TableStyleMedium22 = 122
    ''' </para>
    ''' <para>
    ''' TableStyleMedium23 = 123
    ''' </para>
    ''' <para>
    ''' TableStyleMedium24 = 124
    ''' </para>
    ''' <para>
    ''' TableStyleMedium25 = 125
    ''' </para>
    ''' <para>
    ''' TableStyleMedium26 = 126
    ''' </para>
    ''' <para>
    ''' TableStyleMedium27 = 127
    ''' </para>
    ''' <para>
    ''' TableStyleMedium28 = 128
    ''' </para>
    ''' <para>
    ''' TableStyleDark1 = 1001
    ''' </para>
    ''' <para>
    ''' TableStyleDark2 = 1002
    ''' </para>
    ''' <para>
    ''' TableStyleDark3 = 1003
    ''' </para>
    ''' <para>
    ''' TableStyleDark4 = 1004
    ''' </para>
    ''' <para>
    ''' TableStyleDark5 = 1005
    ''' </para>
    ''' <para>
    ''' TableStyleDark6 = 1006
    ''' </para>
    ''' <para>
    ''' TableStyleDark7 = 1007
    ''' </para>
    ''' <para>
    ''' TableStyleDark8 = 1008
    ''' </para>
    ''' <para>
    ''' TableStyleDark9 = 1009
    ''' </para>
    ''' <para>
    ''' TableStyleDark10 = 1010
    ''' </para>
    ''' <para>
    ''' TableStyleDark11 = 1011
    ''' </para>
    ''' </remarks>
    ''' <returns>
    ''' Boolean das wiedergibt, ob der Export erfolgreich war
    ''' </returns>
    Public Function ExcelExport(ByVal WorkbookName As String, ByVal ExportTable As DataGridView, ByVal ExportTableStyle As ExportTableStyles) As Boolean

        ' Sheet names in Excel are limited to 31 characters and this one has 28.
        Const default_sheetname As String = "Lanrabex eJournal Auswertung"
        Const default_table As String = "Tabelle2"

        Dim result As Boolean = True
        Dim appL As Microsoft.Office.Interop.Excel.Application
        ' Same instance handling as the DataTable export: create when no EXCEL process exists,
        ' else attach to the active object.
        Dim processes() As Process = Process.GetProcessesByName("EXCEL")

        Dim iCount As Integer = processes.Count
        If iCount = 0 Then
            'No EXCEL Instance running, create a new one
            appL = New Microsoft.Office.Interop.Excel.Application()
        Else
            appL = TryCast(System.Runtime.InteropServices.Marshal.GetActiveObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
        End If

        If appL Is Nothing Then
            result = False
        Else

            Dim wkbs As Microsoft.Office.Interop.Excel.Workbooks = appL.Workbooks

            Dim wkb As Object
            ' An empty name adds a new workbook. Otherwise the named workbook must already be
            ' open in the attached instance, and indexing with any other name throws before
            ' the Try, so the exception reaches the caller.
            If WorkbookName = "" Then
                wkb = appL.Workbooks.Add()
            Else
                wkb = appL.Workbooks(WorkbookName)
            End If

            Dim wks As Object
            ' Worksheets.Add inserts a new sheet and makes it active, so the following
            ' appL.Range calls target it and existing sheets keep their contents.
            wks = wkb.Worksheets.Add

            Try
                ' When AllowUserToAddRows is True, RowCount includes the placeholder row for
                ' new entries, which is then exported as an empty last row.
                Dim ColCount As Integer = ExportTable.ColumnCount
                Dim RowCount As Integer = ExportTable.RowCount

                For h As Integer = 0 To ColCount - 1
                    wks.Cells(1, h + 1) = ExportTable.Columns(h).HeaderText
                Next

                For i As Integer = 0 To RowCount - 1
                    For k As Integer = 0 To ColCount - 1
                        ' String columns get the text format before the value is written, so
                        ' Excel keeps values such as numbers with leading zeros as text. The
                        ' order matters, because formatting afterwards would not undo a
                        ' conversion that already happened. Columns without a ValueType get no
                        ' text format.
                        If ExportTable.Columns(k).ValueType = System.Type.GetType("System.String") Then
                            wks.Cells(i + 2, k + 1).NumberFormat = "@"
                        End If
                        ' Raw cell values are written here, unlike the DataTable export, so
                        ' numbers and dates keep their type in non-string columns.
                        wks.Cells(i + 2, k + 1) = ExportTable.Rows(i).Cells(k).Value
                    Next
                Next

                If ExportTableStyle.ToString <> "" And ExportTableStyle.ToString <> "TableStyleNone" Then
                    'Formatieren der Daten als Tabelle
                    Dim iOrign As Integer = 1
                    Dim iTarget As Integer = 2
                    Dim objListObjects As Object = wks.ListObjects
                    Dim objTable As Object
                    ' Same range rule as the DataTable export: header plus RowCount rows, e.g.
                    ' A1:D4 for 3 rows and 4 columns.
                    objTable = objListObjects.Add(iOrign, appL.Range(appL.Cells(1, 1), appL.Cells(RowCount + 1, ColCount)), , )
                    objTable.Name = default_table
                    wks.ListObjects(default_table).TableStyle = ExportTableStyle.ToString

                End If

                ' Keeps the header row frozen in the window that shows the new sheet.
                With appL
                    .ActiveWindow.SplitRow = 1
                    .ActiveWindow.FreezePanes = True
                End With
                appL.Range("A1").Select()
                appL.ActiveWindow.ScrollColumn = appL.ActiveWindow.ActiveCell.Column
                appL.ActiveWindow.ScrollRow = appL.ActiveWindow.ActiveCell.Row

                wks.Columns.AutoFit()
                appL.Visible = True

            Catch ex As Exception
                result = False
            Finally
                wks = Nothing
                wkb = Nothing
                appL = Nothing
                GC.Collect()
            End Try
        End If

        Return result

    End Function

    Public Enum ExportTableStyles
        TableStyleNone = 0
        TableStyleLight1 = 1
        TableStyleLight2 = 2
        TableStyleLight3 = 3
        TableStyleLight4 = 4
        TableStyleLight5 = 5
        TableStyleLight6 = 6
        TableStyleLight7 = 7
        TableStyleLight8 = 8
        TableStyleLight9 = 9
        TableStyleLight10 = 10
        TableStyleLight11 = 11
        TableStyleLight12 = 12
        TableStyleLight13 = 13
        TableStyleLight14 = 14
        TableStyleLight15 = 15
        TableStyleLight16 = 16
        TableStyleLight17 = 17
        TableStyleLight18 = 18
        TableStyleLight19 = 19
        TableStyleLight20 = 20
        TableStyleLight21 = 21
        TableStyleMedium1 = 101
        TableStyleMedium2 = 102
        TableStyleMedium3 = 103
        TableStyleMedium4 = 104
        TableStyleMedium5 = 105
        TableStyleMedium6 = 106
        TableStyleMedium7 = 107
        TableStyleMedium8 = 108
        TableStyleMedium9 = 109
        TableStyleMedium10 = 110
        TableStyleMedium11 = 111
        TableStyleMedium12 = 112
        TableStyleMedium13 = 113
        TableStyleMedium14 = 114
        TableStyleMedium15 = 115
        TableStyleMedium16 = 116
        TableStyleMedium17 = 117
        TableStyleMedium18 = 118
        TableStyleMedium19 = 119
        TableStyleMedium20 = 120
        TableStyleMedium21 = 121
        TableStyleMedium22 = 122
        TableStyleMedium23 = 123
        TableStyleMedium24 = 124
        TableStyleMedium25 = 125
        TableStyleMedium26 = 126
        TableStyleMedium27 = 127
        TableStyleMedium28 = 128
        TableStyleDark1 = 1001
        TableStyleDark2 = 1002
        TableStyleDark3 = 1003
        TableStyleDark4 = 1004
        TableStyleDark5 = 1005
        TableStyleDark6 = 1006
        TableStyleDark7 = 1007
        TableStyleDark8 = 1008
        TableStyleDark9 = 1009
        TableStyleDark10 = 1010
        TableStyleDark11 = 1011
    End Enum

End Class
