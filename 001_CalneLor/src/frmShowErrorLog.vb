' Shows an error log, warnings and a stack trace in tabs, and lets the user mail the selected tab
' through Outlook or post the error text as JSON to a Teams workflow. Load stores the current
' error text in the settings and clears the posted flag when that text has changed. The posting
' functions set the flag after a successful upload, and Shown checks it, so the same error text is
' offered for automatic posting only once. Shown can ask for a ticket ID and then click the Teams
' menu item in code, which trims the text and calls PostMsTeamsAdaptiveCard.
Imports System.Net
Imports Newtonsoft.Json

Public Class frmShowErrorLog
    Private m_FileName As String
    Private m_VposVersion As String
    ''' <summary>
    ''' Set only by the prompt in Shown. When it is non-empty, the posts add a Ticket-ID fact or a
    ''' ticket link action.
    ''' </summary>
    Private m_TicketId As String

    ''' <summary>
    ''' Holds the mail item built by the most recent MenuSendMail_Click; each click replaces it with
    ''' a new item.
    ''' </summary>
    Private WithEvents EItem As Microsoft.Office.Interop.Outlook.MailItem

    Public Property FileName As String
        Get
            Return m_FileName
        End Get
        Set(value As String)
            m_FileName = value
        End Set
    End Property

    ''' <summary>
    ''' In Shown, an empty value or a value containing "T" stops the automatic post. The posting
    ''' functions replace an empty value with "???" and keep that value in the field.
    ''' </summary>
    Public Property VposVersion As String
        Get
            Return m_VposVersion
        End Get
        Set(value As String)
            m_VposVersion = value
        End Set
    End Property

    ''' <summary>
    ''' Creates a plain-text mail item in the Sent Mail folder and fills its recipient, subject and
    ''' body from whichever tab is selected.
    ''' </summary>
    Private Sub MenuSendMail_Click(sender As Object, e As EventArgs) Handles MenuSendMail.Click
        'HTML e-mail erzeugen
        Dim EApp = New Microsoft.Office.Interop.Outlook.Application()
        Dim ONs = EApp.GetNamespace("MAPI")
        Dim [OF] = ONs.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderSentMail)
        EItem = [OF].Items.Add(Microsoft.Office.Interop.Outlook.OlItemType.olMailItem)
        EItem.BodyFormat = Microsoft.Office.Interop.Outlook.OlBodyFormat.olFormatPlain

        ' Tabs are matched by their Name strings, so renaming a tab in the designer sends it to
        ' the Case Else branch.
        Select Case tabConErrorLog.SelectedTab.Name
            Case "tabErrorLog"
                EItem.To = "support@errorlog.example"
                EItem.Subject = "JIM - Error Log"
                ' Appends the tab's text to whatever body the new item already has.
                EItem.Body = EItem.Body + rTxtErrors.Text

            Case "tabWarnings"
                EItem.Subject = "JIM - Warnings"
                EItem.Body = EItem.Body + rTxtWarnings.Text
            Case "tabStackTrace"
                EItem.To = "support@errorlog.example"
                EItem.Subject = "JIM - Stack Trace"
                EItem.Body = EItem.Body + rTxtStackTrace.Text

            Case Else
                EItem.Subject = "A message from JIM"
                EItem.Body = EItem.Body + rTxtWarnings.Text
        End Select

        ' Display(False) opens the mail non-modally, so this form stays usable while the mail is
        ' edited.
        EItem.Display(False)
    End Sub

    Private Sub frmShowErrorLog_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' An empty error text leaves the stored settings as they are.
        If rTxtErrors.Text = "" Then
            'Nichts tun
        Else
            ' A new error text resets the posted flag, so Shown will offer to post this text once.
            If My.Settings.frmShowErrorLogLastErrorMsg <> rTxtErrors.Text Then
                My.Settings.frmShowErrorLogLastErrorMsg = rTxtErrors.Text
                My.Settings.frmShowErrorLogLastErrorMsgPostetd = False
                My.Settings.Save()
            End If
        End If


        ' The Teams menu is shown only under the same test that Shown applies before it clicks the
        ' item.
        If GlobalIsAllowedToPostInTeams And rTxtErrors.Text <> "" Then
            MenuPostInMSTeams.Visible = True
            ToolStripMenuItem2.Visible = True
        End If
    End Sub

    Private Sub TestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestToolStripMenuItem.Click
        MsgBox(tabConErrorLog.SelectedTab.Name)
    End Sub

    Private Sub MenuEditSourceText_Click(sender As Object, e As EventArgs) Handles MenuEditSourceText.Click
        OpenDocument(m_FileName)
    End Sub

    Private Sub frmShowErrorLog_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview is set in the designer, so the form gets Escape before the focused
        ' RichTextBox.
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub MenuPostInMSTeams_Click(sender As Object, e As EventArgs) Handles MenuPostInMSTeams.Click
        Dim isPostingAllowed As Boolean = True
        If Not isPostingAllowed Then
            MsgBox("This function is not yet activated for your account.", MsgBoxStyle.Exclamation)
        Else
            Dim message As String = rTxtErrors.Text
            ' The replaced sentence becomes five dashes, and a dash run at the start is stripped
            ' below. For example, that sentence followed by a space and "X" becomes "-----" + "
            ' X", and Substring(6) then leaves "X".
            message = message.Replace("Der angegebene Schlüssel war nicht im Wörterbuch angegeben.", "-----")

            'Max. 600 Zahlen/Zeichen für Adaptive Cards
            If message.Length > 600 Then message = message.Substring(0, 600)

            'Wenn das erste Zeichen nach dem Ersetzen ein "-" ist nur Anfangsstriche entfernen
            If message.Length > 5 AndAlso message.Substring(0, 5) = "-----" Then message = message.Substring(6)

            ' The upload runs synchronously on the UI thread, so the main form shows a wait cursor
            ' for the whole blocking call.
            My.Forms.frmMain.Cursor = Cursors.WaitCursor

            Dim res As Boolean = PostMsTeamsAdaptiveCard(message)
            My.Forms.frmMain.Cursor = Cursors.Default
            ' The item is disabled after any attempt, whether it succeeded or failed, so each form
            ' allows one manual post.
            MenuPostInMSTeams.Enabled = False
            If res Then
                MsgBox("The message was successfully posted in MS-Teams.", MsgBoxStyle.Information)
            Else
                MsgBox("The message could not be posted in MS-Teams.", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a section-based message whose facts are the two versions, the user name and an
    ''' optional ticket ID, and posts it to a fixed workflow URL. It returns True only if the upload
    ''' did not throw.
    ''' </summary>
    Private Function PostMsTeamsMessage(message As String) As Boolean
        Const url As String = "https://prod-57.westeurope.logic.azure.com:443/workflows/<WORKFLOW_ID>/triggers/manual/paths/invoke?api-version=2016-06-01&sp=%2Ftriggers%2Fmanual%2Frun&sv=1.0&sig=<SIGNATURE>"

        Dim clnt As New Net.WebClient()
        clnt.Headers.Add("Content-Type:application/json")

        ' Gives the fact a placeholder value when no version was supplied; the field keeps "???"
        ' afterwards.
        If m_VposVersion = "" Then m_VposVersion = "???"

        'Get JIM-Version
        Dim jimVersion As String = FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileVersion

        'Add section with summary facts
        Dim msgSection As New Section
        Dim msgFact As Fact
        msgFact = New Fact With {
            .name = "VPOS-Version",
            .value = m_VposVersion
        }
        msgSection.facts.Add(msgFact)

        msgFact = New Fact With {
            .name = "JIM-Version",
            .value = jimVersion
        }
        msgSection.facts.Add(msgFact)

        msgFact = New Fact With {
            .name = "Username",
            .value = System.Environment.UserName
        }
        msgSection.facts.Add(msgFact)

        If m_TicketId <> "" Then
            msgFact = New Fact With {
                .name = "Ticket-ID",
                .value = m_TicketId
            }
            msgSection.facts.Add(msgFact)
        End If

        'Add Action with link to POS-Journal-Doc
        Dim msgTarget As New Target With {
            .os = "default",
            .uri = "http://download.service.example/documentation/protdoc/VPOS_Journal_en.pdf"
        }
        Dim msgTargets As New List(Of Target)
        msgTargets.Add(msgTarget)

        Dim msgAction As New Action With {
            .name = "Open Journal Doku",
            .targets = msgTargets,
            .type = "OpenUri"
        }
        Dim msgActions As New List(Of Action)
        msgActions.Add(msgAction)

        Dim msgPotentialAction As New PotentialAction With {
            .context = "http://schema.org",
            .type = "ViewAction",
            .name = "Open Journal Doku",
            .target = New String() {"http://download.service.example/documentation/protdoc/VPOS_Journal_en.pdf"}
        }

        Dim msg As MsgPostMsTeamsMessage = New MsgPostMsTeamsMessage()
        msg.sections.Add(msgSection)
        ' Wrapping the text in pre tags keeps the line breaks and column layout of the log.
        msg.text = "<pre>" + message + "</pre>"

        'Convert to JSON
        Dim jsonMsg As String = JsonConvert.SerializeObject(msg)

        ' The posted flag is saved only after a successful upload. Any exception gives False, and
        ' the client is disposed on both paths.
        Try
            ' Pass the JSON to our wrapper
            clnt.UploadString(url, jsonMsg)

            My.Settings.frmShowErrorLogLastErrorMsgPostetd = True
            My.Settings.Save()
            Return True
        Catch ex As Exception
            Return False
        Finally
            clnt.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Posts an Adaptive Card to the URL stored in the settings. The card has a bold heading, a
    ''' line with the record number and field 1, and a fact set. Its actions open the journal
    ''' document, optionally open the ticket, and expand a card that holds the full text as a code
    ''' block.
    ''' </summary>
    Private Function PostMsTeamsAdaptiveCard(message As String) As Boolean
        Dim url As String = My.Settings.frmShowErrorLogMsTeamsUrl

        Dim clnt As New Net.WebClient()
        clnt.Headers.Add("Content-Type:application/json")

        If m_VposVersion = "" Then m_VposVersion = "???"

        'Get JIM-Version
        Dim jimVersion As String = FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileVersion

        'Send an Adaptive Card to the Teams-Workflow
        Dim msgMain As MsgPostMsTeamsAdaptiveCard = New MsgPostMsTeamsAdaptiveCard()
        msgMain.type = "Application/JSON"
        Dim Attachment As New AcAttachment
        Attachment.contentType = "object"

        Dim msgContent As New AcContent
        msgContent.type = "AdaptiveCard"
        msgContent.version = "1.4"

        'Add Body-Tabs
        Dim msgBody As AcBody
        msgBody = New AcBody With {
            .type = "TextBlock",
            .text = "Unknown journal entry received",
            .separator = True,
            .weight = "bolder"
        }
        msgContent.body.Add(msgBody)

        'Insert RecNo and Field 1 from first Line of Journalentry (optional TicketId)
        msgBody = New AcBody With {
            .type = "TextBlock"
        }
        ' Splitting on LF alone leaves a trailing CR on each line of CRLF text, and that CR ends
        ' up in the extracted values.
        Dim codeLines As String() = message.Split(ChrW(10))
        For Each codeLine As String In codeLines
            ' The Contains test guarantees that the line is at least 8 characters long, so
            ' Substring(0, 8) cannot throw. A later matching line overwrites the text, while a
            ' field-1 line appends to it. For example, "RecNo = 42" and then "1 = ABC" give
            ' "Record No = 42 - Field 1 = ABC".
            If codeLine.Contains("RecNo = ") AndAlso codeLine.Substring(0, 8) = "RecNo = " Then msgBody.text = "Record No = " + codeLine.Substring(8)
            If codeLine.Contains("1 = ") AndAlso codeLine.Substring(0, 4) = "1 = " Then
                msgBody.text += " - Field 1 = " + codeLine.Substring(4)
            End If
        Next
        msgBody.fontType = "monospace"


        msgContent.body.Add(msgBody)
        ' Drops the last character of message; an empty message gives an empty snippet.
        msgBody = New AcBody With {
            .type = "CodeBlock",
            .codeSnippet = message.Substring(0, Math.Max(message.Length - 1, 0)),
            .language = "PlainText"
        }

        'Add section with summary facts
        Dim msgFactSet As New AcBody
        msgFactSet.type = "FactSet"
        Dim msgFact1 As New AcFact With {
            .title = "VPOS-Version",
            .value = m_VposVersion
        }
        msgFactSet.facts.Add(msgFact1)

        Dim msgFact2 As New AcFact With {
            .title = "JIM-Version",
            .value = jimVersion
        }
        msgFactSet.facts.Add(msgFact2)

        Dim msgFact3 As New AcFact With {
            .title = "Username",
            .value = System.Environment.UserName
        }
        msgFactSet.facts.Add(msgFact3)

        msgContent.body.Add(msgFactSet)

        'Add Action with link to POS-Journal-Doc
        Dim msgActionJournalDocs As New AcAction With {
            .type = "Action.OpenUrl",
            .title = "View POS Journal",
            .url = "http://download.service.example/documentation/protdoc/VPOS_Journal_en.pdf"
        }
        msgContent.actions.Add(msgActionJournalDocs)

        'Add Action with link to ticket
        If m_TicketId <> "" Then
            Dim msgActionTicket As New AcAction With {
                .type = "Action.OpenUrl",
                .title = "View Ticket",
                .url = "https://helpdesk.example/agent/tickets/" + m_TicketId
            }
            msgContent.actions.Add(msgActionTicket)
        End If

        'Add Action with Code
        Dim msgActionCode As New AcCard
        ' The code block is not added to the main body; it appears only after the user expands the
        ' "View Code" action.
        msgActionCode.body.Add(msgBody)
        Dim msgActionCodeWrapper As New AcAction With {
            .type = "Action.ShowCard",
            .title = "View Code",
            .card = msgActionCode
        }
        msgContent.actions.Add(msgActionCodeWrapper)

        Attachment.content = msgContent
        ' After the attachment is added, the whole object is serialized indented, and any property
        ' left at Nothing is omitted from the JSON.
        msgMain.attachments.Add(Attachment)

        'Convert to JSON
        Dim jsonMsg As String = JsonConvert.SerializeObject(msgMain, Formatting.Indented, New JsonSerializerSettings() With {
            .NullValueHandling = NullValueHandling.Ignore})

        Try
            ' Pass the JSON to our wrapper
            clnt.UploadString(url, jsonMsg)

            My.Settings.frmShowErrorLogLastErrorMsgPostetd = True
            My.Settings.Save()
            Return True
        Catch ex As Exception
            Return False
        Finally
            clnt.Dispose()
        End Try
    End Function

    'Wenn das Fenster angezeigt wird, kann direkt ein Post in MS-Teams gesendet werden.
    Private Sub frmShowErrorLog_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Once the current error text has been posted, reopening the form does not ask again.
        If My.Settings.frmShowErrorLogLastErrorMsgPostetd Then
            Exit Sub
        End If

        If GlobalIsAllowedToPostInTeams And rTxtErrors.Text <> "" Then
            'Nur Teams-Meldungen zu unbekannten Buchungen/Feldern posten, wenn VPOS-Version mitgegeben wurde
            If m_VposVersion <> "" Then
                'Eine Abfrage der Zendesk-ID ist nur nötig wenn die Meldung nicht selbst-erzeugt ist (VPOS-Version inkl. T)
                If Not m_VposVersion.Contains("T") Then
                    ' The question is asked only when the flag is unset, posting is allowed, the
                    ' error text is non-empty and the version is non-empty without a "T".
                    Dim res = MsgBox("Do you want to post the unknown journal entries?", vbYesNo + vbQuestion, "Unknown journal entries")
                    If res = vbNo Then Exit Sub
                    ' Cancel or an empty entry gives an empty string, which leaves m_TicketId
                    ' empty, so the card has no ticket action.
                    Dim ticketId = InputBox("To avoid unnecessary queries and to be able to process the unknown journal entries more quickly, please enter the Zendesk ticket ID.", "Please enter the ticket ID")
                    If String.IsNullOrEmpty(ticketId) Then
                        m_TicketId = ""
                    Else
                        m_TicketId = ticketId
                    End If
                    ' This runs the same path as a manual click, including the 600-character trim
                    ' and disabling the item afterwards.
                    MenuPostInMSTeams.PerformClick()
                End If
            End If
        End If


    End Sub

End Class
