''' <summary>
''' Tests the update check against a temporary share folder holding a setup file and a line of
''' notes. Share builds the folder; CheckForUpdate points the settings at it and clears the global
''' Teams flag. It then runs UpdateAndNotification.GetUpdateInfo on a worker thread, with its event
''' wired to frmMain.ShowUpdateInfo, pumps messages until the worker ends and deletes the folder.
''' The xUnit collection keeps these tests from running in parallel with the other GUI tests that
''' share these globals.
''' </summary>
<Collection("GUI")>
Public Class UpdateTests

    ' A share folder on this machine holding the given file as JIM-Setup.exe and a line of notes.
    Private Shared Function Share(setup As String) As String
        ' A Guid gives each call its own folder, and the trailing slash lets file names be
        ' appended directly.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString()) & "/"
        Directory.CreateDirectory(folder)
        ' Nothing leaves out JIM-Setup.exe, which gives the server-not-found case.
        If setup IsNot Nothing Then File.Copy(setup, folder & "JIM-Setup.exe")
        File.WriteAllText(folder & "jim_update.rtf", "{\rtf1\ansi Notes of the new version\par}")
        Return folder
    End Function

    ' Runs the update check on a worker thread against the share, as frmMain does when it is shown.
    Private Shared Function CheckForUpdate(shareFolder As String, answers As ModalAnswers) As frmMain
        Global.CalneLor.My.MySettings.Default.MsgUpdateInfoDownloadPath = shareFolder
        ' Cleared so that a True afterwards can only come from this check.
        Global.CalneLor.globals.GlobalIsAllowedToPostInTeams = False
        Dim main As New frmMain
        ' Reading Handle creates the window handle, so calls from the worker can be marshalled to
        ' this thread.
        Dim handle = main.Handle
        Dim updateInfo As New UpdateAndNotification
        AddHandler updateInfo.FrmMainShowUpdateInfo, AddressOf main.ShowUpdateInfo
        Dim worker As New Threading.Thread(AddressOf updateInfo.GetUpdateInfo)
        worker.Start()
        ' DoEvents lets marshalled calls run here while waiting, which a plain Join would block.
        Do While worker.IsAlive
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Directory.Delete(shareFolder, True)
        Return main
    End Function

    <Fact>
    Public Sub AnotherVersionOnTheShareShowsTheUpdateWindowWithTheNotes()
        Dim window As frmUpdateAndNotifications = Nothing
        Dim notes As String = Nothing
        Dim onUiThread As Boolean
        ' Records the window, its thread and its notes before cancelling.
        Dim cancel = Sub(f As Form)
                         window = f
                         onUiThread = Not window.InvokeRequired
                         notes = window.RichTextBox1.Text
                         window.ToolStripButtonCancel.PerformClick()
                     End Sub
        Using answers As New ModalAnswers(cancel)
            CheckForUpdate(Share(GetType(frmMain).Assembly.Location), answers)
        End Using

        Assert.Equal("JIM - new update available (1.0.0.0)", window.Text)
        Assert.True(onUiThread)
        Assert.Equal("Notes of the new version", notes.Trim())
        Assert.Equal({"Update", "Cancel"}, {window.ToolStripButtonUpdate.Text, window.ToolStripButtonCancel.Text})
        ' Cancel closed the window.
        Assert.False(window.Visible)
        Assert.True(Global.CalneLor.globals.GlobalIsAllowedToPostInTeams)
    End Sub

    <Fact>
    Public Sub SameVersionOnTheShareShowsNoWindow()
        Using answers As New ModalAnswers()
            CheckForUpdate(Share(Application.ExecutablePath), answers)
            Assert.Empty(answers.Texts)
        End Using
        Assert.True(Global.CalneLor.globals.GlobalIsAllowedToPostInTeams)
    End Sub

    <Fact>
    Public Sub NoShareShowsTheServerNotFoundIcon()
        Using answers As New ModalAnswers()
            Dim main = CheckForUpdate(Share(Nothing), answers)
            Dim items = main.StatusStrip1.Items
            ' The last status strip item carries the result icon.
            Assert.Equal("Update Server not found", items(items.Count - 1).ToolTipText)
            Assert.Empty(answers.Texts)
        End Using
        ' The flag stays False when the share has no setup.
        Assert.False(Global.CalneLor.globals.GlobalIsAllowedToPostInTeams)
    End Sub

End Class
