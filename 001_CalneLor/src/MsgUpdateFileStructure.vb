''' <summary>
''' Carries an application's name, version, date and path as text fields.
''' </summary>
Public Class MsgUpdateFileStructure
    Public AppName As String
    Public AppVersion As String
    Public AppDate As String
    Public AppPath As String
End Class
