''' <summary>
''' Carries the result of an update check to whoever handles FrmMainShowUpdateInfo: the setup and
''' change-notes paths under the configured download folder, both versions, availability flags and
''' message text. Paths are joined by plain concatenation, so the setting must end with a separator.
''' </summary>
Public Class MsgUpdateInfo
    Public isServerAvailable As Boolean = False
    Public isUpdateAvailable As Boolean = False

    Public ReadOnly downloadPath As String = My.Settings.MsgUpdateInfoDownloadPath
    Public ReadOnly downloadFile As String = "JIM-Setup.exe"
    Public ReadOnly downloadFileAndPath As String = downloadPath + downloadFile
    Public ReadOnly changeFile As String = "jim_update.rtf"
    Public ReadOnly changeFileAndPath As String = downloadPath + changeFile

    Public curentFileVersion As String = ""
    Public newFileVersion As String = ""
    Public messageTitle As String = ""
    Public messageText As String = ""
    Public changeText As String = ""

End Class
