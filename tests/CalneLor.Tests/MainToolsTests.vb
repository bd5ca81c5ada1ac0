Imports CalneLor

''' <summary>
''' The tools of the main window that need no journal: row colours, worksheet, SQLite query.
''' </summary>
Public Class MainToolsTests

    <Fact>
    Public Sub DefaultRowColorsAreSavedWithEveryReceiptInfo()
        ' LoadDefaultColors fills the list and SaveColors writes it to settings as two parallel
        ' lists. There are 20 entries, and the last pairs Script crash with FFB6C1.
        Dim colors As New frmColors
        colors.LoadDefaultColors()
        colors.SaveColors()

        Dim settings = CalneLor.My.MySettings.Default
        Assert.Equal(20, settings.frmColorReceiptInfo.Count)
        Assert.Equal("Script crash", settings.frmColorReceiptInfo(19))
        Assert.Equal("FFB6C1", settings.frmColorsColors(19))
    End Sub

    <Fact>
    Public Sub DecodeJsonStringOpensTheSelectionIndentedInANewWorksheet()
        ' Only the JSON inside the selection is reformatted. The text around it stays, and the
        ' result opens as a new worksheet under the main form.
        Dim sheet As New frmWorksheet
        sheet.RichTextBox1.Text = "pre {""a"":1,""b"":[2]} post"
        sheet.RichTextBox1.SelectAll()

        sheet.DecodeJSONStringToolStripMenuItem.PerformClick()

        Dim decoded = CalneLor.My.MyProject.Forms.frmMain.MdiChildren.OfType(Of frmWorksheet).Last()
        Assert.NotSame(sheet, decoded)
        ' The indented form puts a space after each colon and a line break after each member.
        Assert.Contains("""a"": 1," & vbLf, decoded.RichTextBox1.Text.Replace(vbCr, ""))
        Assert.StartsWith("pre {", decoded.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub AnUnpinnedWorksheetFloatsAndCanBeResized()
        ' The worksheet starts as an MDI child. Unpinning removes its MDI parent, so it floats and
        ' keeps the size set afterwards.
        Dim sheet As New frmWorksheet With {.MdiParent = CalneLor.My.MyProject.Forms.frmMain}
        sheet.Show()

        sheet.ToolStripPinStatus.PerformClick()
        sheet.Size = New Drawing.Size(500, 300)

        Assert.Null(sheet.MdiParent)
        Assert.Equal(New Drawing.Size(500, 300), sheet.Size)
        sheet.Close()
    End Sub

    <Fact>
    Public Sub SqliteQueryShowsItsResultInAReportWindow()
        ' The database lives under SQLiteDB beside the program, so the folder is created before
        ' the first write.
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "SQLiteDB"))
        Dim plus As New DataTable
        plus.Columns.Add("plu_no")
        plus.Rows.Add("4711")
        plus.Rows.Add("4712")
        Assert.True(New SQLite_Functions().WriteTable("report_plus", plus))

        Dim query As New frmSQLiteQuery
        query.RichTextBox1.Text = "SELECT plu_no FROM [report_plus] ORDER BY plu_no DESC"
        ' Execute opens the result in a report window titled SQLite Query, with rows in the order
        ' of the query.
        query.MenuBtnExecute.PerformClick()

        Dim result = CalneLor.My.MyProject.Forms.frmMain.MdiChildren.OfType(Of frmReport).Last()
        Dim table = CType(result.DataGridView1.DataSource, DataTable)
        Assert.Equal("SQLite Query", result.Text)
        Assert.Equal({"4712", "4711"}, table.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))

        ' Decimals are stored as numbers and texts as they are.
        Dim amounts As New DataTable
        amounts.Columns.Add("text")
        amounts.Columns.Add("amount", GetType(Decimal))
        amounts.Rows.Add("Müller's", 2.5D)
        amounts.Rows.Add("", 1.25D)
        Assert.True(New SQLite_Functions().WriteTable("report_amounts", amounts))
        ' MAX picks the non-empty text with its apostrophe intact. SUM gives 2.5 + 1.25 = 3,75,
        ' which shows the decimals were stored as numbers; the comma is the culture's decimal
        ' mark.
        Assert.Equal({"Müller's|3,75"}, New SQLite_Functions().ReadTable("SELECT MAX(text), SUM(amount) FROM report_amounts").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))

        ' The default database is created where it is read.
        Assert.True(New SQLite_Functions().CreateDB())
        ' CreateDB followed by ReadFullTable finds the journal table present and empty.
        Assert.Empty(New SQLite_Functions().ReadFullTable("journal").Rows)
    End Sub

End Class
