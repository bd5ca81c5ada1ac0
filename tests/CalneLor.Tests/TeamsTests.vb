Imports Newtonsoft.Json.Linq

<Collection("GUI")>
Public Class TeamsTests

    ''' <summary>
    ''' Listen binds this prefix and ShowErrorLog stores it as the webhook address, so each post
    ''' from the window lands in Listen.
    ''' </summary>
    Private Const Url As String = "http://127.0.0.1:8317/workflows/test/"

    ' The error text carries a new id each time, so Load treats it as not posted yet, unless it is
    ' stored as posted.
    Private Shared Function ShowErrorLog(vposVersion As String, Optional shareAnswered As Boolean = True, Optional posted As Boolean = False) As frmShowErrorLog
        ' Shared state is set on every call, so the choice made by one test does not carry over to
        ' the next.
        Global.CalneLor.globals.GlobalIsAllowedToPostInTeams = shareAnswered
        Global.CalneLor.My.MySettings.Default.frmShowErrorLogMsTeamsUrl = Url
        Dim log As New frmShowErrorLog With {.VposVersion = vposVersion}
        ' Three lines: record number 12, field 1 = 4711, and field 2 set to a fresh GUID. The card
        ' later turns the first two into "Record No = 12 - Field 1 = 4711".
        log.rTxtErrors.Text = "RecNo = 12" & vbLf & "1 = 4711" & vbLf & "2 = " & Guid.NewGuid().ToString() & vbLf
        If posted Then
            Global.CalneLor.My.MySettings.Default.frmShowErrorLogLastErrorMsg = log.rTxtErrors.Text
            Global.CalneLor.My.MySettings.Default.frmShowErrorLogLastErrorMsgPostetd = True
        End If
        ' Show raises Shown, where any offer to post opens modal prompts that ModalAnswers
        ' handles.
        log.Show()
        Return log
    End Function

    ' Stands where the Teams workflow would: keeps each posted body and answers 200.
    Private Shared Function Listen(bodies As List(Of String)) As Net.HttpListener
        ' Each request runs answer on a thread-pool thread. answer stores the body, closes the
        ' response with the default status 200 and waits for the next request, until the listener
        ' is disposed.
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add(Url)
        listener.Start()
        ' answer is declared first and assigned Nothing so that the lambda can refer to itself
        ' when it re-arms.
        Dim answer As AsyncCallback = Nothing
        answer = Sub(result)
                     Dim context = listener.EndGetContext(result)
                     bodies.Add(New IO.StreamReader(context.Request.InputStream).ReadToEnd())
                     context.Response.Close()
                     listener.BeginGetContext(answer, Nothing)
                 End Sub
        listener.BeginGetContext(answer, Nothing)
        Return listener
    End Function

    <Fact>
    Public Sub PostInMsTeamsSendsTheCardOfTheErrorText()
        Dim bodies As New List(Of String)
        ' A single OK answer closes the one message the post shows. Using disposes both at End
        ' Using, which frees the prefix for the next block.
        Using listener = Listen(bodies), answers As New ModalAnswers(ModalAnswers.Press(DialogResult.OK))
            ' A "T" version is one of the program's own: no offer on Shown, only the menu item.
            Dim log = ShowErrorLog("6.1.2T")
            ' The post runs during the click, so its result message has been answered before
            ' Close.
            log.MenuPostInMSTeams.PerformClick()
            log.Close()

            Assert.Equal({"The message was successfully posted in MS-Teams."}, answers.Texts)
            Assert.False(log.MenuPostInMSTeams.Enabled)
            Assert.True(Global.CalneLor.My.MySettings.Default.frmShowErrorLogLastErrorMsgPostetd)
            ' The posted JSON carries the adaptive card as the content of its first attachment.
            ' body[1] holds the record and first field, body[2] a fact with the version, and
            ' actions[1] a card with the raw error text as a code snippet.
            Dim card = JObject.Parse(bodies.Single()).SelectToken("attachments[0].content")
            Assert.Equal("AdaptiveCard", card("type").ToString())
            Assert.Equal("Record No = 12 - Field 1 = 4711", card.SelectToken("body[1].text").ToString())
            Assert.Equal("6.1.2T", card.SelectToken("body[2].facts[0].value").ToString())
            Assert.StartsWith("RecNo = 12" & vbLf & "1 = 4711", card.SelectToken("actions[1].card.body[0].codeSnippet").ToString())
        End Using

        ' An error text that is only the missing-key message leaves an empty card text.
        Using listener = Listen(bodies), answers As New ModalAnswers(ModalAnswers.Press(DialogResult.OK))
            ' A new listener on the same prefix starts cleanly because the first one was disposed
            ' at End Using.
            Dim log = ShowErrorLog("6.1.2T")
            log.rTxtErrors.Text = "Der angegebene Schlüssel war nicht im Wörterbuch angegeben." & vbLf
            log.MenuPostInMSTeams.PerformClick()
            log.Close()

            Assert.Equal({"The message was successfully posted in MS-Teams."}, answers.Texts)
            ' After the post the main form's cursor is back to Default.
            Assert.Equal(Cursors.Default, Global.CalneLor.My.MyProject.Forms.frmMain.Cursor)
        End Using
    End Sub

    <Fact>
    Public Sub ShownOffersThePostAndAsksForTheTicket()
        Dim bodies As New List(Of String)
        ' Three answers in order: Yes to the offer, OK with 4711 typed into the ticket box, and OK
        ' on the success message.
        Using listener = Listen(bodies), answers As New ModalAnswers(ModalAnswers.Press(DialogResult.Yes), ModalAnswers.Press(DialogResult.OK, "4711"), ModalAnswers.Press(DialogResult.OK))
            ShowErrorLog("6.1.2").Close()

            Assert.Equal({"Do you want to post the unknown journal entries?", "Please enter the ticket ID", "The message was successfully posted in MS-Teams."}, answers.Texts)
            Dim card = JObject.Parse(bodies.Single()).SelectToken("attachments[0].content")
            ' The ticket ID typed in the box ends up in the link of the View Ticket action.
            Assert.Equal("https://helpdesk.example/agent/tickets/4711", card.SelectToken("actions[?(@.title == 'View Ticket')].url").ToString())
        End Using
    End Sub

    ''' <summary>
    ''' Each row breaks one condition of the offer: a "T" version, an empty version, posting not
    ''' allowed, or an error already posted. None may open a prompt or post.
    ''' </summary>
    <Theory>
    <InlineData("6.1.2T", True, False)>
    <InlineData("", True, False)>
    <InlineData("6.1.2", False, False)>
    <InlineData("6.1.2", True, True)>
    Public Sub ShownOffersNothingOutsideItsRule(vposVersion As String, shareAnswered As Boolean, posted As Boolean)
        Dim bodies As New List(Of String)
        ' No answers are queued, so any modal would still be noted in Texts and closed, and
        ' Assert.Empty would fail.
        Using listener = Listen(bodies), answers As New ModalAnswers()
            ShowErrorLog(vposVersion, shareAnswered, posted).Close()

            Assert.Empty(answers.Texts)
            Assert.Empty(bodies)
        End Using
    End Sub

    <Fact>
    Public Sub PostInMsTeamsWithTheWebhookDownSaysItFailed()
        ' Nothing listens on the address, so the post fails, the failure message is answered and
        ' the posted flag stays False.
        Using answers As New ModalAnswers(ModalAnswers.Press(DialogResult.OK))
            Dim log = ShowErrorLog("6.1.2T")
            log.MenuPostInMSTeams.PerformClick()
            log.Close()

            Assert.Equal({"The message could not be posted in MS-Teams."}, answers.Texts)
            Assert.False(Global.CalneLor.My.MySettings.Default.frmShowErrorLogLastErrorMsgPostetd)
        End Using
    End Sub

