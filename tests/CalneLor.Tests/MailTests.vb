Imports CalneLor

' What the stand-ins print, and the menu items of the program's forms.
Friend Module StandIn

    Function Printed(ByVal run As System.Action) As String
        Dim out As New StringWriter, stdout As TextWriter = Console.Out
        Console.SetOut(out)
        Try
            run()
        Finally
            Console.SetOut(stdout)
        End Try
        Return out.ToString.Replace(vbCrLf, vbLf)
    End Function

    ' The program's forms keep their controls and menu items in Friend members.
    Function Member(Of T)(ByVal frm As Form, ByVal name As String) As T
        Return CType(frm.GetType.GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(frm), T)
    End Function

    Function Clicked(ByVal frm As Form, ByVal item As String) As String
        Return Printed(Sub() Member(Of ToolStripItem)(frm, item).PerformClick())
    End Function

End Module

<Collection("Console")>
Public Class MailTests

    <Fact>
    Public Sub RegistrationDraftAsksForTheLicence()
        Dim text As String = Clicked(New frmMain, "MenuRegistration")
        Assert.StartsWith("Outlook draft" & vbLf & "To: register@software.example" & vbLf & "Subject: Lizenzanforderung für JIM" & vbLf &
                          "<span style='font-size:11.0pt;font-family:""Calibri"" '>JIM-Version: ", text)
        Assert.Contains("JIM-Licsence key: ", text)
    End Sub

    <Fact>
    Public Sub ErrorLogDraftCarriesTheErrors()
        Dim frm As New frmShowErrorLog
        Member(Of RichTextBox)(frm, "rTxtErrors").Text = "Line 7: unknown record"
        Assert.Equal("Outlook draft" & vbLf & "To: support@errorlog.example" & vbLf & "Subject: JIM - Error Log" & vbLf &
                     "Line 7: unknown record" & vbLf, Clicked(frm, "MenuSendMail"))
    End Sub

    <Fact>
    Public Sub TextInfosDraftCarriesTitleAndText()
        Dim frm As New frmShowTextInfos With {.Text = "Receipt 12"}
        Member(Of RichTextBox)(frm, "RichTextBox1").Text = "Total 12,50"
        Assert.Equal("Outlook draft" & vbLf & "To: " & vbLf & "Subject: JIM - Receipt 12" & vbLf & "Total 12,50" & vbLf, Clicked(frm, "MenuSendMail"))
    End Sub

    <Fact>
    Public Sub JournalDetailsDraftOfTheDocumentationIsHtml()
        Dim frm As New frmShowJournalDetails With {.Text = "Record 3"}
        Member(Of TabControl)(frm, "TabControl1").SelectedTab = Member(Of TabPage)(frm, "TabSourceDoc")
        Member(Of RichTextBox)(frm, "RichTextBox2").Text = "Field 1" & vbLf & "Value"
        Assert.Equal("Outlook draft" & vbLf & "To: " & vbLf & "Subject: JIM - Record 3" & vbLf &
                     "<span style='font-size:10.0pt;font-family:""Courier New"" '>Field&nbsp;1<br>Value</span>" & vbLf, Clicked(frm, "MenuSendMail"))
    End Sub

End Class
