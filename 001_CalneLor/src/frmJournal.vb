''' <summary>
''' Journal window: shows the JournalTable of one imported journal file and opens the details,
''' source text, filter, error log, report and view windows for it.
''' </summary>
Public Class frmJournal

    ''' <summary>
    ''' Set by frmMain for dump exports before the import; otherwise the error log gets the version
    ''' read from the journal header.
    ''' </summary>
    Public VposVersion As String
    ''' <summary>
    ''' Holds this window's imported data for its whole life: the grid, the filter, the report
    ''' windows and the error log all read its tables and texts, and nothing here assigns it a
    ''' second object.
    ''' </summary>
    Private m_Journal As New JournalFile
    ''' <summary>
    ''' Stays empty until ImportJnlFile runs; after that it feeds the title, the status size, the
    ''' source windows, the error log and the editor.
    ''' </summary>
    Private m_FileName As String = ""

    ''' <summary>
    ''' Imports the file and binds its JournalTable to the grid. Runs before Show; an import that
    ''' throws leaves the grid without columns.
    ''' </summary>
    Public Sub ImportJnlFile(ByVal FileName As String)
        m_FileName = FileName
        Me.Text = FileName
        Try
            m_Journal.Import(FileName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        ' Bound even when Import threw, so the grid shows whatever JournalTable holds;
        ' frmJournal_Load then finds no columns and skips the layout.
        DataGridView1.DataSource = m_Journal.JournalTable
        ShowStatus()
    End Sub

    Private Sub ShowStatus()
        ' DefaultView.Count counts only the rows that pass the current RowFilter, so after a
        ' filter this shows the filtered count, not the total.
        ToolStripStatusLabel1.Text = "Rows: " & m_Journal.JournalTable.DefaultView.Count & "    File size: " & GetFileSize(m_FileName)
    End Sub

    Private Sub frmJournal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' As in frmReport, the own menu is shown only outside frmMain, into whose menu it merges.
        MenuStrip1.Visible = (MdiParent Is Nothing)
        GUI_Tools.EnableDoubleBuffered(DataGridView1)
        If My.Settings.frmOptionsOpenCldWinMax And MdiParent IsNot Nothing Then WindowState = FormWindowState.Maximized
        ' Without this exit, the lookups by name below would return Nothing for the missing
        ' columns and throw.
        If DataGridView1.ColumnCount = 0 Then Exit Sub
        With DataGridView1
            ' The option lists are indexed by column; a list with fewer than two entries is unset,
            ' as in frmOptions.
            If My.Settings.frmOptionsVisibleColumns.Count > 1 Then
                For i As Integer = 0 To .ColumnCount - 1
                    ' Example: a list {"0","2","5"} shows columns 0, 2 and 5 and hides every other
                    ' one.
                    .Columns(i).Visible = My.Settings.frmOptionsVisibleColumns.Contains(i.ToString)
                Next
            End If
            ' Only the width list's length is checked; the display-index and frozen lists are read
            ' at the same indices because FormClosed always writes all three together. Val turns a
            ' non-numeric entry into 0.
            If My.Settings.frmOptionsColumnsWidth.Count >= .ColumnCount Then
                For i As Integer = 0 To .ColumnCount - 1
                    .Columns(i).Width = Val(My.Settings.frmOptionsColumnsWidth.Item(i))
                    .Columns(i).DisplayIndex = Val(My.Settings.frmOptionsColumnsDisplayIndex.Item(i))
                    .Columns(i).Frozen = Convert.ToBoolean(My.Settings.frmOptionsColumnsFrozen.Item(i))
                Next
            End If
            ' The three time columns share one format string from the options.
            .Columns("Date/time").DefaultCellStyle.Format = My.Settings.frmOptionsDefaultCellStyleFormat
            .Columns("Start").DefaultCellStyle.Format = My.Settings.frmOptionsDefaultCellStyleFormat
            .Columns("End").DefaultCellStyle.Format = My.Settings.frmOptionsDefaultCellStyleFormat
            If My.Settings.frmOptionsUserDefinedColumnInfoText <> "" Then .Columns("User defined").HeaderText = My.Settings.frmOptionsUserDefinedColumnInfoText
        End With
    End Sub

    Private Sub frmJournal_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If My.Settings.frmOptionsAutoMarkInColor Then ToolStripButtonColorGrid.PerformClick()
        If m_Journal.ErrOccurred Then ShowErrorLog()
    End Sub

    Private Sub frmJournal_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' With no columns there is nothing to save, so the layout stored by an earlier window is
        ' kept.
        If My.Settings.frmOptionsSaveColumnsWidth = False Or DataGridView1.ColumnCount = 0 Then Exit Sub
        ' The lists are cleared and refilled in column-index order, so entry i matches column i in
        ' the Load loop.
        My.Settings.frmOptionsColumnsWidth.Clear()
        My.Settings.frmOptionsColumnsDisplayIndex.Clear()
        My.Settings.frmOptionsColumnsFrozen.Clear()
        For Each col As DataGridViewColumn In DataGridView1.Columns
            My.Settings.frmOptionsColumnsWidth.Add(col.Width.ToString)
            My.Settings.frmOptionsColumnsDisplayIndex.Add(col.DisplayIndex.ToString)
            My.Settings.frmOptionsColumnsFrozen.Add(col.Frozen.ToString)
        Next
        ' Save raises SettingsSaving, where MySettings reassigns every value before writing.
        My.Settings.Save()
    End Sub

    Private Sub ToolStripButtonColorGrid_Click(sender As Object, e As EventArgs) Handles ToolStripButtonColorGrid.Click
        ' The time includes loading the palette as well as colouring the rows.
        Dim Watch As Stopwatch = Stopwatch.StartNew
        Dim RowColors As New Dictionary(Of String, Color)
        ' The palette of frmColors: its stored lists (LoadColors falls back to the defaults while
        ' they are unset) with custom colours on, else its defaults.
        Using Colors As New frmColors
            If My.Settings.frmOptionsUseCustomColors Then Colors.LoadColors() Else Colors.LoadDefaultColors()
            For Each sRow As DataGridViewRow In Colors.DataGridView1.Rows
                ' Rows with an empty first cell are skipped. A name that appears twice keeps the
                ' colour of its last row.
                If sRow.Cells(0).Value IsNot Nothing Then RowColors(sRow.Cells(0).Value.ToString) = sRow.Cells(1).Style.BackColor
            Next
        End Using
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' The match is exact and case-sensitive. A DBNull cell gives "", which matches only an
            ' entry named "".
            Dim Info As String = row.Cells("Receipt info").Value.ToString
            ' Rows with no matching name are not reset, so they keep any colour they already had.
            If RowColors.ContainsKey(Info) Then row.DefaultCellStyle.BackColor = RowColors(Info)
        Next
        If My.Settings.frmOptionsInternalsShowColorTime Then
            ToolStripStatusLabel2.Text = "Color time: " & Watch.ElapsedMilliseconds & " ms"
            ToolStripStatusLabel2.Visible = True
        End If
    End Sub

    Private Function SelectedRowsInOrder() As List(Of DataGridViewRow)
        ' SelectedRows is not in grid order, so the rows are sorted by index to follow the order
        ' of the file.
        Return DataGridView1.SelectedRows.Cast(Of DataGridViewRow).OrderBy(Function(r) r.Index).ToList
    End Function

    Private Function GetSourceText(ByVal Row As DataGridViewRow) As String
        Return m_Journal.GetPartOfSourceFile(Row.Cells("Line no start").Value, Row.Cells("Line no end").Value)
    End Function

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' RowIndex is -1 for the header row, which opens nothing.
        If e.RowIndex >= 0 Then MenuDetails.PerformClick()
    End Sub

    Private Sub MenuDetails_Click(sender As Object, e As EventArgs) Handles MenuDetails.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' CurrentRow is the focused row, which may not be among the selected rows.
        Dim SourceText As String = GetSourceText(DataGridView1.CurrentRow)
        Dim Details As New JournalDetails
        Try
            For Each Line As String In Split(SourceText, vbCrLf)
                If Line <> "" Then Details.SplitJournalLine(Line)
            Next
            ' Runs after every line has been split, so records still pending at the end are
            ' handled as well. If parsing throws, the window still opens with whatever was parsed
            ' before the error.
            Details.HandleLastJnlRecords()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Dim frm As New frmShowJournalDetails
        frm.DataGridViewDetails.DataSource = Details.JournalDetailsEvaluated
        frm.DataGridViewDetailsRaw.DataSource = Details.JournalDetailsRaw
        frm.RichTextBox1.Text = SourceText
        frm.FileName = m_FileName
        frm.Text = "Journal details - Index " & DataGridView1.CurrentRow.Cells("Index").Value.ToString
        frm.ShowDialog()
    End Sub

    Private Sub MenuSourceText_Click(sender As Object, e As EventArgs) Handles MenuSourceText.Click
        Dim Rows As List(Of DataGridViewRow) = SelectedRowsInOrder()
        If Rows.Count = 0 Then Exit Sub
        Dim frm As New frmShowTextInfos
        For Each Row As DataGridViewRow In Rows
            ' The blocks are appended in grid order, with no separator added between them.
            frm.RichTextBox1.AppendText(GetSourceText(Row))
        Next
        frm.LineStartNo = Rows(0).Cells("Line no start").Value.ToString
        frm.FileName = m_FileName
        frm.Text = "Source text - " & m_FileName
        frm.ShowDialog()
    End Sub

    Private Sub MenuFilter_Click(sender As Object, e As EventArgs) Handles MenuFilter.Click
        Dim frm As New frmFilter
        frm.ViewCols = m_Journal.ViewCols
        ' The window is modeless. Its events stay wired to this window, so each filter acts only
        ' on this journal's data.
        AddHandler frm.FilterJournalGrid, AddressOf FilterJournalGrid
        AddHandler frm.FilterJournalGridReset, AddressOf FilterJournalGridReset
        frm.Show()
    End Sub

    Private Sub FilterJournalGrid(ByVal sender As Object, ByVal FilterText As String)
        Try
            ' An invalid filter expression throws here. The message is shown and the status is
            ' still refreshed.
            m_Journal.JournalTable.DefaultView.RowFilter = FilterText
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        FilterChanged()
    End Sub

    Private Sub FilterJournalGridReset(ByVal sender As Object)
        ' An empty RowFilter shows every row.
        m_Journal.JournalTable.DefaultView.RowFilter = ""
        FilterChanged()
    End Sub

    Private Sub FilterChanged()
        ShowStatus()
        ' The grid's rows are new after a filter, so their colours are set again.
        If My.Settings.frmOptionsAutoMarkInColor Then ToolStripButtonColorGrid.PerformClick()
    End Sub

    Private Sub MenuResetFilter_Click(sender As Object, e As EventArgs) Handles MenuResetFilter.Click
        FilterJournalGridReset(Me)
    End Sub

    Private Sub MenuErrorLog_Click(sender As Object, e As EventArgs) Handles MenuErrorLog.Click
        ShowErrorLog()
    End Sub

    Private Sub ShowErrorLog()
        Dim frm As New frmShowErrorLog
        frm.FileName = m_FileName
        ' VposVersion, when set, takes precedence. A VposVersion of Nothing compares equal to ""
        ' in VB, so the version from the header is used then.
        frm.VposVersion = If(VposVersion <> "", VposVersion, m_Journal.VposVersion)
        frm.rTxtErrors.Text = m_Journal.ErrText
        frm.rTxtWarnings.Text = m_Journal.WarningText
        frm.rTxtStackTrace.Text = m_Journal.StackTraceText
        frm.ShowDialog()
    End Sub

    Private Sub MenuReport_Click(sender As Object, e As EventArgs) Handles MenuTransactions.Click, MenuOperators.Click, MenuDepartments.Click, MenuPlus.Click, MenuAmounts.Click
        ' The menu texts are the ReportTable table names.
        ShowReport(sender.Text, m_Journal.ReportTable.Tables(sender.Text))
    End Sub

    Private Sub MenuPluComparison_Click(sender As Object, e As EventArgs) Handles MenuPluComparison.Click
        Dim ReportFunctions As New Report_Functions
        Try
            ' CreatePluComparison takes nothing from this window's journal.
            ShowReport("Plu comparison", ReportFunctions.CreatePluComparison())
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub MenuRawData_Click(sender As Object, e As EventArgs) Handles MenuRawData.Click
        ShowReport("Raw Journal Data", m_Journal.RawJournalTable)
    End Sub

    ''' <summary>
    ''' Set up as frmSQLiteQuery sets up its result window; frmReport tells the kinds apart by title.
    ''' </summary>
    Private Sub ShowReport(ByVal Title As String, ByVal Data As Object)
        Dim frm As New frmReport
        ' Report windows always open inside frmMain, even when this journal window is not an MDI
        ' child.
        frm.MdiParent = frmMain
        frm.Text = Title
        frm.SoureceTextFileName = m_FileName
        ' The title decides which toolbar buttons work, so these strings must match the titles
        ' frmReport checks.
        frm.ToolStripButtonColorGrid.Enabled = (Title <> "Raw Journal Data")
        frm.ToolStripShowDiff.Enabled = (Title = "Plu comparison")
        frm.DataGridView1.DataSource = Data
        frm.Show()
    End Sub

    Private Sub MenuEditSource_Click(sender As Object, e As EventArgs) Handles MenuEditSource.Click
        OpenDocument(m_FileName)
    End Sub

    Private Sub MenuSaveView_Click(sender As Object, e As EventArgs) Handles MenuSaveView.Click
        Dim Dialog As New SaveFileDialog
        Dialog.Filter = "JIM-View (*.jv)|*.jv"
        Dialog.FilterIndex = 1
        Dialog.InitialDirectory = My.Settings.frmOptionsPathViews
        ' A cancelled dialog writes nothing.
        If Dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim Properties As New List(Of XML_Functions.ColumnProperties)
        For Each col As DataGridViewColumn In DataGridView1.Columns
            ' Columns are stored by Name, so a view can be loaded onto any journal grid that has
            ' the same column names.
            Properties.Add(New XML_Functions.ColumnProperties With {.Name = col.Name, .Width = col.Width, .Visible = col.Visible, .DisplayIndex = col.DisplayIndex, .Frozen = col.Frozen})
        Next
        Dim Xml As New XML_Functions
        If Xml.SaveColumnProperties(Dialog.FileName, Properties) = False Then MsgBox("The view could not be saved.", MsgBoxStyle.Exclamation)
    End Sub

    Private Sub MenuLoadView_Click(sender As Object, e As EventArgs) Handles MenuLoadView.Click
        Dim Dialog As New OpenFileDialog
        Dialog.Filter = "JIM-View (*.jv)|*.jv"
        Dialog.FilterIndex = 1
        Dialog.Multiselect = False
        Dialog.InitialDirectory = My.Settings.frmOptionsPathViews
        If Dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim Xml As New XML_Functions
        ' Applied in display order, so each DisplayIndex lands where it was saved.
        For Each p As XML_Functions.ColumnProperties In Xml.LoadColumnProperties(Dialog.FileName).OrderBy(Function(x) x.DisplayIndex)
            Dim col As DataGridViewColumn = DataGridView1.Columns(p.Name)
            ' Saved names the grid lacks are skipped. Grid columns missing from the file keep
            ' their current layout.
            If col Is Nothing Then Continue For
            col.Width = p.Width
            col.Visible = p.Visible
            col.DisplayIndex = p.DisplayIndex
            col.Frozen = p.Frozen
        Next
    End Sub

    Private Sub MenuNewWindow_Click(sender As Object, e As EventArgs) Handles MenuNewWindow.Click
        Dim Rows As List(Of DataGridViewRow) = SelectedRowsInOrder()
        If Rows.Count = 0 Then Exit Sub
        Dim TempFileName As String = GetTempFileName()
        For Each Row As DataGridViewRow In Rows
            ' The blocks of all selected rows go into the same temp file, in grid order.
            m_Journal.SavePartOfSourceFile(TempFileName, Row.Cells("Line no start").Value, Row.Cells("Line no end").Value, True)
        Next
        ' 0 opens a normal window, 1 an MDI child, 2 asks.
        Dim AsMdiChild As Boolean = (My.Settings.frmOptionsOpenNewJournalWindowAs = 1)
        If My.Settings.frmOptionsOpenNewJournalWindowAs = 2 Then
            Dim Answer As MsgBoxResult = MsgBox("Open the new journal window inside the main window?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question)
            If Answer = MsgBoxResult.Cancel Then Exit Sub
            AsMdiChild = (Answer = MsgBoxResult.Yes)
        End If
        Dim frm As New frmJournal
        If AsMdiChild Then frm.MdiParent = frmMain
        ' Import runs before Show, so frmJournal_Load finds the columns when it applies the
        ' layout.
        frm.ImportJnlFile(TempFileName)
        frm.Show()
    End Sub

End Class