End Class

''' <summary>
''' Answers the modal windows (MsgBox, InputBox, dialogs) that the code under test opens on this
''' thread, in turn: a timer of this thread ticks inside their modal loop, notes the message (or the
''' title where there is none) and closes each with the next answer.
''' </summary>
Friend Class ModalAnswers
    Implements IDisposable

    ''' <summary>
    ''' Texts holds, in order, the message or title of each modal form that was handled.
    ''' </summary>
    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly answers As Queue(Of Action(Of Form))
    ''' <summary>
    ''' A form stays in OpenForms across later ticks until its modal loop ends; answered ensures
    ''' each form is handled once.
    ''' </summary>
    Private ReadOnly answered As New HashSet(Of Form)
    ''' <summary>
    ''' Enabled at construction, so ticking starts as soon as the object exists; WithEvents binds
    ''' ticker_Tick to it.
    ''' </summary>
    Private WithEvents ticker As New Timer With {.Interval = 50, .Enabled = True}

    Public Sub New(ParamArray answers As Action(Of Form)())
        Me.answers = New Queue(Of Action(Of Form))(answers)
    End Sub

    ''' <summary>
    ''' The returned answer types into the first TextBox when typed is given, then sets
    ''' DialogResult, which ends a modal form's loop.
    ''' </summary>
    Public Shared Function Press(result As DialogResult, Optional typed As String = Nothing) As Action(Of Form)
        Return Sub(f)
                   If typed IsNot Nothing Then f.Controls.OfType(Of TextBox)().First().Text = typed
                   f.DialogResult = result
               End Sub
    End Function

    Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        ' ToList copies OpenForms first, because answering changes the collection while it is
        ' walked.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso answered.Add(f) Then
                ' A message box keeps its text in a non-public field read by reflection; a form
                ' without that field is noted by its title.
                Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Texts.Add(If(message Is Nothing, f.Text, CStr(message.GetValue(f))))
                ' A modal form beyond the queued answers is closed without a result.
                If answers.Count > 0 Then answers.Dequeue()(f) Else f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing the timer stops the ticks, so modal windows opened later are no longer
        ' answered by this instance.
        ticker.Dispose()
    End Sub
End Class
