''' <summary>
''' Checks that each WriteLog call appends one line to analytics.log in the program's startup
''' folder: a dotted date with a four-digit year, a time, a tab, then the message. The file is
''' deleted before and after, so exactly two lines belong to this run.
''' </summary>
Public Class AnalyticsTests

    <Fact>
    Public Sub WriteLogAppendsADatedLineBesideTheProgram()
        Dim logFile As String = Path.Combine(Application.StartupPath, "analytics.log")
        If File.Exists(logFile) Then File.Delete(logFile)

        Dim log As New CalneLor.analytics
        log.WriteLog("Application started")
        log.WriteLog("Application closed")

        Dim lines() As String = File.ReadAllLines(logFile)
        Assert.Equal(2, lines.Length)
        Assert.Matches("^\d\d\.\d\d\.\d{4} \d\d:\d\d:\d\d\tApplication started$", lines(0))
        Assert.EndsWith(vbTab & "Application closed", lines(1))
        File.Delete(logFile)
    End Sub

End Class
