''' <summary>
''' Holds a notification's title and text, both starting as empty strings.
''' </summary>
Public Class MsgNotification
    Public Title As String = ""

    Public Text As String = ""

End Class
