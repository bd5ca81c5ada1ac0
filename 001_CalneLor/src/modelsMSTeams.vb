' Object shapes that Newtonsoft.Json turns into a Microsoft Teams webhook payload:
' MsgPostMsTeamsMessage is a MessageCard root whose sections hold facts and images and whose
' potentialActions hold link targets, while AcCard is an Adaptive Card root. Member names are
' lower-case because they are written as JSON keys unchanged.
Imports Newtonsoft.Json

Public Class AcCard
    Public Property type As String = "AdaptiveCard"
    Public Property body As New List(Of AcBody)
End Class
Public Class Image
    Public Property image As String
End Class
Public Class Section
    Public Property activityTitle As String
    Public Property activitySubtitle As String
    Public Property activityImage As String
    ''' <summary>
    ''' Lists start empty so callers can add items directly, and they serialize as empty arrays
    ''' instead of null.
    ''' </summary>
    Public Property facts As New List(Of Fact)
    Public Property images As New List(Of Image)
    Public Property markdown As Boolean = True
End Class


Public Class Fact
    Public Property name As String
    Public Property value As String
End Class

Public Class Action
    Public Property name As String
    Public Property type As String
    Public Property targets As New List(Of Target)
End Class

Public Class Target
    Public Property os As String
    Public Property uri As String
End Class

Public Class PotentialAction
    Public Property context As String
    Public Property type As String
    Public Property name As String
    Public Property actions As New List(Of Action)
    Public Property target As String()

End Class


Public Class MsgPostMsTeamsMessage
    ''' <summary>
    ''' Public fields rather than properties; Json.NET writes both the same way.
    ''' </summary>
    Public type As String = "MessageCard"
    Public context As String = "http://schema.org/extensions"
    Public themeColor As String = "0078D7" ' Schema is a hex string no #
    Public text As String = ""
    Public sections As New List(Of Section)
    Public potentialActions As New List(Of PotentialAction)
End Class
