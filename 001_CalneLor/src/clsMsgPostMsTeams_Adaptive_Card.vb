''' <summary>
''' Classes whose property names mirror the keys of a Microsoft Teams message holding Adaptive Card
''' attachments, as in the sample content JSON below. A message holds attachments, each attachment
''' holds content, and the content holds body elements and actions.
''' </summary>
Public Class MsgPostMsTeamsAdaptiveCard

    Public Property type As String

    ''' <summary>
    ''' Starts as an empty list, so attachments can be added straight away.
    ''' </summary>
    Public Property attachments As New List(Of AcAttachment)

End Class

Public Class AcAttachment
    Public Property contentType As String
    Public Property content As New AcContent

End Class

Public Class AcFact
    Public Property title As String
    Public Property value As String
End Class

Public Class AcAction
    Public Property type As String
    Public Property title As String
    Public Property url As String
    Public Property card As AcCard
End Class

Public Class AcContent
    Public Property type As String
    Public Property version As String
    ''' <summary>
    ''' Both lists start empty and are filled by adding items.
    ''' </summary>
    Public Property body As New List(Of AcBody)
    Public Property actions As New List(Of AcAction)
    '"content": {

    '    "type": "AdaptiveCard",

    '        "version": "1.2",

    '            "body": [{"type": "TextBlock", "text": "Tester"}],
    '                "actions": [
    '                    {
    '                        "type": "Action.OpenUrl",
    '                        "title": "Action.OpenUrl",
    '                        "url": "https://adaptivecards.io"
    '                    }
    '                ]
    '            }
End Class

''' <summary>
''' One class holds the properties of several body element kinds: text, code snippet, image and fact
''' set, grouped below by kind.
''' </summary>
Public Class AcBody
    Public Property type As String
    Public Property text As String
    ''' <summary>
    ''' Boolean properties default to False when not set.
    ''' </summary>
    Public Property isSubtle As Boolean
    Public Property wrap As Boolean
    Public Property weight As String
    Public Property spacing As String
    Public Property color As String
    Public Property size As String
    Public Property fontType As String
    Public Property separator As Boolean
    'HorizontalAlignment
    Public Property horizontalAlignment As String

    'CodeSnippet
    Public Property codeSnippet As String
    ''' <summary>
    ''' language and startLineNumber belong with codeSnippet.
    ''' </summary>
    Public Property language As String
    Public Property startLineNumber As String

    '--Image
    Public Property id As String

    'FactSet --> e.g. List of facts
    Public Property facts As New List(Of AcFact)


End Class
