' Provides a rich-text scratch pad, shown as an MDI child of frmMain, that can be saved to and
' loaded from RTF files. The m_rTextSaved flag links the handlers: any text change clears it, a
' successful save or load sets it, and the Closing handler reads it to decide whether to ask
' before discarding text. A menu command takes JSON found in the clipboard text or the current
' selection, pretty-prints it with Json.NET and opens the result in a new worksheet. A pin button
' moves the form between docked and free-floating, and shows its own menu strip only while
' floating.
Imports Newtonsoft.Json.Linq

Public Class frmWorksheet
    ''' <summary>
    ''' False until a save or load succeeds; any edit, including text set by code, resets it.
    ''' </summary>
    Private m_rTextSaved As Boolean = False

    Private Sub frmWorksheet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MenuStrip1.Visible = False
        RichTextBox1.Font = New System.Drawing.Font("Courier New", 10, FontStyle.Regular)
        RichTextBox1.DetectUrls = True
    End Sub

    Private Sub frmWorksheet_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Empty text never prompts, so a new or cleared pad closes without asking.
        If (RichTextBox1.TextLength > 0 And Not m_rTextSaved) Then
            Select Case MsgBox("Do you want to save the changes?", vbQuestion Or vbYesNoCancel)
                Case MsgBoxResult.Yes
                    ' A cancelled save dialog also cancels the close, so the unsaved text stays
                    ' open.
                    If Not SaveWorksheet() Then
                        e.Cancel = True
                    End If
                Case MsgBoxResult.No

                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub RichTextBox1_TextChanged(sender As Object, e As EventArgs) Handles RichTextBox1.TextChanged
        m_rTextSaved = False
    End Sub

    Private Sub MenuSaveWorksheet_Click(sender As Object, e As EventArgs) Handles MenuSaveWorksheet.Click
        SaveWorksheet()
    End Sub


    Private Function SaveWorksheet() As Boolean
        Dim saveFileDialog1 As New SaveFileDialog()

        saveFileDialog1.Filter = "RTF-Format (*.rtf)|*.rtf"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True
        ' The five folders from the option settings appear as shortcuts in the dialog's side pane.
        saveFileDialog1.CustomPlaces.Add(My.Settings.frmOptionsPathFilter)
        saveFileDialog1.CustomPlaces.Add(My.Settings.frmOptionsPathViews)
        saveFileDialog1.CustomPlaces.Add(My.Settings.frmOptionsPathJournal)
        saveFileDialog1.CustomPlaces.Add(My.Settings.frmOptionsPathVpp)
        saveFileDialog1.CustomPlaces.Add(My.Settings.frmOptionsPathUserDefined)

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            RichTextBox1.SaveFile(saveFileDialog1.FileName, RichTextBoxStreamType.RichText)
            m_rTextSaved = True
            Return True
        End If
        Return False
    End Function

    Private Sub MenuOpenWorksheet_Click(sender As Object, e As EventArgs) Handles MenuOpenWorksheet.Click
        Dim openFileDialog1 As New OpenFileDialog()

        openFileDialog1.Filter = "RTF-Format (*.rtf)|*.rtf"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = True
        openFileDialog1.Multiselect = False
        openFileDialog1.CustomPlaces.Add(My.Settings.frmOptionsPathFilter)
        openFileDialog1.CustomPlaces.Add(My.Settings.frmOptionsPathViews)
        openFileDialog1.CustomPlaces.Add(My.Settings.frmOptionsPathJournal)
        openFileDialog1.CustomPlaces.Add(My.Settings.frmOptionsPathVpp)
        openFileDialog1.CustomPlaces.Add(My.Settings.frmOptionsPathUserDefined)

        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            RichTextBox1.LoadFile(openFileDialog1.FileName, RichTextBoxStreamType.RichText)
            ' Set after LoadFile because loading raises TextChanged, which clears the flag; the
            ' text just loaded counts as saved.
            m_rTextSaved = True
        End If
    End Sub

    Private Sub DecodeJSONStringToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DecodeJSONStringToolStripMenuItem.Click
        Dim srcTxt = ""
        Dim decodedText = ""

        ' Clipboard text takes priority, and the selection is used only when the clipboard holds
        ' no text.
        If Clipboard.ContainsText() Then
            srcTxt = Clipboard.GetText()
        Else
            srcTxt = RichTextBox1.SelectedText
        End If

        If srcTxt = "" Then
            Exit Sub
        End If

        Try
            decodedText = DecodeJsonString(srcTxt)
            ' Unchanged output means no brackets were found or the JSON could not be parsed, so no
            ' new pad opens.
            If decodedText = srcTxt Then
                Exit Sub
            End If
        Catch ex As Exception
            ' Text that cannot be decoded opens no pad either.
            Exit Sub
        End Try

        Dim frm As New frmWorksheet()

        frm.MdiParent = frmMain
        ' Assigning the text raises TextChanged in the new form, so it starts unsaved and asks
        ' before closing.
        frm.RichTextBox1.Text = decodedText & vbNewLine
        frm.Show()

        ' With the clipboard cleared, running the command again falls back to the selection
        ' instead of decoding the same text twice.
        Clipboard.Clear()
    End Sub

    Public Function DecodeJsonString(txt As String) As String
        ' Object braces are tried first, and brackets only when either brace is missing.
        Dim idxStart = txt.IndexOf("{")
        Dim idxEnd = txt.LastIndexOf("}")

        If idxStart < 0 Or idxEnd < 0 Then
            idxStart = txt.IndexOf("[")
            idxEnd = txt.LastIndexOf("]")
        End If
        If idxStart < 0 Or idxEnd < 0 Then
            Return txt
        End If

        Dim preText = txt.Substring(0, idxStart)
        Dim postText = txt.Substring(idxEnd + 1)
        ' The length is the whole text minus prefix and suffix: for "x[1,2]y", idxStart is 1 and
        ' idxEnd is 5, preText is "x" and postText is "y", so the length 7-1-1=5 yields "[1,2]".
        Dim jsonText = txt.Substring(idxStart, txt.Length - preText.Length - postText.Length)
        Dim decodedText = ""

        Try
            decodedText = JToken.Parse(jsonText).ToString(Newtonsoft.Json.Formatting.Indented)
            Return preText & decodedText & postText
        Catch ex As Exception
            ' Unparsable JSON comes back unchanged, so the caller gets text equal to its input and
            ' opens nothing.
            Return preText & jsonText & postText
        End Try
    End Function

    Private Sub RichTextBox1_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles RichTextBox1.LinkClicked
        Dim result As MsgBoxResult = MsgBox("Open external link?", vbQuestion Or vbYesNo)

        If (result = MsgBoxResult.Yes) Then
            System.Diagnostics.Process.Start(e.LinkText)
        End If
    End Sub

    Private Sub ToolStripPinStatus_Click(sender As Object, e As EventArgs) Handles ToolStripPinStatus.Click
        ' Any tag other than "Mdi", including an unset one, takes the docking branch.
        If ToolStripPinStatus.Tag = "Mdi" Then
            ToolStripPinStatus.Tag = "Window"
            ToolStripPinStatus.Image = My.Resources.icons8_stecknadel_164
            GUI_Tools.LeaveMdiParent(Me)
            MdiParent = Nothing
            MenuStrip1.Visible = True
        Else
            ToolStripPinStatus.Tag = "Mdi"
            ToolStripPinStatus.Image = My.Resources.icons8_stecknadel_162
            MdiParent = frmMain
            MenuStrip1.Visible = False
            ' Mono keeps the old focus flag after MdiParent is set again: move the focus away and back so keys arrive.
            ToolStrip1.Focus()
            RichTextBox1.Focus()
        End If
    End Sub

End Class
