''' <summary>
''' Shared helpers: temporary files that are tracked and deleted together, opening a document or the
''' Windows "Open with" dialog through the shell, a readable size string for a file, and a looping
''' background sound. GetTempFileName and KillTempFiles share one module-level list, so every
''' temporary file made through it stays on disk until KillTempFiles runs. The sound plays until
''' StopElevatorMusic is called.
''' </summary>
Module globals
    ''' <summary>
    ''' Every name handed out by GetTempFileName is kept here so KillTempFiles can delete it.
    ''' KillTempFiles empties the list.
    ''' </summary>
    Private m_tempFiles As List(Of String) = New List(Of String)
    Public GlobalIsAllowedToPostInTeams As Boolean = False
    Public GlobalLicenseDate As Integer = 0
    ''' <summary>
    ''' Path.GetTempFileName already creates an empty file on disk, so its name is recorded before
    ''' being returned.
    ''' </summary>
    Public Function GetTempFileName() As String
        Dim filename As String = System.IO.Path.GetTempFileName()
        m_tempFiles.Add(filename)
        Return filename
    End Function

    Public Sub KillTempFiles()
        For Each File In m_tempFiles
            ' A missing or locked file is skipped, so the others are still deleted.
            Try
                Kill(File)
            Catch ex As Exception
            End Try
        Next
        ' The list is emptied even for files that could not be deleted, so those are not tried
        ' again.
        m_tempFiles.Clear()
    End Sub
    ''' <summary>
    ''' Any exception from the shell start gives False, so callers learn only whether the launch
    ''' worked.
    ''' </summary>
    Public Function OpenDocument(ByVal DocumentFile As String) As Boolean

        Try
            Dim pro1 As New ProcessStartInfo
            With pro1
                .FileName = DocumentFile
                .Verb = "open"
            End With
            Process.Start(pro1)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub ShowFileOpenWithDlg(ByVal Filename As String)
        Dim pro1 As New ProcessStartInfo
        With pro1
            .FileName = "RUNDLL32.EXE"
            .Arguments = "shell32.dll,OpenAs_RunDLL " & Filename
        End With
        Try
            Process.Start(pro1)
        Catch exp As Exception
            MsgBox("Fehler!" & vbCrLf & exp.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Public Function GetFileSize(ByVal FileName As String) As String


        Dim dFileSize As Single
        Dim sFileSize As String
        Try
            dFileSize = My.Computer.FileSystem.GetFileInfo(FileName).Length
            ' Thresholds are powers of 1024: 1536 bytes falls in the second case and shows 1.50
            ' KB, 3221225472 bytes shows 3.00 GB. The decimal separator follows the current
            ' culture, and a missing file throws and gives "0 bytes".
            Select Case dFileSize
                Case 0 To 1023
                    sFileSize = CStr(dFileSize) & " Bytes"
                Case 1024 To 1048575
                    sFileSize = Format((dFileSize / 1024), "###0.00") & " KB"
                Case 1048576 To 1073741823
                    sFileSize = Format((dFileSize / 1048576.0), "###0.00") & " MB"
                Case Is > 1073741823
                    sFileSize = Format((dFileSize / 1073741824.0), "###0.00") & " GB"
                Case Else
                    sFileSize = "0 bytes"
            End Select
            Return sFileSize
        Catch ex As Exception
            Return "0 bytes"
        End Try
    End Function

    ''' <summary>
    ''' Loops the configured sound without blocking; a missing or unplayable file is ignored.
    ''' </summary>
    Public Sub PlayElevatorMusic()
        Try
            Dim WavFile As String = My.Settings.frmOptionsInternalsSoundFile

            My.Computer.Audio.Play(WavFile, AudioPlayMode.BackgroundLoop)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub StopElevatorMusic()
        My.Computer.Audio.Stop()
    End Sub

End Module
