Imports System.IO

''' <summary>
''' Version of the programming module that wrote a dump, read from the dump's header: the first
''' "VERSION" line of the dump file.
''' </summary>
Public Class HeaderVersion

    Public InfoText As String = ""

    ''' <summary>
    ''' A file that cannot be read, or has no version line, leaves InfoText empty.
    ''' </summary>
    Public Sub New(ByVal FileName As String)
        Try
            For Each Line As String In File.ReadLines(FileName)
                If Line.StartsWith("VERSION ") Then
                    InfoText = Line.Substring(8).Trim
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' True when the dump was written by the given module version.
    ''' </summary>
    Public Function CompareInfo(ByVal VppVersion As String) As Boolean
        Return InfoText <> "" And InfoText = Trim(VppVersion)
    End Function

End Class
