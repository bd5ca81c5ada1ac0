''' <summary>
''' Provides an editor where the user writes an SQLite query in a rich text box, inserts table names
''' from a drop-down, and runs the query to show its rows in a new report window under the main MDI
''' form. The query text persists between sessions as RTF in application settings. It is restored
''' when the form is shown and written back when the form closes. Queries can also be loaded from
''' and saved to .sql files, which are handled as RTF rather than plain text. Running a query closes
''' this form, which triggers the settings save.
''' </summary>
Public Class frmSQLiteQuery
    Private Sub MenuClear_Click(sender As Object, e As EventArgs) Handles MenuClear.Click
        RichTextBox1.Text = ""
    End Sub

    Private Sub MenuLoadQuery_Click(sender As Object, e As EventArgs) Handles MenuLoadQuery.Click
        Dim Dialog As New OpenFileDialog
        Dialog.Filter = "SQLite Query (*.sql)|*.sql"
        Dialog.FilterIndex = 1
        Dialog.Multiselect = False
        Dialog.InitialDirectory = My.Settings.frmOptionsPathFilter
        If Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' LoadFile in RichText mode expects RTF content, so a file that is not RTF raises
                ' an exception, which is reported in a message box.
                RichTextBox1.LoadFile(Dialog.FileName, RichTextBoxStreamType.RichText)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub

    Private Sub MenuSaveQuery_Click(sender As Object, e As EventArgs) Handles MenuSaveQuery.Click
        Dim Dialog As New SaveFileDialog
        Dialog.Filter = "SQLite Query (*.sql)|*.sql"
        Dialog.FilterIndex = 1
        Dialog.InitialDirectory = My.Settings.frmOptionsPathFilter
        If Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' RichNoOleObjs writes RTF with embedded OLE objects replaced by spaces, so the saved
            ' file is RTF that LoadFile can read back.
            RichTextBox1.SaveFile(Dialog.FileName, RichTextBoxStreamType.RichNoOleObjs)
        End If
    End Sub

    Private Sub frmSQLiteQuery_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolStripSQLiteTables.DropDownItems.Add("report_header")
        ToolStripSQLiteTables.DropDownItems.Add("report_transactionsplus")
        ToolStripSQLiteTables.DropDownItems.Add("report_operators")
        ToolStripSQLiteTables.DropDownItems.Add("report_departments")
        ToolStripSQLiteTables.DropDownItems.Add("report_plus")
        ToolStripSQLiteTables.DropDownItems.Add("journal_plus")
        ' Turning AutoSize off lets the fixed width of 100 take effect.
        ToolStripSQLiteTables.AutoSize = False
        ToolStripSQLiteTables.Width = 100
    End Sub

    Private Sub ToolStripSQLTables_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStripSQLiteTables.DropDownItemClicked
        With RichTextBox1
            ' Clicking report_plus appends "[report_plus] " with a trailing space. Reassigning
            ' Text turns the content into plain text, so earlier formatting is lost.
            .Text &= "[" + e.ClickedItem.Text + "] "
            ' This moves the caret to the end so typing continues after the inserted name.
            .Select(.TextLength, 0)
        End With
    End Sub

    Private Sub MenuBtnExecute_Click(sender As Object, e As EventArgs) Handles MenuBtnExecute.Click
        If RichTextBox1.Text = "" Then Exit Sub
        Dim SQLite As New SQLite_Functions
        Dim Table As DataTable = SQLite.ReadTable(RichTextBox1.Text)
        Dim frm As New frmReport
        frm.MdiParent = frmMain
        frm.Text = "SQLite Query"
        frm.ToolStripButtonColorGrid.Enabled = False
        frm.ToolStripShowDiff.Enabled = False
        frm.DataGridView1.DataSource = Table
        frm.Show()
        ' Closing raises FormClosed, which stores the query text before the report is used.
        Me.Close()
    End Sub

    Private Sub frmSQLiteQuery_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        LoadSettings()
        If My.Settings.frmOptionsCreateSqLiteDb = False Then MsgBox("The creation of an up-to-date database is disabled in the program options." + vbCrLf + "Therefore, queries will refer to an outdated database.", vbExclamation + vbOKOnly, "Warning")
    End Sub

    Private Sub frmSQLiteQuery_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaveSettings()
    End Sub

    Private Sub LoadSettings()
        Try
            ' Assigning SelectedRtf inserts at the caret. If the stored value is not valid RTF, it
            ' is shown as plain text instead.
            RichTextBox1.SelectedRtf = My.Settings.frmSQLiteQueryRtfText
        Catch ex As Exception
            RichTextBox1.Text = My.Settings.frmSQLiteQueryRtfText
        End Try
    End Sub

    Public Sub SaveSettings()
        ' Whitespace-only text is not saved, so the previously stored query is kept.
        If Trim(RichTextBox1.Text) = "" Then Exit Sub
        ' SelectedRtf covers only the selection, so all text is selected to capture it and then
        ' deselected.
        RichTextBox1.SelectAll()
        My.Settings.frmSQLiteQueryRtfText = RichTextBox1.SelectedRtf
        RichTextBox1.DeselectAll()
        My.Settings.Save()
    End Sub

    Private Sub frmSQLiteQuery_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview lets the form see Escape even while the text box has focus.
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

End Class
