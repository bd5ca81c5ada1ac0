''' <summary>
''' Collects parsed report lines into a DataSet of five line tables plus an Amounts summary table,
''' grouped by a running header number. Each line goes through HandleReportLine: report 0 starts a
''' header block via AddHeader, which appends a header row to every line table and opens a new
''' Amounts row, while other report numbers are split into field rows of one table. SetEOF closes
''' the last block's line range and may export the tables to SQLite. RefreshAmountTable and
''' SetJournalAmount fill Amounts columns and rely on the one-row-per-header layout that AddHeader
''' builds.
''' </summary>
Public Class ReportData
    ''' <summary>
    ''' Holds the five line tables in the order of ReportTableNames, then Amounts; the methods below
    ''' look tables up here by name.
    ''' </summary>
    Public ReportTable As New DataSet
    ''' <summary>
    ''' Names of the line tables; each name except ECR-Info-Data is also the Amounts column that
    ''' receives that table's total.
    ''' </summary>
    Private ReportTableNames() As String = {"Plus", "Departments", "Operators", "Transactions", "ECR-Info-Data"}
    Private tblPlus As New DataTable("Plus")
    Private tblDepartments As New DataTable("Departments")
    Private tblOperators As New DataTable("Operators")
    Private tblTransactions As New DataTable("Transactions")
    Private tblEcrInfoData As New DataTable("ECR-Info-Data")
    Private tblAmounts As New DataTable("Amounts")

    ''' <summary>
    ''' Type prefixes stripped by CleanRepValue1 and CleanRepValue2; the first entry matching the
    ''' start of a value is removed.
    ''' </summary>
    Private DataTypes As New List(Of String)
    ''' <summary>
    ''' Number of headers seen so far, stamped on every row so rows can be grouped per header;
    ''' Amounts row k-1 belongs to header k.
    ''' </summary>
    Private HeaderIndex As Integer = 0

    Public Sub New()
        With ReportTable
            .Tables.Add(tblPlus)
            .Tables.Add(tblDepartments)
            .Tables.Add(tblOperators)
            .Tables.Add(tblTransactions)
            .Tables.Add(tblEcrInfoData)
        End With


        ' Only the five line tables exist at this point, so all of them get the same eleven
        ' columns; Amounts is added afterwards with its own layout.
        For Each aTable As DataTable In ReportTable.Tables
            aTable.Columns.Add("Index", GetType(Integer))
            aTable.Columns.Add("Date/time", GetType(Date))
            aTable.Columns.Add("ECR no", GetType(Integer))
            aTable.Columns.Add("Field name", GetType(String))
            aTable.Columns.Add("Value 1", GetType(String))
            aTable.Columns.Add("Value 2", GetType(String))
            aTable.Columns.Add("Dataset no", GetType(String))
            aTable.Columns.Add("Field no", GetType(Integer))
            aTable.Columns.Add("Report no", GetType(Integer))
            aTable.Columns.Add("Header index", GetType(Integer))
            aTable.Columns.Add("Line no", GetType(Integer))
        Next

        ReportTable.Tables.Add(tblAmounts)
        With ReportTable.Tables("Amounts")
            .Columns.Add("Index", GetType(Integer))
            .Columns.Add("Date/time", GetType(Date))
            .Columns.Add("ECR no", GetType(Integer))
            .Columns.Add("Journal", GetType(Decimal))
            .Columns.Add("Transactions", GetType(Decimal))
            .Columns.Add("Operators", GetType(Decimal))
            .Columns.Add("Departments", GetType(Decimal))
            .Columns.Add("Plus", GetType(Decimal))
            .Columns.Add("Line no start", GetType(Integer))
            .Columns.Add("Line no end", GetType(Integer))
        End With

        DataTypes.Add("NR:")
        DataTypes.Add("VA:")
        DataTypes.Add("DT:")
        DataTypes.Add("HX:")
        DataTypes.Add("TX:")
        DataTypes.Add("CA:")
        DataTypes.Add("CC:")
        DataTypes.Add("TI:")
        DataTypes.Add("DTH:")
        DataTypes.Add("DTL:")
        DataTypes.Add("BIN:")
    End Sub

    ''' <summary>
    ''' Sums each line table's amounts per header block and stores each sum in that block's Amounts
    ''' row, in the column named after the table. Rows are walked in order; when the header index
    ''' changes, the running sum belongs to the previous header, whose Amounts row is the new index
    ''' minus 2. Example: header 1 rows total 12.5, then a row with header index 2 writes 12.5 to
    ''' Amounts row 0 and resets the sum. The last block is written after the loop to row LastHeader
    ''' - 1.
    ''' </summary>
    Public Sub RefreshAmountTable()
        For Each TableName As String In ReportTableNames
            If TableName = "ECR-Info-Data" Then Continue For
            Dim aktDataTable As DataTable = ReportTable.Tables(TableName)
            Dim lastIndex As Integer = aktDataTable.Rows.Count - 1
            Dim amount As Decimal = 0D
            Dim amountString As String
            Dim LastHeader As String = ""
            Dim newHeader As String = "1"

            For aktIndex = 0 To lastIndex
                LastHeader = aktDataTable.Rows(aktIndex)("Header index")
                If newHeader <> LastHeader Then
                    ReportTable.Tables("Amounts").Rows(Val(LastHeader - 2))(TableName) = amount
                    amount = 0
                    newHeader = LastHeader
                End If

                'Vorerst nur Amount füllen: 
                If IsDBNull(aktDataTable.Rows(aktIndex)("Field no")) = True Then Continue For


                ' Transactions and Operators count only Value 2 of field 4.
                If TableName = "Transactions" Or TableName = "Operators" Then
                    If aktDataTable.Rows(aktIndex)("Field no") = "4" Then
                        amountString = CType(aktDataTable.Rows(aktIndex)("Value 2"), String)
                        amount += CDbl(amountString)
                    End If
                End If

                ' Plus and Departments add Value 2 of fields 1 to 20 inclusive.
                If TableName = "Plus" Or TableName = "Departments" Then
                    If Val(aktDataTable.Rows(aktIndex)("Field no")) > 0 And Val(aktDataTable.Rows(aktIndex)("Field no")) < 21 Then
                        amountString = CType(aktDataTable.Rows(aktIndex)("Value 2"), String)
                        amount += CDbl(amountString)
                    End If
                End If

            Next aktIndex

            ' An empty table leaves LastHeader empty, so nothing is written for it.
            If LastHeader <> "" Then ReportTable.Tables("Amounts").Rows(Val(LastHeader - 1))(TableName) = amount

            aktDataTable = Nothing
        Next TableName
    End Sub

    ''' <summary>
    ''' Routes one line by report number: 0 starts a header block; 1, 2, 4, 6 and 25 go to their
    ''' tables; 3, 5 and every other number are dropped.
    ''' </summary>
    Public Sub HandleReportLine(ByVal Line As String, LineNo As Integer, ReportNo As Integer)
        Select Case ReportNo
            Case 0 '== Header
                AddHeader(Line, LineNo)
            Case 1 '== 1 Tagesliste   Art.-Abt.- oder PLU-Gruppe
                SplitReportLine(Line, LineNo, "Plus")
            Case 2 '== 2 Tagesliste   Bediener
                SplitReportLine(Line, LineNo, "Departments")
            Case 4 '== 4 Tagesliste   Bediener ohne System-Bediener
                SplitReportLine(Line, LineNo, "Operators")
            Case 6 '== 6 Bon-Statistikliste man.
                SplitReportLine(Line, LineNo, "Transactions")
            Case 25 '== ECR-Info-Report  Gerätennummer
                SplitReportLine(Line, LineNo, "ECR-Info-Data")
            Case 3
                'Meldungen mit Journal-Page, <<< nicht zwischenspeichern, sondern verwerfen!
            Case 5 '== 5 Zwischenbons
        End Select
    End Sub

    ''' <summary>
    ''' Copies journal totals into the Amounts rows in order, the first item into the first header's
    ''' row. If the count differs from the number of Amounts rows, nothing is written and no error
    ''' is raised.
    ''' </summary>
    Public Sub SetJournalAmount(ByVal Amounts As List(Of Decimal))
        Dim aktIndex As Integer = 0
        Dim lastIndex As Integer = ReportTable.Tables("Amounts").Rows.Count
        If lastIndex <> Amounts.Count Then Exit Sub
        With ReportTable.Tables("Amounts")
            For Each item As Decimal In Amounts
                .Rows(aktIndex)("Journal") = item
                aktIndex += 1
            Next
        End With
    End Sub

    Private Sub AddHeader(ByVal Line As String, LineNo As Integer)
        HeaderIndex += 1
        Dim aktHeader As New HeaderData
        aktHeader.SetHeader(Line)

        For Each itemTableName As String In ReportTableNames
            Dim aktTable As DataTable = ReportTable.Tables(itemTableName)
            Dim aktRow As Integer = aktTable.Rows.Count - 1

            aktTable.Rows.Add()
            aktRow += 1
            ' Index is one-based and follows the row count, so header rows and field rows share
            ' one numbering.
            aktTable.Rows(aktRow)("Index") = aktRow + 1
            aktTable.Rows(aktRow)("Date/time") = aktHeader.Date_of_report_data & " " & aktHeader.Time_of_report_data
            aktTable.Rows(aktRow)("ECR no") = aktHeader.ECR_number
            aktTable.Rows(aktRow)("Field name") = "+++ H E A D E R +++"
            aktTable.Rows(aktRow)("Report no") = 0
            aktTable.Rows(aktRow)("Header index") = HeaderIndex
            aktTable.Rows(aktRow)("Line no") = LineNo
            aktTable = Nothing
        Next

        Dim aktAmountTable As DataTable = ReportTable.Tables("Amounts")
        Dim aktAmountRow As Integer = aktAmountTable.Rows.Count - 1

        aktAmountTable.Rows.Add()
        aktAmountRow += 1
        aktAmountTable.Rows(aktAmountRow)("Index") = aktAmountRow + 1
        aktAmountTable.Rows(aktAmountRow)("Date/time") = aktHeader.Date_of_report_data & " " & aktHeader.Time_of_report_data
        aktAmountTable.Rows(aktAmountRow)("ECR no") = aktHeader.ECR_number
        aktAmountTable.Rows(aktAmountRow)("Line no start") = LineNo
        If aktAmountRow > 0 Then aktAmountTable.Rows(aktAmountRow - 1)("Line no end") = LineNo - 1
        aktAmountTable = Nothing
    End Sub

    ''' <summary>
    ''' Closes the last Amounts row's open range with the final line number; an end that is already
    ''' set is kept.
    ''' </summary>
    Public Sub SetEOF(ByVal LastLineNo As Integer)
        Dim aktAmountTable As DataTable = ReportTable.Tables("Amounts")
        Dim aktAmountRow As Integer = aktAmountTable.Rows.Count - 1
        If aktAmountRow > -1 Then
            If IsDBNull(aktAmountTable.Rows(aktAmountRow)("Line no end")) = True Then aktAmountTable.Rows(aktAmountRow)("Line no end") = LastLineNo
        End If
        aktAmountTable = Nothing

        'Für Test: Write SqLite DB
        If My.Settings.frmOptionsCreateSqLiteDb = True Then
            ' Each export drops and recreates its table in the default database; ECR-Info-Data is
            ' not written.
            Dim sqLiteFunc As New SQLite_Functions()
            sqLiteFunc.WriteTable("report_plus", tblPlus)
            sqLiteFunc.WriteTable("report_departments", tblDepartments)
            sqLiteFunc.WriteTable("report_operators", tblOperators)
            sqLiteFunc.WriteTable("report_transactions", tblTransactions)
            sqLiteFunc.WriteTable("report_amounts", tblAmounts)
        End If
    End Sub

    ''' <summary>
    ''' Splits one data line of the form report,dataset,field,value and appends one row per field to
    ''' the named table. It returns False and writes nothing if the line has fewer than four comma
    ''' parts.
    ''' </summary>
    Private Function SplitReportLine(ByVal Line As String, LineNo As Integer, ByVal TableName As String) As Boolean
        Dim aktReportNo As Integer
        Dim aktDataSet As String
        '** Timestamp?
        Dim aktTimeStamp As Integer
        Dim sf As New String_Functions

        ' Two or more apostrophes mark quoted text; DecodeTxtString turns the commas and
        ' semicolons inside it into Chr(2) and Chr(1), so the splits below don't cut through it.
        If sf.StringCount(Line, "'") > 1 Then Line = sf.DecodeTxtString(Line)

        Dim Temp() As String = Line.Split(",")

        If Temp.Length < 4 Then
            Return False
        End If

        aktReportNo = Temp(0)
        aktDataSet = Temp(1)
        aktTimeStamp = CInt(Fix(Temp(2) / 1000))

        ' Appends one row for a field, taking HeaderIndex, the report number, the dataset and the
        ' line number from the enclosing call; both value columns come from the same raw value.
        Dim WriteData = Sub(Field As String, Value As String)
                            Dim aktDataTable As DataTable = ReportTable.Tables(TableName)
                            Dim aktDataRow As Integer = aktDataTable.Rows.Count - 1
                            aktDataTable.Rows.Add()
                            aktDataRow += 1
                            aktDataTable.Rows(aktDataRow)("Index") = aktDataRow + 1
                            aktDataTable.Rows(aktDataRow)("Header index") = HeaderIndex
                            aktDataTable.Rows(aktDataRow)("Report no") = aktReportNo
                            aktDataTable.Rows(aktDataRow)("Dataset no") = aktDataSet
                            aktDataTable.Rows(aktDataRow)("Field no") = Field
                            aktDataTable.Rows(aktDataRow)("Field name") = "?"
                            aktDataTable.Rows(aktDataRow)("Value 1") = CleanRepValue1(Value)
                            aktDataTable.Rows(aktDataRow)("Value 2") = CleanRepValue2(Value)
                            aktDataTable.Rows(aktDataRow)("Line no") = LineNo
                            aktDataTable = Nothing
                        End Sub


        ' For "1,7,3,VA:5/2.50;4,VA:1/1.00", field 3 gets "VA:5/2.50" and field 4 gets
        ' "VA:1/1.00". A value keeps its own commas.
        If Temp.Length > 4 Then
            Dim TempPlus() As String = Line.Split(";")
            ' The first segment still has the report and dataset in front, so it is cut into at
            ' most four parts; later segments carry only field and value and are cut into two.
            WriteData.Invoke(Temp(2), TempPlus(0).Split(New Char() {","c}, 4)(3))
            Dim TempValue() As String


            For i = 1 To TempPlus.Length - 1
                TempValue = TempPlus(i).Split(New Char() {","c}, 2)
                WriteData.Invoke(TempValue(0), TempValue(1))
            Next
        Else
            ' Exactly four parts reach this branch, so Temp(3) is the whole value.
            WriteData.Invoke(Temp(2), Temp(3))

        End If

        Return True
    End Function

    ''' <summary>
    ''' After stripping a type prefix, returns the part before the first slash, e.g. "VA:5/2.50"
    ''' gives "5"; any value containing an apostrophe yields an empty string.
    ''' </summary>
    Private Function CleanRepValue1(ByVal RepVal As String) As String
        If RepVal.Contains("'") = True Then Return ""
        For Each DataType As String In DataTypes
            If Left(RepVal, DataType.Length) = DataType Then
                RepVal = RepVal.Substring(DataType.Length)
                Exit For
            End If
        Next
        If Left(RepVal, 1) = "'" Then
            RepVal = RepVal.Substring(1, RepVal.Length - 2)
            Return RepVal
        End If
        Dim Temp As String() = Split(RepVal, "/")
        Return Temp(0)
    End Function

    ''' <summary>
    ''' After stripping a type prefix, returns the second slash-separated part with dots turned into
    ''' commas, e.g. "VA:5/2.50" gives "2,50"; a value without a slash comes back whole.
    ''' </summary>
    Private Function CleanRepValue2(ByVal RepVal As String) As String
        For Each DataType As String In DataTypes
            If Left(RepVal, DataType.Length) = DataType Then
                RepVal = RepVal.Substring(DataType.Length)
                Exit For
            End If
        Next
        ' Quoted text such as "TX:'abc'" loses its first and last character and is returned as
        ' abc, still carrying any Chr(1)/Chr(2) markers set by DecodeTxtString.
        If Left(RepVal, 1) = "'" Then
            RepVal = RepVal.Substring(1, RepVal.Length - 2)
            Return RepVal
        End If
        Dim Temp As String() = Split(RepVal, "/")
        If Temp.Length > 1 Then
            Return Temp(1).Replace(".", ",")
        Else
            Return RepVal
        End If
    End Function

End Class
