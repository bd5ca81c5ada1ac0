' Turns comma-separated journal lines into field/value pairs grouped by running number, and writes
' each finished group into two five-column tables. SplitJournalLine collects the cleaned values of
' one running number in a dictionary keyed by field number. When a line with a different running
' number arrives, HandleLastJnlRecords writes that group as rows and ClearRecord resets the state.
' The raw table gets the stored values, and the evaluated table gets the strings as they stand
' after JournalDetailsEvaluation.Auswertung. The last group stays pending until
' HandleLastJnlRecords is called directly.
Imports System.Data.OleDb
Imports Newtonsoft.Json.Linq

Public Class JournalDetails 'Class for handling Journal-Details-Data
    ''' <summary>
    ''' Maps field number within the record to its cleaned value for the group being collected; Add
    ''' throws if the same field number appears twice in one group.
    ''' </summary>
    Private DicJnlRecords As New Dictionary(Of Integer, String)
    Private LastReportNo As Integer = 0
    ''' <summary>
    ''' Running number of the pending group; a line with a different number flushes it.
    ''' </summary>
    Private LastRunningNo As Integer = 0
    Private LastRecordNo As Integer = 0

    ''' <summary>
    ''' Value prefixes that CleanJnlValue strips, tried in the order added, first match only.
    ''' </summary>
    Private DataTypes As New List(Of String)

    ''' <summary>
    ''' Index holds the 1-based row position, blank separator rows included.
    ''' </summary>
    Public ReadOnly JournalDetailsEvaluated As New DataTable()
    Public ReadOnly JournalDetailsRaw As New DataTable()

    Sub New()
        'Datentypen für Analyse der Journaldaten
        DataTypes.Add("NR:") 'Line number?
        DataTypes.Add("VA:") 'Symbol für x-fache Multiplikation
        DataTypes.Add("DT:") 'Datum - Zeit

        DataTypes.Add("HX:") 'Hex-Daten
        DataTypes.Add("TX:") 'Text-Daten

        DataTypes.Add("CA:") 'Count Artikel?
        DataTypes.Add("CC:") 'Count Cassa?
        DataTypes.Add("TI:") 'Tischinfo?

        DataTypes.Add("DTH:") 'Datum ?
        DataTypes.Add("DTL:") 'Datum ?

        'User-Datum?
        DataTypes.Add("UDT:") '=? Datum-Übertragung Server?

        DataTypes.Add("BIN:") '00-FF
        DataTypes.Add("BS:") 'Eigentlich STP   -- (half)Byte-String?

        With JournalDetailsRaw
            .Columns.Add("Index", GetType(Int32))
            .Columns.Add("Data set", GetType(String))
            .Columns.Add("Record", GetType(String))
            .Columns.Add("Field", GetType(String))
            .Columns.Add("Value", GetType(String))
        End With

        With JournalDetailsEvaluated
            .Columns.Add("Index", GetType(Int32))
            .Columns.Add("Data set", GetType(String))
            .Columns.Add("Record", GetType(String))
            .Columns.Add("Field", GetType(String))
            .Columns.Add("Value", GetType(String))
        End With

    End Sub

    Public Function SplitJournalLine(Line As String) As Boolean
        'https://docs.microsoft.com/en-us/dotnet/visual-basic/developing-apps/programming/computer-resources/how-to-split-lines-of-text-with-specific-characters

        Dim Str_functions As New String_Functions
        If Str_functions.StringCount(Line, "'") > 1 Then
            Line = Str_functions.DecodeTxtString(Line)
        End If

        Dim Data() As String = Line.Split(",")

        If Data.Length < 4 Then
            Throw New Exception("Invalid data structure!")
        End If

        Dim ReportNo As Integer = CInt(Data(0))
        Dim RunningNo As Integer = CInt(Data(1))
        ' Data(2) packs record and field as record*1000+field: 12003 gives record 12 here and
        ' field 3 in the lambda below.
        Dim RecordNo As Integer = CInt(Fix(CDbl(Data(2)) / 1000))

        ' HandleLastJnlRecords resets the Last values to zero, so they are set again only after
        ' it.
        If LastRunningNo <> RunningNo Then
            'Clear Datasets from raw data and plausible data
            HandleLastJnlRecords()

            LastReportNo = ReportNo
            LastRunningNo = RunningNo
            LastRecordNo = RecordNo
        End If


        Dim Set_JnlRecord As New Action(Of String, String)(
            Sub(Field As String, Value As String)
                Dim FieldNo As Integer = CInt(CDbl(Field) - CDbl(RecordNo) * 1000)
                Dim CleanedValue As String = CleanJnlValue(Value)

                DicJnlRecords.Add(FieldNo, CleanedValue)
            End Sub
        )

        ' More than four parts means ";"-joined field,value pairs or a value with commas:
        ' "5,7,12001,TX:A;12002,VA:3" gives 1→"A", 2→"3".
        If Data.Length > 4 Then
            Dim SubData() As String = Line.Split(";")

            ' A value keeps its own commas: only the commas before it split the pair.
            Set_JnlRecord.Invoke(Data(2), SubData(0).Split(New Char() {","c}, 4)(3))

            For i As Integer = 1 To SubData.Length - 1
                ' A limit of 2 keeps any commas inside the value.
                Dim SubSetData() = SubData(i).Split(New Char() {","c}, 2)
                Set_JnlRecord.Invoke(SubSetData(0), SubSetData(1))
            Next


        Else

            Set_JnlRecord.Invoke(Data(2), Data(3))
        End If

        ' Reports success only; bad input throws from the length check or the numeric conversions.
        Return True
    End Function

    Private Function CleanJnlValue(Value As String) As String

        'Remove Data-Types
        If Value.Length < 3 Then Return Value
        ' A value of exactly "TX:" becomes an empty string.
        For Each type As String In DataTypes
            If Left(Value, type.Length) = type Then
                If type = "TX:" Then
                    Value = Value.Replace("'", "")
                End If
                Value = Value.Substring(type.Length)
                Exit For
            End If
        Next
        Return Value

    End Function

    Public Sub HandleLastJnlRecords()

        ' With nothing collected, no separator row is added.
        If DicJnlRecords.Count = 0 Then Return

        Dim JnlDetailsEvaluation As New JournalDetailsEvaluation

        Dim Last_RecordNo As String = ""
        Dim Last_Field As String = ""
        Dim Last_Value As String = ""

        With JournalDetailsRaw
            ' A blank row separates this group from the previous one and is skipped for the first
            ' group.
            If .Rows.Count > 0 Then .Rows.Add(.Rows.Count + 1, "", "", "", "")
        End With

        With JournalDetailsEvaluated
            If .Rows.Count > 0 Then .Rows.Add(.Rows.Count + 1, "", "", "", "")
        End With


        For Each JnlRecord In DicJnlRecords
            Last_RecordNo = LastRecordNo.ToString()
            Last_Field = JnlRecord.Key.ToString()
            Last_Value = JnlRecord.Value

            ' The evaluated row below uses these variables after this call, while the raw row uses
            ' the dictionary entry itself.
            JnlDetailsEvaluation.Auswertung(Last_RecordNo, Last_Field, Last_Value)

            With JournalDetailsRaw
                .Rows.Add(.Rows.Count + 1, LastRunningNo, LastRecordNo, JnlRecord.Key, JnlRecord.Value)
            End With

            With JournalDetailsEvaluated
                .Rows.Add(.Rows.Count + 1, LastRunningNo, Last_RecordNo, Last_Field, Last_Value)
            End With
        Next

        ' Resets the state so the next line starts a new group.
        ClearRecord()

    End Sub

    Private Sub ClearRecord()
        DicJnlRecords.Clear()
        LastReportNo = 0
        LastRunningNo = 0
        LastRecordNo = 0
    End Sub

End Class
