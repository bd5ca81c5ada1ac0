''' <summary>
''' Counts substrings and hides separators inside quoted text. DecodeTxtString handles the
''' apostrophes pair by pair, replacing each enclosed semicolon with Chr(1) and each enclosed comma
''' with Chr(2), then recurses from just past the closing apostrophe. An odd number of apostrophes
''' in the remaining text throws. For example, a,'b,c',d becomes a,'b&lt;Chr(2)&gt;c',d. StringCount
''' returns -1 for an empty or missing search text, and it resumes one position after each hit, so
''' overlapping matches are counted.
''' </summary>
Public Class String_Functions
    Public Function DecodeTxtString(ByVal txt As String) As String
        Return DecodeTxtString(txt, 0)
    End Function

    Public Function DecodeTxtString(ByVal txt As String, ByVal startPos As Integer) As String
        Dim txt1 As String = txt.Substring(0, startPos)
        Dim txt2 As String = txt.Substring(startPos)
        Dim startI As Integer = txt2.IndexOf("'")
        If startI < 0 Then Return txt                             'no code

        Dim anzAnf As Integer = StringCount(txt2, "'")
        If anzAnf / 2 <> Fix(anzAnf / 2) Then                     'odd!
            Throw New Exception("Invalid data structure!")
        End If

        Dim EndI As Integer = txt2.IndexOf("'", startI + 1)
        Dim F1 As String = txt1 & txt2.Substring(0, startI)
        Dim F2 As String = txt2.Substring(startI, EndI - startI + 1)
        Dim F3 As String = txt2.Substring(EndI + 1)

        F2 = F2.Replace(";", Chr(1))
        F2 = F2.Replace(",", Chr(2))
        txt1 = F1 & F2

        Return DecodeTxtString(F1 & F2 & F3, txt1.Length)

    End Function

    Public Function StringCount(ByVal Text As String, ByVal Find As String) As Integer
        Return StringCount(Text, Find, StringComparison.InvariantCultureIgnoreCase)
    End Function

    Public Function StringCount(ByVal Text As String, ByVal Find As String, ByVal CompareType As StringComparison) As Integer
        If IsNothing(Find) OrElse Find.Length = 0 Then Return -1

        Dim Res As Integer = 0
        Dim StartPos As Integer = -1
        Do
            StartPos = Text.IndexOf(Find, StartPos + 1, CompareType)
            If StartPos >= 0 Then Res += 1
        Loop While StartPos >= 0

        Return Res
    End Function

End Class
