''' <summary>
''' Parses one header record, a line of comma-and-semicolon separated numbered fields, into named
''' text values and exposes each through a read-only property. SetHeader first calls DicInit to
''' reset the shared dictionary to a fixed set of keys with empty values. It then splits the line
''' into number/value pairs, collects them in a temporary dictionary, and copies the recognized
''' numbers onto their named keys. The properties only read that dictionary, so they throw
''' KeyNotFoundException until DicInit or SetHeader has run at least once after construction.
''' Unknown field numbers are dropped, and fields the line does not carry stay empty.
''' </summary>
Public Class HeaderData
    ''' <summary>
    ''' Maps field names to their text values; the keys are exactly the strings added in DicInit,
    ''' and lookups are case sensitive.
    ''' </summary>
    Private DicHeaderInfos As Dictionary(Of String, String)

    Public Sub New()

        ' The dictionary starts with no keys, so reading any property at this point throws
        ' KeyNotFoundException.
        Me.DicHeaderInfos = New Dictionary(Of String, String)

    End Sub
#Region "Property"
    ''' <summary>
    ''' Each getter indexes the dictionary by a literal key, and that literal must match the DicInit
    ''' spelling exactly or every read of the property throws.
    ''' </summary>
    Public ReadOnly Property Data_Interface() As String
        Get
            Return Me.DicHeaderInfos("Data Interface")
        End Get
    End Property

    Public ReadOnly Property Date_of_creation() As String
        Get
            Return Me.DicHeaderInfos("Date of creation")
        End Get
    End Property

    Public ReadOnly Property Time_of_creation() As String
        Get
            Return Me.DicHeaderInfos("Time of creation")
        End Get
    End Property

    Public ReadOnly Property Source_program_name() As String
        Get
            Return Me.DicHeaderInfos("Source program name")
        End Get
    End Property

    Public ReadOnly Property Source_program_version() As String
        Get
            Return Me.DicHeaderInfos("Source program version")
        End Get
    End Property

    Public ReadOnly Property ECR_number() As String
        Get
            Return Me.DicHeaderInfos("ECR number")
        End Get
    End Property

    Public ReadOnly Property ECR_Name() As String
        Get
            Return Me.DicHeaderInfos("ECR Name")
        End Get
    End Property

    Public ReadOnly Property ECR_inline_address() As String
        Get
            Return Me.DicHeaderInfos("ECR inline address")
        End Get
    End Property

    Public ReadOnly Property ECR_connection_string() As String
        Get
            Return Me.DicHeaderInfos("ECR connection string")
        End Get
    End Property

    Public ReadOnly Property Report_mode() As String
        Get
            Return Me.DicHeaderInfos("Report mode")
        End Get
    End Property

    Public ReadOnly Property Date_of_report_data() As String
        Get
            Return Me.DicHeaderInfos("Date of report data")
        End Get
    End Property

    Public ReadOnly Property Time_of_report_data() As String
        Get
            Return Me.DicHeaderInfos("Time of report data")
        End Get
    End Property

    Public ReadOnly Property Import_mode() As String
        Get
            Return Me.DicHeaderInfos("Import mode")
        End Get
    End Property

    Public ReadOnly Property Report_type() As String
        Get
            Return Me.DicHeaderInfos("Report type")
        End Get
    End Property

    Public ReadOnly Property Polling_flags() As String
        Get
            Return Me.DicHeaderInfos("Polling flags")
        End Get
    End Property

    Public ReadOnly Property Report_status() As String
        Get
            Return Me.DicHeaderInfos("Report status")
        End Get
    End Property

    Public ReadOnly Property Physical_ECR_number() As String
        Get
            Return Me.DicHeaderInfos("Physical ECR number")
        End Get
    End Property

    Public ReadOnly Property Character_set() As String
        Get
            Return Me.DicHeaderInfos("Character set")
        End Get
    End Property

    Public ReadOnly Property Import_date() As String
        Get
            Return Me.DicHeaderInfos("Import date")
        End Get
    End Property

    Public ReadOnly Property Import_time() As String
        Get
            Return Me.DicHeaderInfos("Import time")
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Clear comes before the adds because Dictionary.Add throws on an existing key, so a second
    ''' call without it would fail on the first entry.
    ''' </summary>
    Public Sub DicInit()
        Me.DicHeaderInfos.Clear()
        Me.DicHeaderInfos.Add("Data Interface", "")
        Me.DicHeaderInfos.Add("Date of creation", "")
        Me.DicHeaderInfos.Add("Time of creation", "")
        Me.DicHeaderInfos.Add("Source program ID", "")
        Me.DicHeaderInfos.Add("Source program name", "")
        Me.DicHeaderInfos.Add("Source program version", "")
        Me.DicHeaderInfos.Add("ECR number", "")
        Me.DicHeaderInfos.Add("ECR Name", "")
        Me.DicHeaderInfos.Add("ECR inline address", "")
        Me.DicHeaderInfos.Add("ECR connection string", "")
        Me.DicHeaderInfos.Add("Report mode", "")
        Me.DicHeaderInfos.Add("Date of report data", "")
        Me.DicHeaderInfos.Add("Time of report data", "")
        Me.DicHeaderInfos.Add("Import mode", "")
        Me.DicHeaderInfos.Add("Report type", "")
        Me.DicHeaderInfos.Add("Polling flags", "")
        Me.DicHeaderInfos.Add("Report status", "")
        Me.DicHeaderInfos.Add("Physical ECR number", "")
        Me.DicHeaderInfos.Add("Character set", "")
        Me.DicHeaderInfos.Add("Import date", "")
        Me.DicHeaderInfos.Add("Import time", "")
    End Sub
    ''' <summary>
    ''' Example: "0,0,1,X;10,7;99,Z;" sets Data Interface to "X" and ECR number to "7", ignores
    ''' field 99, and leaves every other field as "".
    ''' </summary>
    Public Sub SetHeader(ByVal HeaderLine As String)
        ' Resetting first means values from an earlier header never carry over. A line that fails
        ' the prefix check, or throws while parsing, leaves every field empty.
        Me.DicInit()
        'set Header information in Dictionary
        Dim Element() As String
        Dim SegmentTemp() As String
        Dim tmpSegment As String
        Dim TmpDicHeaderInfos As Dictionary(Of String, String)
        TmpDicHeaderInfos = New Dictionary(Of String, String)
        ' Left$ returns the whole string when it is shorter than 4 characters, so a short line
        ' simply fails this comparison instead of throwing.
        If Microsoft.VisualBasic.Left$(HeaderLine, 4) = "0,0," Then
            ' Dropping the 4-character prefix leaves only the field list, e.g. "1,X;10,7;99,Z;".
            HeaderLine = HeaderLine.Substring(4)
            ' The trailing ";" gives a final empty element; the length check inside the loop skips
            ' it.
            Element = Split(HeaderLine, ";")
            For Each tmpSegment In Element
                SegmentTemp = Split(tmpSegment, ",")
                ' Add throws ArgumentException when a field number appears twice in the line. A
                ' segment without a comma, such as the empty one left by a trailing ";", is
                ' skipped. Only the text between the first and second comma is kept as the value.
                If SegmentTemp.Length > 1 Then TmpDicHeaderInfos.Add(SegmentTemp(0), SegmentTemp(1))
            Next
            ' The numbered fields are gathered first and only then assigned to names. Because a
            ' repeated number throws in the first loop, no named field is set for a line that has
            ' a repeat.
            For Each tmpDicEintrag As KeyValuePair(Of String, String) In TmpDicHeaderInfos
                ' The match is on the exact key text, so "01" or " 1" does not select Case "1" and
                ' falls through to no action.
                Select Case tmpDicEintrag.Key
                    Case "1"
                        ' TmpDicHeaderInfos(tmpDicEintrag.Key) is the same as the pair's Value.
                        ' The assignment overwrites the empty string DicInit put there rather than
                        ' adding a key.
                        Me.DicHeaderInfos("Data Interface") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "2"
                        Me.DicHeaderInfos("Date of creation") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "3"
                        Me.DicHeaderInfos("Time of creation") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "4"
                        ' Field 4 is stored under "Source program ID", a key that no property in
                        ' this class returns.
                        Me.DicHeaderInfos("Source program ID") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "5"
                        Me.DicHeaderInfos("Source program name") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "6"
                        Me.DicHeaderInfos("Source program version") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "10"
                        Me.DicHeaderInfos("ECR number") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "11"
                        Me.DicHeaderInfos("ECR Name") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "18"
                        Me.DicHeaderInfos("ECR inline address") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "19"
                        Me.DicHeaderInfos("ECR connection string") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "21"
                        Me.DicHeaderInfos("Report mode") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "22"
                        Me.DicHeaderInfos("Date of report data") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "23"
                        Me.DicHeaderInfos("Time of report data") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "24"
                        Me.DicHeaderInfos("Import mode") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "25"
                        Me.DicHeaderInfos("Report type") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "27"
                        Me.DicHeaderInfos("Polling flags") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "28"
                        Me.DicHeaderInfos("Report status") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "31"
                        Me.DicHeaderInfos("Physical ECR number") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "51"
                        Me.DicHeaderInfos("Character set") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "52"
                        Me.DicHeaderInfos("Import date") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                    Case "53"
                        ' Numbers not listed here, such as 7 or 99, match no Case and are
                        ' discarded without an error.
                        Me.DicHeaderInfos("Import time") = TmpDicHeaderInfos(tmpDicEintrag.Key)
                End Select

            Next

        End If

    End Sub

End Class
