Imports CalneLor

' Forms are built and the console redirected by tests in several classes; libgdiplus crashes
' when forms are built on two threads at once, and one test would read another's output.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' What the stand-ins print while the program runs an action.
Friend Module StandIn

    ''' <summary>
    ''' Console.Out is swapped for a StringWriter while run executes and restored in Finally, even
    ''' when run throws. Otherwise a failing test would leave the console redirected for the next
    ''' one.
    ''' </summary>
    Function Printed(ByVal run As System.Action) As String
        Dim out As New StringWriter, stdout As TextWriter = Console.Out
        Console.SetOut(out)
        Try
            run()
        Finally
            Console.SetOut(stdout)
        End Try
        ' CRLF becomes LF so that expected strings can use vbLf alone.
        Return out.ToString.Replace(vbCrLf, vbLf)
    End Function

End Module

''' <summary>
''' Each test compares the console text of a mail draft: header lines for the recipient and the
''' subject, then the body.
''' </summary>
Public Class MailTests

    <Fact>
    Public Sub RegistrationDraftAsksForTheLicence()
        ' Call lets a member of a New expression stand as a statement.
        Dim text As String = Printed(Sub() Call New frmMain().MenuRegistration.PerformClick())
        Assert.StartsWith("Outlook draft" & vbLf & "To: register@software.example" & vbLf & "Subject: Lizenzanforderung für JIM" & vbLf &
                          "<span style='font-size:11.0pt;font-family:""Calibri"" '>JIM-Version: ", text)
        Assert.Contains("JIM-Licsence key: ", text)
    End Sub

    <Fact>
    Public Sub ErrorLogDraftCarriesTheErrors()
        Dim frm As New frmShowErrorLog
        frm.rTxtErrors.Text = "Line 7: unknown record"
        ' The error log draft has a fixed recipient and subject, and the error text as its body.
        Assert.Equal("Outlook draft" & vbLf & "To: support@errorlog.example" & vbLf & "Subject: JIM - Error Log" & vbLf &
                     "Line 7: unknown record" & vbLf, Printed(AddressOf frm.MenuSendMail.PerformClick))
    End Sub

    <Fact>
    Public Sub TextInfosDraftCarriesTitleAndText()
        Dim frm As New frmShowTextInfos With {.Text = "Receipt 12"}
        frm.RichTextBox1.Text = "Total 12,50"
        ' Without a recipient the To line stays empty; the subject is "JIM - " followed by the
        ' window title.
        Assert.Equal("Outlook draft" & vbLf & "To: " & vbLf & "Subject: JIM - Receipt 12" & vbLf & "Total 12,50" & vbLf,
                     Printed(AddressOf frm.MenuSendMail.PerformClick))
    End Sub

    <Fact>
    Public Sub JournalDetailsDraftOfTheDocumentationIsHtml()
        Dim frm As New frmShowJournalDetails With {.Text = "Record 3"}
        ' With the documentation tab selected, the body is the second rich text as HTML. Spaces
        ' become &nbsp; and line breaks <br>, inside a Courier New span.
        frm.TabControl1.SelectedTab = frm.TabSourceDoc
        frm.RichTextBox2.Text = "Field 1" & vbLf & "Value"
        Assert.Equal("Outlook draft" & vbLf & "To: " & vbLf & "Subject: JIM - Record 3" & vbLf &
                     "<span style='font-size:10.0pt;font-family:""Courier New"" '>Field&nbsp;1<br>Value</span>" & vbLf,
                     Printed(AddressOf frm.MenuSendMail.PerformClick))
    End Sub

End Class
