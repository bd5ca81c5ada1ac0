Imports System.IO

''' <summary>
''' Writes dated lines to analytics.log beside the program.
''' </summary>
Public Class analytics

    Public Sub WriteLog(ByVal Text As String)
        Try
            File.AppendAllText(Path.Combine(Application.StartupPath, "analytics.log"), Now.ToString("dd.MM.yyyy HH:mm:ss") & vbTab & Text & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub

End Class
