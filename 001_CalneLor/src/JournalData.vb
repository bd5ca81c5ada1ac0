' Builds a table of journal rows from journal lines fed one at a time in file order. Header lines
' (report 0) add a header row. Data lines (report 10) are split into field/value pairs and
' collected in DicJnlRecords until the running number changes. HandleJnlRecords then applies the
' collected record to the last JournalTable row, adds a new row for each record 61 or 75, checks
' the order of receipt records, and optionally feeds RawJournalTable and a table passed to
' SQLite_Functions. After the last line the caller runs HandleLastJnlRecords and then SetEOF;
' GetJournalAmount sums payments per header block. Errors and warnings are collected as text in
' properties instead of stopping the run.
Imports System.IO
Imports System.Diagnostics
Public Class JournalData

    ''' <summary>
    ''' HandleJnlRecords writes only into the last row or into the row it adds, so each row is
    ''' filled while it is the newest one.
    ''' </summary>
    Public JournalTable As New DataTable
    ''' <summary>
    ''' Filled only when the index-file option is on. It holds one entry per field of each applied
    ''' record, tagged with the 'Index' value of the row that record was applied to.
    ''' </summary>
    Public RawJournalTable As New List(Of RawJournalRow)

    ''' <summary>
    ''' Supplies the field-to-column maps and the code-to-text lookup tables that HandleJnlRecords
    ''' picks by record number.
    ''' </summary>
    Private jnlInfo As New JournalInfos
    ''' <summary>
    ''' Type prefixes that CleanJnlValue strips from values. The list is filled in New, and only the
    ''' first matching prefix is removed.
    ''' </summary>
    Private DataTypes As New List(Of String)
    ''' <summary>
    ''' Fields of the record being collected, keyed by field number with the record's thousands
    ''' removed (field 9002 of record 9 is key 2). Keys 100001 and 100002 hold the first and last
    ''' source line of the record and lie above any field key. The dictionary is emptied after each
    ''' record is applied.
    ''' </summary>
    Private DicJnlRecords As New Dictionary(Of Integer, String)
    Private SQLTable As New DataTable

    ''' <summary>
    ''' Receipt type and receipt number of the most recent record 1 or 11. They are copied into each
    ''' SQL row until the next such record.
    ''' </summary>
    Private SQLReceiptType As Integer = 0
    Private SQLReceiptNumber As Integer = 0
    ''' <summary>
    ''' Report, running and record number of the record now held in DicJnlRecords. HandleJnlRecords
    ''' reads LastRecordNo to decide how the collected fields are applied.
    ''' </summary>
    Private LastReportNo As Integer = 0
    Private LastRunningNo As Integer = 0
    Private LastRecordNo As Integer = 0
    ''' <summary>
    ''' Last source line of the most recently applied record, set in the Finally of
    ''' HandleJnlRecords. It closes 'Line no end' of the previous row when a header arrives, when a
    ''' record 61/75 arrives, or in SetEOF.
    ''' </summary>
    Private LastRecordLineNo As Integer = 0
    ''' <summary>
    ''' Counts header lines. Each row added afterwards carries this count as 'Header Index', which
    ''' GetJournalAmount groups by.
    ''' </summary>
    Private HeaderIndex As Integer = 0

    ''' <summary>
    ''' Holds the last of records 1, 11, 61 or 75 seen, plus counts of receipt heads (1) and ends
    ''' (11) since the last 61/75. These are read only by the structure checks in HandleJnlRecords.
    ''' </summary>
    Private LastRecordNoForReceiptCheck = 0
    Private RecordCountHeadForReceiptCheck = 0
    Private RecordCountEndForReceiptCheck = 0

    ''' <summary>
    ''' Error text, stack traces and warnings only grow by appending over the whole run; this class
    ''' never clears them.
    ''' </summary>
    Private m_ErrText As String
    Public ReadOnly Property ErrText As String
        Get
            Return m_ErrText
        End Get
    End Property
    Private m_WarningText As String
    Public ReadOnly Property WarningText As String
        Get
            Return m_WarningText
        End Get
    End Property

    Private m_StackTraceText As String
    Public ReadOnly Property StackTraceText As String
        Get
            Return m_StackTraceText
        End Get
    End Property

    Private m_ErrOccurred As Boolean
    Public ReadOnly Property ErrOccurred As Boolean
        Get
            Return m_ErrOccurred
        End Get
    End Property

    ''' <summary>
    ''' Identifiers ('record no-field 1 value') of errors already written to ErrText, so each kind
    ''' is reported only once.
    ''' </summary>
    Private m_ErrList As New List(Of String)
    ''' <summary>
    ''' Captions of the JournalTable columns in creation order, filled by InitJournalTable.
    ''' </summary>
    Private m_ViewCols As New List(Of String)
    Public ReadOnly Property ViewCols As List(Of String)
        Get
            Return m_ViewCols
        End Get
    End Property

    ''' <summary>
    ''' Set when a header carries the merged-file marker, and stays True for the rest of the run.
    ''' </summary>
    Private m_FileMerged As Boolean = False
    Public ReadOnly Property FileMerged As Boolean
        Get
            Return m_FileMerged
        End Get
    End Property

    ''' <summary>
    ''' These options are read once when the instance is created, so later changes to the settings
    ''' do not affect it.
    ''' </summary>
    Private myCreateSqLiteDb = My.Settings.frmOptionsCreateSqLiteDb
    Private myIndexFileForComplexSearch = My.Settings.frmOptionsIndexFileForComplexSearch
    Private myUserDefinedColumnRecord = My.Settings.frmOptionsUserDefinedColumnRecord
    Private myUserDefinedColumnField = My.Settings.frmOptionsUserDefinedColumnField
    Private myUserDefinedColumnValue = My.Settings.frmOptionsUserDefinedColumnValue

    ''' <summary>
    ''' Entry point for one source line: report 0 is a header, report 10 a data line, and any other
    ''' report number is ignored. Lines must arrive in file order, because a record is the run of
    ''' consecutive lines that share one running number.
    ''' </summary>
    Public Sub HandleJournalLine(ByVal Line As String, ByVal LineNo As Integer, ByVal ReportNo As Integer)

        Select Case ReportNo
            Case 0
                AddHeader(Line, LineNo)
            Case 10
                SplitJournalLine(Line, LineNo)
        End Select

    End Sub

    ''' <summary>
    ''' Applies the record still held in DicJnlRecords and then empties it. With ResetLastValues
    ''' set, the next data line with a nonzero running number counts as a new record; its flush of
    ''' the then-empty dictionary writes nothing. LastRecordLineNo and HeaderIndex are not reset.
    ''' </summary>
    Public Sub HandleLastJnlRecords(ByVal ResetLastValues As Boolean)

        HandleJnlRecords()
        DicJnlRecords.Clear()
        If ResetLastValues Then
            LastReportNo = 0
            LastRunningNo = 0
            LastRecordNo = 0
        End If

    End Sub

    ''' <summary>
    ''' Closes the last row's 'Line no end' and hands the SQL table to SQLite_Functions.WriteTable
    ''' as journal_plus. It does not apply the record still in DicJnlRecords, so
    ''' HandleLastJnlRecords must run first for that record and its end line to be included.
    ''' </summary>
    Public Sub SetEOF()

        With JournalTable
            Dim Ind As Integer = .Rows.Count - 1
            If Ind > -1 Then
                ' Only an empty end is filled. A header row already has its own line as its end
                ' and keeps it.
                If TypeOf .Rows(Ind).Item("Line no end") Is DBNull Then
                    .Rows(Ind)("Line no end") = LastRecordLineNo
                End If
            End If
        End With
        If myCreateSqLiteDb = True Then
            Dim SQLite_Functions = New SQLite_Functions
            SQLite_Functions.WriteTable("journal_plus", SQLTable)
        End If

    End Sub

    ''' <summary>
    ''' Adds a header row. HeaderIndex is raised first, so the new row and every row after it share
    ''' the new value.
    ''' </summary>
    Private Sub AddHeader(ByVal Line As String, ByVal LineNo As Integer)

        HeaderIndex += 1
        Dim HeaderData = New HeaderData
        HeaderData.SetHeader(Line)

        With JournalTable
            Dim LastIndex As Integer = .Rows.Count - 1
            ' The row before a later header ends at its last record line, as SetEOF ends the last row.
            If LastIndex > -1 AndAlso TypeOf .Rows(LastIndex)("Line no end") Is DBNull Then .Rows(LastIndex)("Line no end") = LastRecordLineNo

            Dim CurrentUniqueID = Guid.NewGuid()

            .Rows.Add()
            LastIndex += 1
            ' 'Index' is the 1-based row position. RawJournalTable entries and warning texts use
            ' the same numbering.
            .Rows(LastIndex)("Index") = LastIndex + 1
            .Rows(LastIndex)("Date/time") = HeaderData.Date_of_report_data & " " & HeaderData.Time_of_report_data
            .Rows(LastIndex)("ECR no") = HeaderData.ECR_number
            ' The merged-file marker is read from the header's ECR name. Such a row gets its own
            ' Receipt info text and sets FileMerged.
            If HeaderData.ECR_Name = "File merged by JIM" Then
                .Rows(LastIndex)("Receipt info") = "+++ FILE MERGED BY JIM +++"
                m_FileMerged = True
            Else
                .Rows(LastIndex)("Receipt info") = "+++ H E A D E R +++"
            End If
            .Rows(LastIndex)("Receipt type") = 0
            .Rows(LastIndex)("Record no") = 0
            .Rows(LastIndex)("Line no start") = LineNo
            ' Start and end are both this line, so code that later fills only empty ends leaves a
            ' header row untouched.
            .Rows(LastIndex)("Line no end") = LineNo
            .Rows(LastIndex)("Header Index") = HeaderIndex
            ' Header rows get a random GUID as Unique ID. Receipt rows instead combine start time,
            ' ECR no and transaction no.
            .Rows(LastIndex)("Unique ID") = CurrentUniqueID.ToString

        End With

    End Sub

    ''' <summary>
    ''' Parses one data line 'report,running,field,value' into DicJnlRecords. A line with fewer than
    ''' four comma parts returns False and stores nothing. A non-numeric report, running or field
    ''' part makes the conversions throw to the caller.
    ''' </summary>
    Private Function SplitJournalLine(ByVal Line As String, ByVal LineNo As Integer) As Boolean

        Dim String_Functions As New String_Functions
        ' A line with more than one apostrophe is passed through DecodeTxtString before it is
        ' split.
        If String_Functions.StringCount(Line, "'") > 1 Then
            Line = String_Functions.DecodeTxtString(Line)
        End If

        Dim Chunks = Line.Split(",")
        If Chunks.Length < 4 Then Return False

        ' Field numbers carry the record number in their thousands. For example, field 15002 gives
        ' RecordNo 15 (Fix of 15.002).
        Dim ReportNo As Integer = Chunks(0)
        Dim RunningNo As Integer = Chunks(1)
        Dim RecordNo As Integer = CInt(Fix(CDbl(Chunks(2)) / 1000))
        ' On a new running number, the previous record is applied before the Last values are
        ' overwritten, because HandleJnlRecords reads LastRecordNo and DicJnlRecords of that
        ' previous record. LastRunningNo starts at 0, so a first line whose running number is also
        ' 0 does not set LastRecordNo.
        If LastRunningNo <> RunningNo Then
            HandleLastJnlRecords(False)
            LastReportNo = ReportNo
            LastRunningNo = RunningNo
            LastRecordNo = RecordNo
        End If

        ' 100001 is added only when missing, so it keeps the record's first line number; 100002 is
        ' overwritten each time and ends as the last line. LineNo is stored as text.
        If DicJnlRecords.ContainsKey(100001) = False Then
            DicJnlRecords.Add(100001, LineNo)
        End If

        If DicJnlRecords.ContainsKey(100002) = False Then
            DicJnlRecords.Add(100002, LineNo)
        Else
            DicJnlRecords(100002) = LineNo
        End If

        Dim AddRecord As New Action(Of String, String)(
            Sub(Field, Value)
                ' Removes the record part to get the key: 15002 with RecordNo 15 gives 2. Extra
                ' fields on the same line use the RecordNo of the line's first field.
                Dim FieldInt = CDbl(Field) - RecordNo * 1000
                Dim CleanedValue = CleanJnlValue(Value)
                ' Dictionary.Add throws if a field number appears twice within one running number,
                ' and nothing catches that here.
                DicJnlRecords.Add(FieldInt, CleanedValue)
            End Sub
        )
        ' Several fields on one line are separated by ";". The first field's value ends at the
        ' first ";", and each further part is a "field,value" pair. A value keeps its own commas.
        If Chunks.Length > 4 Then
            ' Example: '10,7,15001,VA:3;15002,VA:12.50' splits into '10,7,15001,VA:3' and
            ' '15002,VA:12.50'. With RecordNo 15 this gives key 1 = '3' and key 2 = '12.50'.
            Dim SubChunks = Line.Split(";")
            AddRecord.Invoke(Chunks(2), SubChunks(0).Split(New Char() {","c}, 4)(3))
            For i As Integer = 1 To SubChunks.Length - 1
                Dim InnerChunks As String() = SubChunks(i).Split(New Char() {","c}, 2)
                AddRecord.Invoke(InnerChunks(0), InnerChunks(1))
            Next
        Else
            AddRecord.Invoke(Chunks(2), Chunks(3))
        End If

        Return True

    End Function

    ''' <summary>
    ''' Swaps '.' for ',' and converts with the current culture. Under a culture with ',' as decimal
    ''' separator, '12.50' becomes 12.5; under other cultures the result follows that culture's
    ''' rules.
    ''' </summary>
    Private Function StrToDec(Value As String) As Decimal
        Return CDec(Value.Replace(".", ","))
    End Function


    ''' <summary>
    ''' Removes the first DataTypes prefix the value starts with, so 'VA:12.50' gives '12.50'. A
    ''' value shorter than three characters, or one with no known prefix, is returned unchanged.
    ''' </summary>
    Private Function CleanJnlValue(ByVal Value As String) As String

        If Value.Length < 3 Then Return Value

        For Each item In DataTypes
            If Left(Value, item.Length) = item Then
                If item = "TX:" Then item = item.Replace("'", "")
                Value = Value.Substring(item.Length)
                Exit For
            End If
        Next
        Return Value

    End Function

    ''' <summary>
    ''' Returns one total per header block, summing Payment minus Change over Receipt, Invoice and
    ''' Split rows. Example: Header Index values 1, 1, 2 give two entries. An empty table gives a
    ''' single 0.
    ''' </summary>
    Public Function GetJournalAmount() As List(Of Decimal)

        ' LastIndex 0 means no block has started yet, so the first row only opens a block and adds
        ' nothing to the list.
        Dim LastIndex As Integer = 0
        Dim NewIndex As Integer = 0

        Dim Betrag As Decimal = 0
        Dim Umsatz As Decimal = 0
        Dim Wechsel As Decimal = 0
        Dim AmountList As New List(Of Decimal)

        Try

            With JournalTable
                For idx As Integer = 0 To .Rows.Count - 1

                    NewIndex = CInt(.Rows(idx)("Header Index"))

                    If NewIndex <> LastIndex Then

                        ' New record - save result of last record
                        If LastIndex <> 0 Then
                            AmountList.Add(Betrag)
                            Betrag = 0
                        End If
                        LastIndex = NewIndex

                    End If

                    If .Rows(idx)("Receipt info") Is DBNull.Value Then Continue For
                    If .Rows(idx)("Receipt info") <> "Receipt" And .Rows(idx)("Receipt info") <> "Invoice" And .Rows(idx)("Receipt info") <> "Split" Then Continue For

                    ' A missing Payment or Change counts as 0. For example, Payment 20.00 with
                    ' Change 5.00 adds 15.00 to the block.
                    If TypeOf .Rows(idx)("Payment") Is DBNull Then Umsatz = 0 Else Umsatz = CDec(.Rows(idx)("Payment"))
                    If TypeOf .Rows(idx)("Change") Is DBNull Then Wechsel = 0 Else Wechsel = CDec(.Rows(idx)("Change"))
                    Betrag += Umsatz - Wechsel

                Next
            End With

            ' Add last record
            AmountList.Add(Betrag)

            Return AmountList

        Catch ex As Exception

            ' Any failure, such as a DBNull Header Index that CInt cannot convert, returns an
            ' empty list rather than the totals gathered so far.
            Return New List(Of Decimal)

        End Try

    End Function

    ''' <summary>
    ''' Applies one collected record (LastRecordNo, DicJnlRecords) to JournalTable. Most record
    ''' numbers fill or add to columns of the last row; 61 and 75 first close that row and add a new
    ''' one. Exceptions are caught and written to ErrText and StackTraceText, so a bad record does
    ''' not stop the run. With an empty dictionary and LastRecordNo 0, as on the first flush, no
    ''' case matches and nothing is written.
    ''' </summary>
    Private Sub HandleJnlRecords()

        ' The target row is the last row. With an empty table RowIndex is -1, and any write goes
        ' to the Catch.
        Dim RowIndex As Integer = JournalTable.Rows.Count - 1

        ' Copies a field into the named column only when the field is present, so a missing field
        ' leaves the column as it was. The jnlInfo maps pair field numbers with column names.
        Dim SetValueInRecord As Action(Of Integer, String) = Sub(FieldNo, ColumnName)
                                                                 If DicJnlRecords.ContainsKey(FieldNo) Then
                                                                     JournalTable.Rows(RowIndex)(ColumnName) = DicJnlRecords(FieldNo)
                                                                 End If
                                                             End Sub

        Try

            ' These record numbers write themselves into 'Record no' of the current row; record 75
            ' does so in its own case below.
            Select Case LastRecordNo
                Case 1, 36, 43, 50, 81, 92, 93, 114
                    JournalTable.Rows(RowIndex)("Record no") = LastRecordNo
            End Select

            ' These are the record numbers that AddRecToSQLTable handles.
            Select Case LastRecordNo
                Case 1, 3, 5, 6, 7, 8, 11
                    If myCreateSqLiteDb = True Then
                        Call AddRecToSQLTable()
                    End If
            End Select

            ' Add all lines to RawJournalTable for index file
            If myIndexFileForComplexSearch = True Then
                ' This runs before the Select below, so the fields of records 61 and 75 are tagged
                ' with the row that was last before their new row is added. idx equals that row's
                ' 'Index' value.
                With RawJournalTable
                    For Each item In DicJnlRecords
                        Select Case item.Key
                            ' Skip file internal lines
                            Case 901, 100001, 100002
                                Continue For
                        End Select
                        Dim NewRow = New RawJournalRow
                        NewRow.idx = RowIndex + 1
                        NewRow.rec_no = LastRecordNo
                        NewRow.field_no = item.Key
                        NewRow.value = item.Value
                        .Add(NewRow)
                    Next
                End With
            End If

            Select Case LastRecordNo

                Case 1  ' Receipt start

                    ' Check record count
                    Select Case LastRecordNoForReceiptCheck
                        Case 0, 61
                            ' OK
                        Case Else
                            JournalTable.Rows(RowIndex)("Risk") = "X"
                            m_WarningText += "Structure error at idx " & RowIndex + 1 & vbNewLine
                    End Select
                    ' Only records 1, 11, 61 and 75 write LastRecordNoForReceiptCheck, so the
                    ' checks accept the order 61 (or 75), 1, 11, 61. A 1 is accepted only at the
                    ' start or after 61/75, and an 11 only at the start or after a 1. Example: 61,
                    ' 1, 11, 1 marks the second 1 as Risk.
                    LastRecordNoForReceiptCheck = LastRecordNo
                    RecordCountHeadForReceiptCheck += 1

                    ' Set receipt fields
                    For Each item In jnlInfo.Receipt
                        SetValueInRecord(item.Key, item.Value)
                    Next

                    'Prepare data for sql table
                    If DicJnlRecords.ContainsKey(6) = False Then
                        Throw New Exception("Head of receipt/invoice - Missing Receipt type!")
                    Else
                        If DicJnlRecords.ContainsKey(3) = False Then
                            Throw New Exception("Head of receipt/invoice - Missing Date/Time!")
                        Else

                            ' Receipt info
                            Select Case DicJnlRecords(6)
                                Case Else
                                    ' just fill ...
                                    JournalTable.Rows(RowIndex)("Receipt info") = jnlInfo.ReceiptTypes(DicJnlRecords(6))
                            End Select

                            ' StartDateTime
                            JournalTable.Rows(RowIndex)("Start") = DateTime.Parse(DicJnlRecords(3).Replace("/", " "))

                            ' Training
                            If DicJnlRecords.ContainsKey(13) Then
                                ' Any field 13 marks the receipt as training, whatever its value.
                                JournalTable.Rows(RowIndex)("Training") = "X"
                                m_WarningText += "Training mark at idx " & RowIndex + 1 & vbNewLine
                            End If

                            ' Receipt subtype
                            If DicJnlRecords.ContainsKey(20) Then
                                ' Field 20 is the receipt subtype. 'Additional data 1' then gets
                                ' MessageNo as it stands after the BonInfo call.
                                JournalTable.Rows(RowIndex)("Receipt subtype") = DicJnlRecords(20)
                                Dim JournalDetailsReceiptSubtype = New JournalDetailsReceiptSubtype
                                Dim ReceiptType As Double = Val(DicJnlRecords(6))
                                Dim MessageNo As String = "20"
                                Dim Message As String = DicJnlRecords(20)

                                JournalDetailsReceiptSubtype.BonInfo(ReceiptType, MessageNo, Message)

                                JournalTable.Rows(RowIndex)("Additional data 1") = MessageNo

                            End If

                        End If
                    End If

                Case 9  ' Sum and subseq. cal on receipt total

                    ' Field 2 tells what the amount in field 1 is: 1 gives Receipt sum, 6 gives GC
                    ' total, 17 gives Amount pure sales. Other codes are ignored, and both fields
                    ' must be present.
                    If DicJnlRecords.ContainsKey(1) And DicJnlRecords.ContainsKey(2) Then

                        ' Total sum
                        If DicJnlRecords(2) = "1" Then
                            JournalTable.Rows(RowIndex)("Receipt sum") = StrToDec(DicJnlRecords(1))
                        End If

                        ' Grand total
                        If DicJnlRecords(2) = "6" Then
                            JournalTable.Rows(RowIndex)("GC total") = StrToDec(DicJnlRecords(1))
                        End If

                        ' Total sum amount after discount (in AT used for income statistic)
                        If DicJnlRecords(2) = "17" Then
                            JournalTable.Rows(RowIndex)("Amount pure sales") = StrToDec(DicJnlRecords(1))
                        End If

                    End If

                Case 11 ' Receipt end

                    ' Check record count
                    Select Case LastRecordNoForReceiptCheck
                        Case 0, 1
                            ' OK
                        Case Else
                            JournalTable.Rows(RowIndex)("Risk") = "X"
                            m_WarningText += "Structure error at idx " & RowIndex + 1 & vbNewLine
                    End Select
                    LastRecordNoForReceiptCheck = LastRecordNo
                    ' Field 3 is read without a presence check. A missing end time throws into the
                    ' Catch after the counts above are already updated.
                    RecordCountEndForReceiptCheck += 1

                    ' Set EndDateTime
                    JournalTable.Rows(RowIndex)("End") = DateTime.Parse(DicJnlRecords(3).Replace("/", " "))

                    ' ReceiptNumber
                    If DicJnlRecords.ContainsKey(4) Then
                        JournalTable.Rows(RowIndex)("Receipt number") = DicJnlRecords(4)
                    End If

                Case 12 ' Subtotal

                    ' This Return still runs the Finally, so the end line is recorded, but the
                    ' user-defined column below is skipped.
                    If DicJnlRecords.ContainsKey(1) = False Then Return

                    ' Field 5 '1' makes the amount negative; '2' and other values leave it
                    ' positive.
                    Dim Minus As Boolean = False
                    If DicJnlRecords.ContainsKey(5) Then
                        Select Case DicJnlRecords(5)
                            Case "1"
                                Minus = True
                            Case "2"
                        End Select
                    End If

                    ' Only subtotal kind 1 is added into 'Taxable amount', and several subtotal
                    ' records on one row add up. Example: 10.00, then 2.50 with field 5 '1', gives
                    ' 7.50.
                    Select Case DicJnlRecords(1)
                        Case "1"
                            If DicJnlRecords.ContainsKey(2) Then
                                Dim Value As Decimal = StrToDec(DicJnlRecords(2))
                                If Minus Then Value = Value * -1
                                If TypeOf JournalTable.Rows(RowIndex)("Taxable amount") Is DBNull Then
                                    JournalTable.Rows(RowIndex)("Taxable amount") = Value
                                Else
                                    Dim Subtotal As Decimal = JournalTable.Rows(RowIndex)("Taxable amount")
                                    JournalTable.Rows(RowIndex)("Taxable amount") = Subtotal + Value
                                End If
                            End If
                    End Select

                Case 15 ' Payment

                    If DicJnlRecords.ContainsKey(1) Then

                        ' Several payments on one row join their media numbers with ', ' and sum
                        ' their amounts. Example: media 1 paying 10.00 and media 3 paying 5.00
                        ' give '1, 3' and 15.00.
                        If TypeOf JournalTable.Rows(RowIndex)("Media no") Is DBNull = False Then
                            JournalTable.Rows(RowIndex)("Media no") = JournalTable.Rows(RowIndex)("Media no") & ", " & DicJnlRecords(1)
                        Else
                            JournalTable.Rows(RowIndex)("Media no") = DicJnlRecords(1)
                        End If

                    End If

                    If DicJnlRecords.ContainsKey(2) Then

                        ' Betrag starts at 0 when the row has no payment yet.
                        Dim Betrag As Decimal

                        If TypeOf JournalTable.Rows(RowIndex)("Payment") Is DBNull = False Then
                            Betrag = JournalTable.Rows(RowIndex)("Payment")
                        End If

                        Dim Wert As Decimal = StrToDec(DicJnlRecords(2))
                        Dim Summe As Decimal = Betrag + Wert

                        JournalTable.Rows(RowIndex)("Payment") = Summe

                    End If

                Case 16 ' Change

                    If DicJnlRecords.ContainsKey(2) Then
                        ' Change is overwritten, not summed, so a row keeps only its last change
                        ' record.
                        JournalTable.Rows(RowIndex)("Change") = StrToDec(DicJnlRecords(2))
                    End If

                Case 18 ' Receipt info

                    ' Field 1 is read without a presence check, so a missing field 1 throws into
                    ' the Catch.
                    JournalTable.Rows(RowIndex)("Additional data 1") = jnlInfo.InfoReceiptTypes(DicJnlRecords(1))

                Case 36 ' General event add. receipt list

                    For Each item In jnlInfo.EcrInfo1
                        SetValueInRecord(item.Key, item.Value)
                    Next

                    ' Field 1 selects the event type; the text is converted to a number to compare
                    ' with the numeric cases below. Several branches read field 5 without checking
                    ' that it exists, so a missing field 5 throws into the Catch.
                    JournalTable.Rows(RowIndex)("Receipt info") = jnlInfo.EcrInfoTypes1(DicJnlRecords(1))

                    Select Case DicJnlRecords(1)
                        Case 1, 2, 8, 9, 10, 11, 36, 37, 38
                            ' A known code in field 5 is shown as text from the lookup table; an
                            ' unknown one is shown as the raw code.
                            If jnlInfo.EcrInfoReports.ContainsKey(DicJnlRecords(5)) Then
                                JournalTable.Rows(RowIndex)("Additional data 1") = jnlInfo.EcrInfoReports(DicJnlRecords(5))
                            Else
                                JournalTable.Rows(RowIndex)("Additional data 1") = DicJnlRecords(5)
                            End If
                            If DicJnlRecords.ContainsKey(6) Then
                                JournalTable.Rows(RowIndex)("Additional data 2") = "Report level: " & DicJnlRecords(6)
                            End If
                        Case 3, 22, 23
                            If jnlInfo.EcrInfoProgramming.ContainsKey(DicJnlRecords(5)) Then
                                JournalTable.Rows(RowIndex)("Additional data 1") = jnlInfo.EcrInfoProgramming(DicJnlRecords(5))
                            Else
                                JournalTable.Rows(RowIndex)("Additional data 1") = DicJnlRecords(5)
                            End If
                            If DicJnlRecords.ContainsKey(5) Then
                                ' Field 5 code 80 in these programming events marks the row as
                                ' Risk.
                                If CDbl(DicJnlRecords(5)) = 80 Then
                                    JournalTable.Rows(RowIndex)("Risk") = "X"
                                    m_WarningText += "Risk mark at idx " & RowIndex + 1 & vbNewLine
                                End If
                            End If
                        Case 16, 17, 39, 40, 48, 51, 52, 64, 81, 100, 123, 161
                            If jnlInfo.EcrInfoTables.ContainsKey(DicJnlRecords(5)) Then
                                JournalTable.Rows(RowIndex)("Additional data 1") = jnlInfo.EcrInfoTables(DicJnlRecords(5))
                            Else
                                JournalTable.Rows(RowIndex)("Additional data 1") = DicJnlRecords(5)
                            End If
                            ' For codes 16, 39, 40 and 64 a label precedes field 6. For the other
                            ' codes of this branch, field 6 is appended without one.
                            If DicJnlRecords.ContainsKey(6) Then
                                Select Case DicJnlRecords(1)
                                    Case 1, 2, 10, 11, 64 ' table no / sender level
                                        JournalTable.Rows(RowIndex)("Additional data 2") = "Level: "
                                    Case 16 ' sender
                                        JournalTable.Rows(RowIndex)("Additional data 2") = "Sending address: "
                                    Case 35 'hardware type
                                        JournalTable.Rows(RowIndex)("Additional data 2") = "Hardware type: "
                                    Case 36, 37, 38 'report level
                                        JournalTable.Rows(RowIndex)("Additional data 2") = "Report level: "
                                    Case 39, 40 'memory type
                                        JournalTable.Rows(RowIndex)("Additional data 2") = "Memory type: "
                                End Select
                                JournalTable.Rows(RowIndex)("Additional data 2") &= DicJnlRecords(6)
                            End If
                        Case 24
                            If DicJnlRecords.ContainsKey(5) Then
                                ' Codes 1, 2 and 4 mark Risk; 3, 5 and 6 are only described. The
                                ' words are joined with non-breaking spaces (ChrW(160)).
                                Select Case DicJnlRecords(5)
                                    Case 1
                                        JournalTable.Rows(RowIndex)("Additional data 1") = "Clear" & ChrW(160) & "memory"
                                        JournalTable.Rows(RowIndex)("Risk") = "X"
                                        m_WarningText += "Risk mark at idx " & RowIndex + 1 & vbNewLine
                                    Case 2
                                        JournalTable.Rows(RowIndex)("Additional data 1") = "Delete" & ChrW(160) & "invalid" & ChrW(160) & "data"
                                        JournalTable.Rows(RowIndex)("Risk") = "X"
                                        m_WarningText += "Risk mark at idx " & RowIndex + 1 & vbNewLine
                                    Case 3
                                        JournalTable.Rows(RowIndex)("Additional data 1") = "Ignore" & ChrW(160) & "mem." & ChrW(160) & "lock"
                                    Case 4
                                        JournalTable.Rows(RowIndex)("Additional data 1") = "Delete" & ChrW(160) & "hold" & ChrW(160) & "buffers"
                                        JournalTable.Rows(RowIndex)("Risk") = "X"
                                        m_WarningText += "Risk mark at idx " & RowIndex + 1 & vbNewLine
                                    Case 5
                                        JournalTable.Rows(RowIndex)("Additional data 1") = "Load" & ChrW(160) & "st." & ChrW(160) & "keyboard"
                                    Case 6
                                        JournalTable.Rows(RowIndex)("Additional data 1") = "Load" & ChrW(160) & "st." & ChrW(160) & "HW" & ChrW(160) & "parameters"
                                    Case Else
                                        JournalTable.Rows(RowIndex)("Additional data 1") = DicJnlRecords(5)
                                End Select
                            End If
                        Case 28
                            If jnlInfo.EcrInfoRegistrationError.ContainsKey(DicJnlRecords(5)) Then
                                JournalTable.Rows(RowIndex)("Additional data 1") = jnlInfo.EcrInfoRegistrationError(DicJnlRecords(5))
                            Else
                                JournalTable.Rows(RowIndex)("Additional data 1") = DicJnlRecords(5)
                            End If
                            If DicJnlRecords.ContainsKey(6) Then
                                JournalTable.Rows(RowIndex)("Additional data 2") = "No. of network error: " & DicJnlRecords(6)
                            End If
                        Case 29
                            If jnlInfo.EcrInfoGeneralError.ContainsKey(DicJnlRecords(5)) Then
                                JournalTable.Rows(RowIndex)("Additional data 1") = jnlInfo.EcrInfoGeneralError(DicJnlRecords(5))
                            Else
                                JournalTable.Rows(RowIndex)("Additional data 1") = DicJnlRecords(5)
                            End If
                            If DicJnlRecords.ContainsKey(6) Then
                                JournalTable.Rows(RowIndex)("Additional data 2") = DicJnlRecords(6)
                            End If
                        Case 84
                            ' Codes 84 and 120 always mark Risk, and 84 is reported as a script
                            ' crash.
                            JournalTable.Rows(RowIndex)("Risk") = "X"
                            m_WarningText += "Script crash at idx " & RowIndex + 1 & vbNewLine
                        Case 120
                            JournalTable.Rows(RowIndex)("Risk") = "X"
                            m_WarningText += "Risk mark at idx " & RowIndex + 1 & vbNewLine
                    End Select

                Case 43 ' General event add. receipt list

                    ' Records 43, 50, 81, 92, 93 and 114 follow one pattern: copy the mapped
                    ' fields, then set Receipt info from a type table keyed by field 1. Field 1 is
                    ' read without a presence check.
                    For Each item In jnlInfo.EcrInfo2
                        SetValueInRecord(item.Key, item.Value)
                    Next

                    JournalTable.Rows(RowIndex)("Receipt info") = jnlInfo.EcrInfoTypes2(DicJnlRecords(1))

                Case 26, 46 ' Receipt commentary

                    If DicJnlRecords.ContainsKey(1) Then
                        ' Comment text from records 26 and 46 is appended with apostrophes
                        ' removed, so several comment records build one text.
                        JournalTable.Rows(RowIndex)("Additional text") = JournalTable.Rows(RowIndex)("Additional text") & DicJnlRecords(1).Replace("'", "")
                    End If

                Case 50  ' General event no add. receipt list

                    For Each item In jnlInfo.EcrInfo3
                        SetValueInRecord(item.Key, item.Value)
                    Next

                    JournalTable.Rows(RowIndex)("Receipt info") = jnlInfo.EcrInfoTypes3(DicJnlRecords(1))

                Case 61, 75 ' Receipt start/end

                    ' Check record count
                    Select Case LastRecordNoForReceiptCheck
                        Case 0, 11, 26, 46, 36, 43, 50, 81, 92, 93, 114 ' general events and PW
                            ' OK
                        Case Else
                            JournalTable.Rows(RowIndex)("Risk") = "X"
                            m_WarningText += "Structure error at idx " & RowIndex + 1 & vbNewLine
                    End Select
                    ' Heads and ends since the last 61/75 must balance; for example, two 1 records
                    ' and one 11 mark Risk. Both counts then restart at 0.
                    If RecordCountHeadForReceiptCheck <> RecordCountEndForReceiptCheck Then
                        JournalTable.Rows(RowIndex)("Risk") = "X"
                        m_WarningText += "Structure error at idx " & RowIndex + 1 & vbNewLine
                    End If
                    LastRecordNoForReceiptCheck = LastRecordNo
                    RecordCountHeadForReceiptCheck = 0
                    RecordCountEndForReceiptCheck = 0

                    ' The new row is added while RowIndex still points at the old row. The old
                    ' row's empty end becomes LastRecordLineNo, the last line of the record before
                    ' this one, since the Finally has not yet run for this record.
                    JournalTable.Rows.Add()
                    If LastRecordLineNo <> 0 Then
                        If TypeOf JournalTable.Rows(RowIndex)("Line no end") Is DBNull Then
                            JournalTable.Rows(RowIndex)("Line no end") = LastRecordLineNo
                        End If
                    End If
                    ' From here on RowIndex is the new row, and that also holds for the
                    ' user-defined column after this Select.
                    RowIndex += 1
                    ' The '/' characters in field 1 become spaces before parsing with the current
                    ' culture. A missing field 1, 2 or 3 throws into the Catch after the new row
                    ' has already been added.
                    Dim StartDateTime As DateTime = DateTime.Parse(DicJnlRecords(1).Replace("/", " "))

                    JournalTable.Rows(RowIndex)("Index") = RowIndex + 1
                    JournalTable.Rows(RowIndex)("Date/time") = StartDateTime
                    JournalTable.Rows(RowIndex)("Transaction no") = DicJnlRecords(2)
                    JournalTable.Rows(RowIndex)("ECR no") = DicJnlRecords(3)
                    ' The new row starts at this record's first line. Its end stays empty until
                    ' the next header, the next 61/75 record or SetEOF fills it.
                    JournalTable.Rows(RowIndex)("Line no start") = DicJnlRecords(100001)
                    JournalTable.Rows(RowIndex)("Header Index") = HeaderIndex
                    JournalTable.Rows(RowIndex)("Unique ID") = StartDateTime & " - " & DicJnlRecords(3) & " - " & DicJnlRecords(2)

                    ' Record 75 starts a row the same way as 61, but also marks a journal overflow
                    ' as Risk.
                    If LastRecordNo = 75 Then   ' Journal overflow
                        JournalTable.Rows(RowIndex)("Record no") = LastRecordNo
                        JournalTable.Rows(RowIndex)("Receipt info") = "Journal overflow"
                        JournalTable.Rows(RowIndex)("Risk") = "X"
                        m_WarningText += "Journal overflow at idx " & RowIndex + 1 & vbNewLine
                    End If

                Case 66 ' Giftcard transfer

                    If DicJnlRecords.ContainsKey(1) Then
                        JournalTable.Rows(RowIndex)("GC source") = DicJnlRecords(1)
                    End If
                    If DicJnlRecords.ContainsKey(2) Then
                        JournalTable.Rows(RowIndex)("GC target") = DicJnlRecords(2)
                    End If

                Case 81 ' Password

                    For Each item In jnlInfo.EcrInfo4
                        SetValueInRecord(item.Key, item.Value)
                    Next

                    JournalTable.Rows(RowIndex)("Receipt info") = jnlInfo.EcrInfoTypes4(DicJnlRecords(1))
                    ' Password event type '65' marks Risk.
                    If DicJnlRecords(1) = "65" Then
                        JournalTable.Rows(RowIndex)("Risk") = "X"
                        m_WarningText += "Risk mark at idx " & RowIndex + 1 & vbNewLine
                    End If

                Case 82

                    If DicJnlRecords.ContainsKey(2) Then
                        ' Field 2 is appended to 'Additional data 2' of the current row.
                        JournalTable.Rows(RowIndex)("Additional data 2") = JournalTable.Rows(RowIndex)("Additional data 2") & DicJnlRecords(2)
                    End If

                Case 92 ' horizontal bar code

                    For Each item In jnlInfo.EcrInfo5
                        SetValueInRecord(item.Key, item.Value)
                    Next
                    JournalTable.Rows(RowIndex)("Receipt info") = jnlInfo.EcrInfoTypes5(DicJnlRecords(1))

                Case 93 ' vertical bar code

                    For Each item In jnlInfo.EcrInfo6
                        SetValueInRecord(item.Key, item.Value)
                    Next
                    JournalTable.Rows(RowIndex)("Receipt info") = jnlInfo.EcrInfoTypes6(DicJnlRecords(1))

                Case 114 ' generic bar code

                    For Each item In jnlInfo.EcrInfo7
                        SetValueInRecord(item.Key, item.Value)
                    Next
                    JournalTable.Rows(RowIndex)("Receipt info") = jnlInfo.EcrInfoTypes7(DicJnlRecords(1))

                Case 122 ' gift card UUID

                    If DicJnlRecords.ContainsKey(1) Then
                        JournalTable.Rows(RowIndex)("GC UUId") = DicJnlRecords(1)
                    End If

            End Select

            ' A user-chosen record and field fill the user-defined column. It is created as 'User
            ' defined', and column lookup by name ignores case when only one column matches, so
            ' 'User Defined' finds it. Mode 0 fills only an empty cell, 1 overwrites, 2 sums
            ' decimals (1.50 then 2.00 give 3.50), 3 appends text and 4 writes 'X'.
            If myUserDefinedColumnRecord <> 0 Then
                If myUserDefinedColumnRecord = LastRecordNo Then
                    If DicJnlRecords.ContainsKey(myUserDefinedColumnField) Then
                        Select Case myUserDefinedColumnValue
                            Case 0
                                ' Text overwrite
                                If TypeOf JournalTable.Rows(RowIndex)("User Defined") Is DBNull Then
                                    JournalTable.Rows(RowIndex)("User Defined") = DicJnlRecords(myUserDefinedColumnField)
                                End If
                            Case 1
                                ' Text always overwrite
                                JournalTable.Rows(RowIndex)("User Defined") = DicJnlRecords(myUserDefinedColumnField)
                            Case 2
                                ' Decimal addition
                                Dim Betrag As Decimal
                                If TypeOf JournalTable.Rows(RowIndex)("User Defined") Is DBNull = False Then
                                    Betrag = JournalTable.Rows(RowIndex)("User Defined")
                                End If
                                Dim Wert As Decimal = StrToDec(DicJnlRecords(myUserDefinedColumnField))
                                Dim Summe As Decimal = Betrag + Wert
                                JournalTable.Rows(RowIndex)("User Defined") = Summe
                            Case 3
                                ' Text adding (value to existing one)
                                JournalTable.Rows(RowIndex)("User Defined") = JournalTable.Rows(RowIndex)("User Defined") & DicJnlRecords(myUserDefinedColumnField)
                            Case 4
                                ' Text constant as 'X'
                                JournalTable.Rows(RowIndex)("User Defined") = "X"
                        End Select
                    End If
                End If
            End If

        Catch ex As Exception

            ' Each failure adds its stack trace. ErrText gets a message and a dump of the fields
            ' only for the first failure per identifier.
            Dim Trace As New StackTrace(ex, True)

            m_StackTraceText += Trace.ToString & vbNewLine

            ' The identifier is the record no plus field 1: '36-24' for record 36 with field 1
            ' '24', or '11-' when field 1 is missing. ErrOccurred is set for every failure.
            Dim ErrIdent As String = LastRecordNo & "-"
            If DicJnlRecords.ContainsKey(1) Then ErrIdent &= DicJnlRecords(1)
            If m_ErrList.Contains(ErrIdent) = False Then
                m_ErrList.Add(ErrIdent)
                m_ErrText += ex.Message & vbNewLine
                m_ErrText += "RecNo = " & LastRecordNo & vbNewLine
                For Each item As KeyValuePair(Of Integer, String) In DicJnlRecords
                    m_ErrText += item.Key & " = " & item.Value & vbNewLine
                Next
            End If
            m_ErrOccurred = True

        Finally

            ' This runs after success, after an error and after the early Return alike, so
            ' LastRecordLineNo follows each record that had lines.
            If DicJnlRecords.ContainsKey(100002) Then
                LastRecordLineNo = DicJnlRecords(100002)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Appends one SQL row for records 1, 3, 5-8 and 11, in the column order of InitSQLTable.
    ''' Records 1 and 11 refresh the remembered receipt type (field 6) and number (field 4), default
    ''' both to 0, and write 0 in the three item columns. Item records take fields 1-3, with '' for
    ''' any missing one, plus the remembered receipt values.
    ''' </summary>
    Private Sub AddRecToSQLTable()

        With SQLTable
            Select Case LastRecordNo
                Case 1  ' Receipt start
                    ' Assigning a text field to these Integer fields converts it; non-numeric text
                    ' throws into the Catch of HandleJnlRecords.
                    SQLReceiptNumber = 0
                    SQLReceiptType = 0
                    If DicJnlRecords.ContainsKey(4) Then
                        SQLReceiptNumber = DicJnlRecords(4)
                    End If
                    If DicJnlRecords.ContainsKey(6) Then
                        SQLReceiptType = DicJnlRecords(6)
                    End If
                    .Rows.Add(LastRecordNo,
                              SQLReceiptType,
                              SQLReceiptNumber,
                              0,
                              0,
                              0)
                Case 3
                    Dim plu_number As String = ""
                    Dim plu_factor As String = ""
                    Dim plu_price As String = ""
                    If DicJnlRecords.ContainsKey(1) Then
                        plu_number = DicJnlRecords(1)
                    End If
                    If DicJnlRecords.ContainsKey(2) Then
                        plu_factor = DicJnlRecords(2)
                    End If
                    If DicJnlRecords.ContainsKey(3) Then
                        plu_price = DicJnlRecords(3)
                    End If
                    .Rows.Add(LastRecordNo,
                              SQLReceiptType,
                              SQLReceiptNumber,
                              plu_number,
                              plu_factor,
                              plu_price)
                Case 5, 6, 7, 8 ' Functions
                    Dim plu_number As String = ""
                    Dim plu_factor As String = ""
                    Dim plu_price As String = ""
                    If DicJnlRecords.ContainsKey(1) Then
                        plu_number = DicJnlRecords(1)
                    End If
                    If DicJnlRecords.ContainsKey(2) Then
                        plu_factor = DicJnlRecords(2)
                    End If
                    If DicJnlRecords.ContainsKey(3) Then
                        plu_price = DicJnlRecords(3)
                    End If
                    .Rows.Add(LastRecordNo,
                              SQLReceiptType,
                              SQLReceiptNumber,
                              plu_number,
                              plu_factor,
                              plu_price)

                ' Record 11 also refreshes the values, so items after a receipt end carry that
                ' end's type and number until the next record 1.
                Case 11  ' Receipt end
                    SQLReceiptNumber = 0
                    SQLReceiptType = 0
                    If DicJnlRecords.ContainsKey(4) Then
                        SQLReceiptNumber = DicJnlRecords(4)
                    End If
                    If DicJnlRecords.ContainsKey(6) Then
                        SQLReceiptType = DicJnlRecords(6)
                    End If
                    .Rows.Add(LastRecordNo,
                              SQLReceiptType,
                              SQLReceiptNumber,
                              0,
                              0,
                              0)
            End Select
        End With

    End Sub

    ''' <summary>
    ''' Creates typed columns. Text that cannot be converted to a column's Integer, Decimal or
    ''' DateTime type makes the DataRow setter throw, which HandleJnlRecords catches. 'Record no'
    ''' and 'Receipt type' are text columns, so numbers written there are stored as text.
    ''' </summary>
    Private Sub InitJournalTable()

        With JournalTable
            .Columns.Add("Index", GetType(Integer))
            .Columns.Add("Date/time", GetType(DateTime))
            .Columns.Add("ECR no", GetType(Integer))
            .Columns.Add("Receipt info", GetType(String))
            .Columns.Add("Receipt type", GetType(String))
            .Columns.Add("Receipt subtype", GetType(String))
            .Columns.Add("Additional data 1", GetType(String))
            .Columns.Add("Additional data 2", GetType(String))
            .Columns.Add("Additional text", GetType(String))
            .Columns.Add("Receipt number", GetType(String))
            .Columns.Add("Operator start", GetType(String))
            .Columns.Add("Operator end", GetType(String))
            .Columns.Add("Manager", GetType(String))
            .Columns.Add("GC no", GetType(String))
            .Columns.Add("GC source", GetType(String))
            .Columns.Add("GC target", GetType(String))
            .Columns.Add("GC UUId", GetType(String))
            .Columns.Add("Media no", GetType(String))
            .Columns.Add("Payment", GetType(Decimal))
            .Columns.Add("Change", GetType(Decimal))
            .Columns.Add("Amount pure sales", GetType(Decimal))
            .Columns.Add("Taxable amount", GetType(Decimal))
            .Columns.Add("Transaction no", GetType(String))
            .Columns.Add("Receipt sum", GetType(Decimal))
            .Columns.Add("GC total", GetType(Decimal))
            .Columns.Add("Start", GetType(DateTime))
            .Columns.Add("End", GetType(DateTime))
            .Columns.Add("Training", GetType(String))
            .Columns.Add("Risk", GetType(String))
            .Columns.Add("Record no", GetType(String))
            .Columns.Add("Line no start", GetType(Integer))
            .Columns.Add("Line no end", GetType(Integer))
            .Columns.Add("Header Index", GetType(Integer))
            .Columns.Add("Unique ID", GetType(String))
            .Columns.Add("User defined", GetType(String))
        End With
        ' Captions default to the column names, so ViewCols lists the names in this order.
        For Each col As DataColumn In JournalTable.Columns
            m_ViewCols.Add(col.Caption)
        Next

    End Sub

    ''' <summary>
    ''' Prepares the prefix list and both tables. The columns exist before any line is handled.
    ''' </summary>
    Public Sub New()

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
        DataTypes.Add("UDT:")
        DataTypes.Add("BIN:")
        DataTypes.Add("BS:")
        InitJournalTable()
        InitSQLTable()

    End Sub

    ''' <summary>
    ''' Every SQL column is text, so the numbers from AddRecToSQLTable are stored as strings.
    ''' </summary>
    Private Sub InitSQLTable()

        With SQLTable
            .Columns.Add("rec_no", GetType(String))
            .Columns.Add("receipt_type", GetType(String))
            .Columns.Add("receipt_number", GetType(String))
            .Columns.Add("plu_number", GetType(String))
            .Columns.Add("plu_factor", GetType(String))
            .Columns.Add("plu_price", GetType(String))
        End With

    End Sub

End Class
