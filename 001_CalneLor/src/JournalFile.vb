' Reads an eCR journal text file line by line, keeps every line in memory, and routes each line by
' the number before its first comma to a journal handler, a report handler, or both. Import feeds
' one JournalData and one ReportData in file order, finishes them in a fixed order, then copies
' their tables, texts and flags into this object. The kept lines use the same 1-based numbers the
' handlers receive, which GetPartOfSourceFile and SavePartOfSourceFile take.
Imports System
Imports System.IO
Imports System.Collections.Generic

''' <summary>
''' Class to import a eCR Journal file
'''
''' 08.02.2011    init version copy from old version 1.1.1
''' </summary>
''' <remarks></remarks>
Public Class JournalFile

    ''' <summary>
    ''' Import replaces these four tables with the handlers' tables at its end, so the empty
    ''' instances created here are only seen before the first import.
    ''' </summary>
    Public JournalTable As New DataTable
    Public RawJournalTable As New List(Of RawJournalRow)
    Public HeaderTable As New DataTable
    Public ReportTable As New DataSet
    Private m_ErrText As String
    Private m_WarningText As String
    Private m_StackTraceText As String
    Private m_ErrOccurred As Boolean
    Private m_VposVersion As String
    Private m_ViewCols As New List(Of String)
    ''' <summary>
    ''' Every read line is appended here, whatever its record number, so index n-1 holds line n;
    ''' Import does not clear this list.
    ''' </summary>
    Private m_SourceFile As New List(Of String)
    Private m_FileMerged As Boolean = False

    'diverse Properties
    Public ReadOnly Property ErrText() As String
        Get
            Return (m_ErrText)
        End Get
    End Property
    Public ReadOnly Property WarningText() As String
        Get
            Return (m_WarningText)
        End Get
    End Property
    Public ReadOnly Property StackTraceText() As String
        Get
            Return (m_StackTraceText)
        End Get
    End Property
    Public ReadOnly Property ErrOccurred() As Boolean
        Get
            Return (m_ErrOccurred)
        End Get
    End Property
    Public ReadOnly Property VposVersion() As String
        Get
            Return (m_VposVersion)
        End Get
    End Property
    Public ReadOnly Property ViewCols() As List(Of String)
        Get
            Return (m_ViewCols)
        End Get
    End Property
    Public ReadOnly Property SourceFile() As List(Of String)
        Get
            Return (m_SourceFile)
        End Get
    End Property
    Public ReadOnly Property FileMerged() As Boolean
        Get
            Return (m_FileMerged)
        End Get
    End Property

    ''' <summary>
    ''' Returns True whenever it returns, since RetWert is never changed; a missing or unreadable
    ''' file throws from the StreamReader constructor before any parsing.
    ''' </summary>
    Public Function Import(ByVal FileName As String) As Boolean
        Dim RetWert As Boolean = True
        Dim ReadLine As String
        Dim ReportNo As Int32
        Dim FileReader As New System.IO.StreamReader(FileName)
        Dim Counter As Integer = 0

        ReadLine = ""
        Dim RowReport As New ReportData
        Dim RowJournal As New JournalData        'hier eventuell Fehler, weil falsch erzeugt (nur hier mit New erzeugen)
        Using FileReader
            Do
                ' Counter is raised before each read, so it is the 1-based number of the line just
                ' read; after the final empty read it is one more than the line count, e.g. 3 for
                ' a two-line file, and that value goes to SetEOF.
                Counter += 1
                ReadLine = FileReader.ReadLine
                If Not ReadLine Is Nothing Then
                    ReportNo = GetReportNo(ReadLine)
                    m_SourceFile.Add(ReadLine)

                    ' Record numbers 3, 5, 7, 8 and 9, any number without a case, and -1 from
                    ' GetReportNo are only kept in m_SourceFile.
                    Select Case ReportNo
                        Case 0
                            Dim swVpos As String = ";6,"
                            Dim swVposIdx As Integer = ReadLine.IndexOf(swVpos)
                            ' Worked example: in "0,x;6,ab;" the marker ";6," is found at 3, the value
                            ' starts at 6 and ends before the ';' at 8, giving "ab". A marker at index
                            ' 0 or 1 is ignored. A version in the last field ends with the line.
                            If swVposIdx > 1 Then
                                Dim FieldEnd As Integer = ReadLine.IndexOf(";", swVposIdx + 1)
                                If FieldEnd < 0 Then FieldEnd = ReadLine.Length
                                m_VposVersion = ReadLine.Substring(swVposIdx + swVpos.Length, FieldEnd - swVposIdx - swVpos.Length)
                            End If
                            ' For record 0 the journal handler first gets
                            ' HandleLastJnlRecords(True), and then both handlers receive the same
                            ' line.
                            RowJournal.HandleLastJnlRecords(True)
                            RowJournal.HandleJournalLine(ReadLine, Counter, ReportNo)
                            RowReport.HandleReportLine(ReadLine, Counter, ReportNo)
                        Case 1, 2, 4, 6, 25
                            RowReport.HandleReportLine(ReadLine, Counter, ReportNo)
                        Case 10
                            RowJournal.HandleJournalLine(ReadLine, Counter, ReportNo)
                        Case 3
                        Case 5
                        Case 7
                        Case 8
                        Case 9
                    End Select
                End If
            Loop While Not ReadLine Is Nothing
        End Using

        ' The same call runs once more after the last line; the journal amount is then handed to
        ' the report before RefreshAmountTable and the report's SetEOF.
        RowJournal.HandleLastJnlRecords(True)
        RowJournal.SetEOF()
        RowReport.SetJournalAmount(RowJournal.GetJournalAmount)
        RowReport.RefreshAmountTable()
        RowReport.SetEOF(Counter)
        ReportTable = RowReport.ReportTable
        JournalTable = RowJournal.JournalTable
        RawJournalTable = RowJournal.RawJournalTable
        m_ErrText = RowJournal.ErrText
        m_WarningText = RowJournal.WarningText
        m_StackTraceText = RowJournal.StackTraceText
        m_ErrOccurred = RowJournal.ErrOccurred
        m_ViewCols = RowJournal.ViewCols
        m_FileMerged = RowJournal.FileMerged

        Return (RetWert)
    End Function

    ''' <summary>
    ''' Returns -1 when the line has no comma or starts with one; otherwise Val reads the leading
    ''' number before the comma, so "10,abc" gives 10, "12x,..." gives 12, and a non-numeric prefix
    ''' gives 0, which Import handles as record 0.
    ''' </summary>
    Private Function GetReportNo(ByVal Line As String) As Int32
        Dim ReportNo As String
        Dim IndexPosition As Int32

        'get index of the first komma
        IndexPosition = Line.IndexOf(",")
        If IndexPosition < 1 Then
            Return (-1)
        End If

        ReportNo = Line.Substring(0, IndexPosition)
        Return (CInt(Val(ReportNo)))
    End Function

    ''' <summary>
    ''' LineStart and LineEnd are 1-based and inclusive, so 2 to 3 joins items 1 and 2, each
    ''' followed by CrLf. An out-of-range index ends the loop and returns the lines gathered so far;
    ''' LineEnd below LineStart gives an empty string.
    ''' </summary>
    Public Function GetPartOfSourceFile(ByVal LineStart As Integer, ByVal LineEnd As Integer) As String
        Dim Line As Integer
        Dim Text As String = ""

        Try
            For Line = LineStart - 1 To LineEnd - 1
                Text = Text & m_SourceFile.Item(Line) & vbCrLf
            Next
        Catch ex As Exception

        End Try

        Return (Text)

    End Function

    ''' <summary>
    ''' Overwrites any existing target file.
    ''' </summary>
    Public Function SavePartOfSourceFile(ByVal FileName As String, ByVal LineStart As Integer, ByVal LineEnd As Integer) As Boolean
        Return SavePartOfSourceFile(FileName, LineStart, LineEnd, False)
    End Function
    ''' <summary>
    ''' Writes lines LineStart to LineEnd, 1-based and inclusive; WriteAppand True appends instead.
    ''' Any exception, such as an index past the kept lines, returns False, while lines written
    ''' before it stay in the file because the Using block closes the writer.
    ''' </summary>
    Public Function SavePartOfSourceFile(ByVal FileName As String, ByVal LineStart As Integer, ByVal LineEnd As Integer, ByVal WriteAppand As Boolean) As Boolean
        Dim Line As Integer

        Try
            Using writer As New StreamWriter(FileName, WriteAppand)
                For Line = LineStart - 1 To LineEnd - 1
                    writer.WriteLine(m_SourceFile.Item(Line))
                Next
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function


End Class
