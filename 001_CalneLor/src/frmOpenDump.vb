' Opens a journal dump through a VppWrapper and lets the user export one of its three journal
' tables. The constructor that takes a path sets up the wrapper from settings if needed, loads the
' dump and caches each table's used-record count. The Load handler then shows those counts in the
' group box titles. Each button exports its table to a temp file, optionally prepends a header,
' stores the path in ExportFileName (empty on failure) and hides the form. If loading fails, the
' status text is shown and the application exits.
Imports VposJournal
Imports VposJournal.VppWrapper

Public Class frmOpenDump
    Private MyVpp As New VppWrapper
    ''' <summary>
    ''' These stay zero when the parameterless constructor is used, since only the dump-loading
    ''' constructor sets them.
    ''' </summary>
    Dim MaxUsedRecsJnl, MaxUsedRecsJnlNet, MaxUsedRecsEventJnl As Integer
    Private m_ExportFileName As String

    Private Sub frmOpenDump_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.GroupBox1.Text = "Journal Records: " & MaxUsedRecsJnl
        Me.GroupBox2.Text = "Journal in Net Records: " & MaxUsedRecsJnlNet
        Me.GroupBox3.Text = "Event Journal Records: " & MaxUsedRecsEventJnl
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Public ReadOnly Property ExportFileName As String
        Get
            Return m_ExportFileName
        End Get
    End Property

    Public Sub New(ByVal DumpFileName As String)

        Dim isDumpLoaded As Boolean
        Dim MyVppStatus As String

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        MyVppStatus = MyVpp.ToString

        ' Settings are converted with Val and then CInt, so a non-numeric value becomes 0.
        If MyVpp.VppInitialized = False Then
            MyVpp.InitVpp(CInt(Val(My.Settings.frmOptionsVppSize)), CInt(Val(My.Settings.frmOptionsVppHardwareTyp)), CInt(Val(My.Settings.frmOptionsVppLanguageId)))
            MyVpp.TableGetUniformatData = My.Settings.frmOptionsVppGetUniformatData
        End If

        ' The wait cursor goes on frmMain, because this form is not yet shown while the
        ' constructor runs.
        frmMain.Cursor = Cursors.WaitCursor

        If My.Settings.frmOptionsInternalsPlayElevatorMusic = True Then
            PlayElevatorMusic()
        End If

        isDumpLoaded = MyVpp.LoadDump(DumpFileName)

        ' The cursor and music are reset before the message box, so neither outlasts the failure
        ' notice.
        If isDumpLoaded = False Then
            frmMain.Cursor = Cursors.Default
            StopElevatorMusic()
            MsgBox(MyVpp.StatusText, MsgBoxStyle.Exclamation)
            Application.Exit()
            ' Under Mono a modal loop keeps the process alive after Exit; once every form is closed it ends here.
            If Application.OpenForms.Count = 0 Then End
        Else
            MaxUsedRecsJnl = MyVpp.GetMaxUsedRecs(VppWrapper.TableName.tblJournal)
            MaxUsedRecsJnlNet = MyVpp.GetMaxUsedRecs(VppWrapper.TableName.tblJournalInNet)
            MaxUsedRecsEventJnl = MyVpp.GetMaxUsedRecs(VppWrapper.TableName.tblEventJournal)
            frmMain.Cursor = Cursors.Default
            StopElevatorMusic()
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim isExported As Boolean
        Dim tmpFileName As String
        tmpFileName = ""
        isExported = True
        frmMain.Cursor = Cursors.WaitCursor
        tmpFileName = GetTempFileName()
        ' The header step runs whatever the export returned, and its result is ignored, so only
        ' isExported decides ExportFileName.
        isExported = MyVpp.ExportJournalTable(VppWrapper.TableName.tblJournal, tmpFileName)
        If My.Settings.frmOptionsCreateHeaderInExportFile Then
            WriteHeaderToExportFile(tmpFileName, "Dump-Export Journal")
        End If
        frmMain.Cursor = Cursors.Default
        If isExported = True Then
            m_ExportFileName = tmpFileName
        Else
            m_ExportFileName = ""
        End If
        ' The form is hidden, not closed; ExportFileName now holds the temp path or an empty
        ' string.
        Me.Hide()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim isExported As Boolean
        Dim tmpFileName As String
        tmpFileName = ""
        isExported = True
        frmMain.Cursor = Cursors.WaitCursor
        tmpFileName = GetTempFileName()
        ' This is the same sequence as Button1_Click, for the journal-in-net table.
        isExported = MyVpp.ExportJournalTable(VppWrapper.TableName.tblJournalInNet, tmpFileName)
        If My.Settings.frmOptionsCreateHeaderInExportFile Then
            WriteHeaderToExportFile(tmpFileName, "Dump-Export Journal in Net")
        End If
        frmMain.Cursor = Cursors.Default
        If isExported = True Then
            m_ExportFileName = tmpFileName
        Else
            m_ExportFileName = ""
        End If
        Me.Hide()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim isExported As Boolean
        Dim tmpFileName As String
        tmpFileName = ""
        isExported = True
        frmMain.Cursor = Cursors.WaitCursor
        tmpFileName = GetTempFileName()
        ' This is the same sequence, for the event journal table.
        isExported = MyVpp.ExportJournalTable(VppWrapper.TableName.tblEventJournal, tmpFileName)
        If My.Settings.frmOptionsCreateHeaderInExportFile Then
            WriteHeaderToExportFile(tmpFileName, "Dump-Export Event Journal")
        End If
        frmMain.Cursor = Cursors.Default
        If isExported = True Then
            m_ExportFileName = tmpFileName
        Else
            m_ExportFileName = ""
        End If
        Me.Hide()
    End Sub

    Private Function WriteHeaderToExportFile(ByVal fileName As String, ByVal headerText As String) As Boolean
        Try

            ' With headerText "Dump-Export Journal", the line becomes
            ' 0,0,1,1;22,01.01.99;23,00:01;10,0;11,Dump-Export Journal plus a newline, with the
            ' text as the last field.
            Dim headerToWrite As String = "0,0,1,1;22,01.01.99;23,00:01;10,0;11," & headerText & ControlChars.NewLine
            ' The whole file is read before the writer opens it, because opening a StreamWriter on
            ' the path truncates the file; reversing the order would lose the exported data.
            Dim StringFileContent As String = My.Computer.FileSystem.ReadAllText(fileName)

            Using writer As New System.IO.StreamWriter(fileName)
                writer.Write(headerToWrite & StringFileContent)
            End Using
            Return True
        Catch ex As Exception
            ' Any failure, such as a missing file after a failed export, returns False.
            Return False
        End Try

    End Function

End Class
