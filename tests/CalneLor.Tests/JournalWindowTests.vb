Imports CalneLor

''' <summary>
''' The journal window as frmMain opens it after the licence check: New frmJournal,
''' ImportJnlFile, Show. journal.txt holds a header, two invoices and report lines;
''' journal_error.txt a receipt head without its receipt type.
''' </summary>
Public Class JournalWindowTests

    ''' <summary>
    ''' The journal fixtures are read from the test output folder.
    ''' </summary>
    Private Shared ReadOnly Dir As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared ReadOnly Journal As String = Path.Combine(Dir, "journal.txt")
    ''' <summary>
    ''' Type name of the message box form; Dialog(Of Form) matches on it because the box has no
    ''' public type to ask for.
    ''' </summary>
    Private Const MessageBox As String = "MessageBoxForm"

    ''' <summary>
    ''' Runs once before the first test of the class. It copies every file from the output folder's
    ''' Data directory into Data beside Application.StartupPath and creates SQLiteDB there. Copy
    ''' overwrites, so repeated runs find the same files.
    ''' </summary>
    Shared Sub New()
        ' The program reads Data\ and SQLiteDB\ beside the running exe, here the test host.
        Dim data As String = Path.Combine(Application.StartupPath, "Data")
        Directory.CreateDirectory(data)
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "SQLiteDB"))
        For Each file In Directory.GetFiles(Path.Combine(Dir, "Data"))
            IO.File.Copy(file, Path.Combine(data, Path.GetFileName(file)), True)
        Next
    End Sub

    ''' <summary>
    ''' Keeps the main window's order: ImportJnlFile before Show. DoEvents then processes queued
    ''' window messages, so the grid is complete before a test reads it.
    ''' </summary>
    Private Shared Function Open(fileName As String) As frmJournal
        ' A normal window, because an MDI child of the hidden frmMain is never shown.
        Dim frm As New frmJournal
        frm.Tag = "Main"
        frm.ImportJnlFile(fileName)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Runs the action and closes the first visible form of type T (of that type name, such as
    ''' Mono's MessageBoxForm) that it opens modally.
    ''' </summary>
    Private Shared Function Dialog(Of T As Form)(action As System.Action, Optional typeName As String = Nothing) As T
        ' The timer ticks every 50 ms on this thread, even inside the modal loop that action may
        ' open, so it can find and close the dialog; without it a modal action would never return.
        ' found stays Nothing when no matching form appears, which tests use to assert that no
        ' message was shown.
        Dim found As T = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   ' And evaluates both sides, unlike AndAlso; a typeName of
                                   ' Nothing accepts any visible form of type T.
                                   found = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible And (typeName Is Nothing OrElse f.GetType.Name = typeName))
                                   If found IsNot Nothing Then
                                       timer.Stop()
                                       found.Close()
                                   End If
                               End Sub
        timer.Start()
        ' A modal dialog makes action return only after a tick has closed it. DoEvents gives a
        ' pending tick one more chance for a window that was shown without blocking.
        action()
        Application.DoEvents()
        timer.Dispose()
        Return found
    End Function

    ''' <summary>
    ''' Raises a control's event as Windows Forms does, through its protected On... method.
    ''' </summary>
    Friend Shared Sub Raise(control As Control, onEvent As String, args As EventArgs)
        ' The flags find protected instance methods declared on Control or any base type, such as
        ' OnKeyDown or OnDragDrop. Invoke then runs the same handlers a real event would.
        control.GetType().GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {args})
    End Sub

    Private Shared Function LastReport() As frmReport
        ' Report windows open as MDI children of the main form, and Last takes the newest one in
        ' MdiChildren order.
        Return CalneLor.My.MyProject.Forms.frmMain.MdiChildren.OfType(Of frmReport).Last()
    End Function

    <Fact>
    Public Sub ImportShowsTheRowsColouredByReceiptInfo()
        ' Set before Open so that the import applies this format to the Start column.
        CalneLor.My.MySettings.Default.frmOptionsDefaultCellStyleFormat = "dd.MM.yy HH:mm"
        Dim frm = Open(Journal)

        Assert.Equal(Journal, frm.Text)
        ' Three rows: the header and the two invoices; the report lines add no row of their own.
        Assert.StartsWith("Rows: 3 ", frm.ToolStripStatusLabel1.Text)
        Dim rows = frm.DataGridView1.Rows
        Assert.Equal({"+++ H E A D E R +++", "Invoice", "Invoice"}, rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Receipt info").Value.ToString))
        ' Colours are compared as ARGB integers because Color equality also compares the name, and
        ' a named colour would then differ from the same value built with FromArgb.
        Assert.Equal(Drawing.Color.PeachPuff.ToArgb, rows(0).DefaultCellStyle.BackColor.ToArgb)
        Assert.Equal(Drawing.Color.Gainsboro.ToArgb, rows(1).DefaultCellStyle.BackColor.ToArgb)
        Assert.Equal("dd.MM.yy HH:mm", frm.DataGridView1.Columns("Start").DefaultCellStyle.Format)
        frm.Close()
    End Sub

    <Fact>
    Public Sub AnEmptyFileOpensWithColumnsAndNoRows()
        ' A zero-byte temp file still builds all 35 columns but no rows.
        Dim frm = Open(Path.GetTempFileName())

        Assert.Equal(35, frm.DataGridView1.ColumnCount)
        Assert.Equal(0, frm.DataGridView1.RowCount)
        frm.Close()
    End Sub

    <Fact>
    Public Sub AFileThatCannotBeReadShowsTheMessage()
        Dim frm As New frmJournal
        ' Reading a missing file only shows a message box; no column is built.
        Dim box = Dialog(Of Form)(Sub() frm.ImportJnlFile(Path.Combine(Dir, "missing.txt")), MessageBox)

        Assert.NotNull(box)
        Assert.Equal(0, frm.DataGridView1.ColumnCount)
    End Sub

    <Fact>
    Public Sub DetailsShowTheFieldsAndSourceOfTheSelectedTransaction()
        Dim frm = Open(Journal)
        ' Row 1 is the first invoice, and MenuDetails works on the row of the current cell.
        frm.DataGridView1.CurrentCell = frm.DataGridView1.Rows(1).Cells(0)

        ' The details window opens modally, so Dialog closes it; the assertions then read the
        ' controls of the closed form.
        Dim details = Dialog(Of frmShowJournalDetails)(Sub() frm.MenuDetails.PerformClick())

        Dim fields = CType(details.DataGridViewDetails.DataSource, DataTable)
        Assert.Contains(fields.Rows.Cast(Of DataRow), Function(r) r("Field").ToString = "Bontyp: Invoice")
        ' The evaluated table and the raw table hold one row per field, so their row counts are
        ' equal.
        Assert.Equal(fields.Rows.Count, CType(details.DataGridViewDetailsRaw.DataSource, DataTable).Rows.Count)
        ' The source text runs from the first line of the transaction to its last.
        Assert.StartsWith("10,1,61001,", details.RichTextBox1.Text)
        Assert.EndsWith("11006,NR:3", details.RichTextBox1.Text.TrimEnd())
        Assert.Equal(Journal, details.FileName)

        ' Ctrl+Enter on a short line the user typed finds no data set.
        details.RichTextBox1.AppendText(vbLf & "10")
        details.RichTextBox1.SelectionStart = details.RichTextBox1.TextLength
        ' SelectionStart at the end puts the caret on the typed line, and Raise calls the
        ' protected OnKeyDown so the form's key handler runs as for a real key press.
        Raise(details.RichTextBox1, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.Enter))
        frm.Close()
    End Sub

    <Fact>
    Public Sub DetailsLabelEcrInfoFieldsByTheirTypeAndKeepTextsWithCommas()
        ' The rows of JournalDetailsEvaluated are read only after HandleLastJnlRecords. The
        ' ';'-separated fields of the first line give two rows, an empty row follows, and the text
        ' field of the second line keeps its comma in the value.
        Dim details As New JournalDetails
        details.SplitJournalLine("10,13,92001,NR:8;92006,NR:1")
        details.SplitJournalLine("10,14,82002,TX:Frau Müller, Nord")
        details.HandleLastJnlRecords()

        ' Field and Value are joined with |, and a row with an empty Field maps to "", so the
        ' empty row compares without its value.
        Assert.Equal({"Typ: Report|8", "Ergebnis: Druck abgebrochen|1", "", "Daten:|Frau Müller, Nord"},
                     details.JournalDetailsEvaluated.Rows.Cast(Of DataRow).Select(Function(r) If(r("Field").ToString = "", "", r("Field") & "|" & r("Value"))))
    End Sub

    <Fact>
    Public Sub SourceTextShowsTheLinesOfTheSelectedRows()
        Dim frm = Open(Journal)
        ' Rows 2 and 0 are selected after ClearSelection, in that order. The expected text is
        ' still the header line, then the five lines of the second invoice (file indices 8 to 12).
        frm.DataGridView1.ClearSelection()
        frm.DataGridView1.Rows(2).Selected = True
        frm.DataGridView1.Rows(0).Selected = True

        Dim text = Dialog(Of frmShowTextInfos)(Sub() frm.MenuSourceText.PerformClick())

        Dim lines = File.ReadAllLines(Journal)
        ' CR is removed so the comparison does not depend on the line ends of the RichTextBox.
        Assert.Equal(lines(0) & vbLf & String.Join(vbLf, lines.Skip(8).Take(5)) & vbLf, text.RichTextBox1.Text.Replace(vbCr, ""))
        ' LineStartNo is the file line on which the earliest selected row starts.
        Assert.Equal("1", text.LineStartNo)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ImportReadsHeadersWithTheVersionLastOrAClosingSemicolonAndTextsWithCommas()
        ' The file holds two headers, each followed by the same 12 lines of body. The first header
        ' has the version field last. The second is the original header closed by ';' and followed
        ' by a text line whose value contains a comma. That gives 6 rows, with the headers at rows
        ' 0 and 3.
        Dim lines = File.ReadAllLines(Journal).Take(13).ToArray
        Dim headers As String = Path.Combine(Path.GetTempPath(), "header_ends.txt")
        File.WriteAllLines(headers, {"0,0,1,ASCII;10,1;11,Kasse 1;22,14.12.26;23,08:00:00;6,7.20.1"}.Concat(lines.Skip(1)).Concat({lines(0) & ";", "10,14,82002,TX:Frau Müller, Nord;82003,NR:1"}).Concat(lines.Skip(1)))
        Dim frm As frmJournal = Nothing

        ' Nothing means no message box was shown, so both header forms imported without error.
        Assert.Null(Dialog(Of Form)(Sub() frm = Open(headers), MessageBox))
        Assert.StartsWith("Rows: 6 ", frm.ToolStripStatusLabel1.Text)
        Assert.Equal({"1", "1"}, {frm.DataGridView1.Rows(0).Cells("ECR no").Value.ToString, frm.DataGridView1.Rows(3).Cells("ECR no").Value.ToString})
        frm.Close()
    End Sub

    <Fact>
    Public Sub TheRowBeforeASecondHeaderEndsAtItsOwnLastLine()
        Dim lines = File.ReadAllLines(Journal).Take(13).ToArray
        Dim twoHeaders As String = Path.Combine(Path.GetTempPath(), "two_headers.txt")
        File.WriteAllLines(twoHeaders, lines.Concat(lines))
        Dim frm = Open(twoHeaders)
        frm.DataGridView1.ClearSelection()
        frm.DataGridView1.Rows(2).Selected = True

        Dim text = Dialog(Of frmShowTextInfos)(Sub() frm.MenuSourceText.PerformClick())

        Assert.Equal(String.Join(vbLf, lines.Skip(8)) & vbLf, text.RichTextBox1.Text.Replace(vbCr, ""))
        frm.Close()
    End Sub

    <Fact>
    Public Sub AdvancedFilterFiltersTheGridAndResetShowsAllRows()
        ' frmFilter is modeless, so it is taken from OpenForms after DoEvents.
        Dim frm = Open(Journal)
        ' A new profile: no stored filter text.
        CalneLor.My.MySettings.Default.frmFilterRtfText = ""
        frm.MenuFilter.PerformClick()
        Application.DoEvents()
        Dim filter = Application.OpenForms.OfType(Of frmFilter).Last()
        ' Clicking a column entry inserts the column name in brackets into the filter text.
        filter.ToolStripColumn.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Receipt info").PerformClick()
        Assert.Equal("[Receipt info]", filter.RichTextBox1.Text.TrimEnd())

        ' A valid expression leaves exactly one row, and the status label follows the new count.
        filter.RichTextBox1.Text = "[Receipt number] = '2'"
        filter.MenuBtnFilter.PerformClick()
        Assert.Equal(1, frm.DataGridView1.RowCount)
        Assert.StartsWith("Rows: 1 ", frm.ToolStripStatusLabel1.Text)

        ' An incomplete expression shows a message and keeps the previous filter, so one row
        ' remains.
        filter.RichTextBox1.Text = "[Receipt number] ="
        Assert.NotNull(Dialog(Of Form)(Sub() filter.MenuBtnFilter.PerformClick(), MessageBox))
        Assert.Equal(1, frm.DataGridView1.RowCount)

        ' Reset removes the filter, and all three rows return.
        filter.MenuBtnReset.PerformClick()
        Assert.Equal(3, frm.DataGridView1.RowCount)

        ' A saved filter dropped on the window loads; a folder named like one says it cannot.
        Dim saved As String = Path.Combine(Path.GetTempPath(), "Saved Filter.jf")
        ' The filter text is saved as RTF, the form in which the drop loads it back.
        filter.RichTextBox1.SaveFile(saved, RichTextBoxStreamType.RichNoOleObjs)
        filter.RichTextBox1.Text = ""
        ' The drop on the form itself replaces the emptied text with the saved filter.
        Raise(filter, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {saved}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal("[Receipt number] =", filter.RichTextBox1.Text.TrimEnd())
        ' A directory with the .jf extension. Dropped on the text box, it must give a message box
        ' instead of loading.
        Dim notAFilter As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "old.jf")).FullName
        Assert.NotNull(Dialog(Of Form)(Sub() Raise(filter.RichTextBox1, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {notAFilter}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)), MessageBox))
        filter.Close()
        frm.Close()
    End Sub

    <Fact>
    Public Sub AnImportWithErrorsOpensTheErrorLog()
        ' Without the offer to post in MS Teams, which another test may have allowed.
        GlobalIsAllowedToPostInTeams = False
        Dim frm As frmJournal = Nothing
        ' The error log appears while the window opens, and Dialog closes it; its fields are read
        ' afterwards.
        Dim log = Dialog(Of frmShowErrorLog)(Sub() frm = Open(Path.Combine(Dir, "journal_error.txt")))

        Assert.Contains("Head of receipt/invoice - Missing Receipt type!", log.rTxtErrors.Text)
        ' The version shown is the one from the journal's header.
        Assert.Equal("7.20.1", log.VposVersion)
        Assert.EndsWith("journal_error.txt", log.FileName)
        frm.Close()
    End Sub

    <Fact>
    Public Sub AmountsReportHoldsTheJournalTotalBesideTheReports()
        Dim frm = Open(Journal)
        ' The Amounts report opens as an MDI child of the main form and is read back through
        ' LastReport.
        frm.MenuAmounts.PerformClick()

        Dim report = LastReport()
        Dim amounts = CType(report.DataGridView1.DataSource, DataTable)
        Assert.Equal("Amounts", report.Text)
        Assert.Equal(Journal, report.SoureceTextFileName)
        ' 10.00 paid less 5.00 change, plus 3.00 paid.
        Assert.Equal(8D, CDec(amounts.Rows(0)("Journal")))
        ' The Transactions column agrees with the journal total of 8.
        Assert.Equal(8D, CDec(amounts.Rows(0)("Transactions")))
        report.Close()
        frm.Close()
    End Sub

    <Fact>
    Public Sub PluComparisonSetsReportAndJournalCountsSideBySide()
        Dim frm = Open(Journal)
        frm.MenuPluComparison.PerformClick()

        Dim report = LastReport()
        Dim table = CType(report.DataGridView1.DataSource, DataTable)
        Assert.Equal("Plu comparison", report.Text)
        ' Each row is PLU|report count|journal count: PLU 101 twice and 102 once, equal in both
        ' sources.
        Assert.Equal({"101|2|2", "102|1|1"}, table.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
        report.Close()
        frm.Close()
    End Sub

    <Fact>
    Public Sub RawJournalDataShowsOneRowPerField()
        Dim frm = Open(Journal)
        ' DoEvents lets the report window finish loading before it is read.
        frm.MenuRawData.PerformClick()
        Application.DoEvents()

        Dim report = LastReport()
        Assert.Equal("Raw Journal Data", report.Text)
        Assert.Equal({"idx", "rec_no", "field_no", "value"}, report.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
        ' One row per field, so the seventh row holds a single field value, 101.
        Assert.Equal("101", report.DataGridView1.Rows(6).Cells("value").Value)
        report.Close()
        frm.Close()
    End Sub

    <Fact>
    Public Sub ASavedViewLoadsBackEveryColumn()
        Dim file As String = Path.Combine(Path.GetTempPath(), "i5view.jv")
        Dim saved As New List(Of XML_Functions.ColumnProperties)
        saved.Add(New XML_Functions.ColumnProperties With {.Name = "Date/time", .Width = 140, .DisplayIndex = 1})
        saved.Add(New XML_Functions.ColumnProperties With {.Name = "Receipt info", .Visible = False, .Frozen = True})
        ' SaveColumnProperties writes the list as XML and returns True on success.
        Assert.True(New XML_Functions().SaveColumnProperties(file, saved))

        Dim loaded = New XML_Functions().LoadColumnProperties(file)

        ' Properties that were never set read back as Width 100, Visible True, DisplayIndex 0 and
        ' Frozen False.
        Assert.Equal({"Date/time|140|True|1|False", "Receipt info|100|False|0|True"},
                     loaded.Select(Function(p) String.Join("|", p.Name, p.Width, p.Visible, p.DisplayIndex, p.Frozen)))
    End Sub

    <Fact>
    Public Sub SelectedRowsOpenInANewJournalWindow()
        Dim frm = Open(Journal)
        ' With this option set to 1, the new window appears among the main form's MDI children,
        ' where Last finds it.
        CalneLor.My.MySettings.Default.frmOptionsOpenNewJournalWindowAs = 1
        frm.DataGridView1.ClearSelection()
        frm.DataGridView1.Rows(2).Selected = True
        frm.DataGridView1.Rows(1).Selected = True

        frm.MenuNewWindow.PerformClick()
        Application.DoEvents()

        Dim part = CalneLor.My.MyProject.Forms.frmMain.MdiChildren.OfType(Of frmJournal).Last()
        Assert.NotSame(frm, part)
        ' Rows 2 and 1 were selected in that order, yet the new window lists receipt numbers 1
        ' then 2, in grid order.
        Assert.Equal({"1", "2"}, part.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Receipt number").Value.ToString))
        part.Close()
        frm.Close()
    End Sub

    <Fact>
    Public Sub OptionsPushTheColumnLayoutIntoOpenJournalWindows()
        Dim frm = Open(Journal)
        Dim options As New frmOptions
        options.Show()
        options.TabControl1.SelectedTab = options.optView
        Application.DoEvents()
        ' The reset shows a message box, which Dialog closes.
        Dialog(Of Form)(Sub() options.btnResetColumnsProperties.PerformClick(), MessageBox)
        ' Unchecking item 2 hides ECR no; closing Options pushes the layout into the open journal
        ' window.
        options.chkBoxVisibleColumns.SetItemChecked(2, False)

        options.Close()

        Assert.False(frm.DataGridView1.Columns("ECR no").Visible)
        Assert.True(frm.DataGridView1.Columns("Receipt info").Visible)
        Assert.Equal(100, frm.DataGridView1.Columns("Receipt info").Width)
        ' The visible-column list is a persisted setting, so it is cleared and saved again to keep
        ' later tests at the full column set.
        CalneLor.My.MySettings.Default.frmOptionsVisibleColumns.Clear()
        CalneLor.My.MySettings.Default.Save()
        frm.Close()
    End Sub

    <Fact>
    Public Sub CustomColorsFromTheColorListsReplaceTheDefaults()
        Dim settings = CalneLor.My.MySettings.Default
        ' The two lists pair by index: receipt info i gets colour i, given as RRGGBB hex, so
        ' FF0000 becomes Color.FromArgb(255, 0, 0).
        settings.frmOptionsUseCustomColors = True
        settings.frmColorReceiptInfo.Clear()
        settings.frmColorReceiptInfo.AddRange({"+++ H E A D E R +++", "Invoice"})
        settings.frmColorsColors.Clear()
        settings.frmColorsColors.AddRange({"FF0000", "00FF00"})

        Dim frm = Open(Journal)

        ' Reset right after Open because the colours are applied during the import.
        settings.frmOptionsUseCustomColors = False
        Assert.Equal(Drawing.Color.FromArgb(255, 0, 0).ToArgb, frm.DataGridView1.Rows(0).DefaultCellStyle.BackColor.ToArgb)
        ' Row 2 is an invoice, so it takes the second colour, 00FF00.
        Assert.Equal(Drawing.Color.FromArgb(0, 255, 0).ToArgb, frm.DataGridView1.Rows(2).DefaultCellStyle.BackColor.ToArgb)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ColumnLayoutIsSavedOnCloseAndAppliedOnOpen()
        Dim settings = CalneLor.My.MySettings.Default
        ' On close, widths are saved by column index; Receipt info is index 3, so "150" lands at
        ' item 3.
        settings.frmOptionsSaveColumnsWidth = True
        Dim frm = Open(Journal)
        frm.DataGridView1.Columns("Receipt info").Width = 150
        frm.Close()
        Assert.Equal("150", settings.frmOptionsColumnsWidth(3))

        settings.frmOptionsVisibleColumns.Clear()
        ' Visible columns are listed by index: 0 and 3 leave Index and Receipt info, and the saved
        ' width of 150 is applied on open.
        settings.frmOptionsVisibleColumns.AddRange({"0", "3"})
        frm = Open(Journal)
        settings.frmOptionsVisibleColumns.Clear()

        Assert.Equal({"Index", "Receipt info"}, frm.DataGridView1.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name))
        Assert.Equal(150, frm.DataGridView1.Columns("Receipt info").Width)
        frm.Close()
    End Sub

End Class
