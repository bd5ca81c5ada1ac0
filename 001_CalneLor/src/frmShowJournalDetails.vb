Imports Microsoft.Office.Interop

''' <summary>
''' Klasse zur Anzeige der Detailinformationen zur gewählten Transaktionskennung
''' </summary>
Public Class frmShowJournalDetails

    ''' <summary>
    ''' Name der Quelldatei (mit Pfad)
    ''' </summary>
    ''' <value>Die Quelldateie einschl. Pfad als String</value>
    ''' <returns>Die Quelldateie einschl. Pfad als String</returns>
    Public Property FileName As String
        Get
            Return m_FileName
        End Get
        Set(value As String)
            m_FileName = value
        End Set
    End Property

    'Attribut zur Name der Quelldatei (mit allen Pfadangaben)
    Private m_FileName As String

    Private WithEvents EItem As Outlook.MailItem


    Private Sub frmShowJournalDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------
        'Die Eigenschaften des DatagridView festlegen, 
        ' um Flacker-Effekte den Bildschirmausgabe zu verhindern
        '-------------------------------------------------------------
#Disable Warning BC42016 ' Konvertierung von "Object" in "Boolean" unterstellt.
        GUI_Tools.EnableDoubleBuffered(Me.DataGridViewDetailsRaw)
        GUI_Tools.EnableDoubleBuffered(Me.DataGridViewDetails)
#Enable Warning BC42016 ' Konvertierung von "Object" in "Boolean" unterstellt.

        '-------------------------------------------------------------
        'Optionen (Position und Größe) laden
        '-------------------------------------------------------------
        LoadOptions()
    End Sub

    Private Sub frmShowJournalDetails_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '----------------------------------------------------------
        'Die Spalten der beiden Liste automatisch anpassen
        '----------------------------------------------------------
        Me.DataGridViewDetailsRaw.AutoResizeColumns()
        ' Both DataSource values must be set before the form is shown, because CreateDocumentation
        ' reads their Rows.
        Me.DataGridViewDetails.AutoResizeColumns()

        '-------------------------------------------------------------
        'Falls in den Einstellungen entsprechend definiert, 
        'das Datenraster automatisch anpassen...
        '-------------------------------------------------------------
        If My.Settings.frmOptionsAutoMarkInColor = True Then
            ' The Details tab is selected at this point (SelectedIndex 0), so only the details
            ' grid is coloured on start.
            Me.ToolStripButtonColorGrid.PerformClick()
        End If

        '-------------------------------------------------------------
        'Source documentation erstellen
        '-------------------------------------------------------------
        CreateDocumentation()
    End Sub

    Private Sub LoadOptions()
        '-------------------------------------------
        ' Load saved options (size, position, etc.)
        '-------------------------------------------
        If My.Settings.frmShowJournalDetailsFirstStart Then
            ' First start: don't do anything - show defaults
            Return
        End If

        Me.Left = My.Settings.frmShowJournalDetailsLeft
        Me.Top = My.Settings.frmShowJournalDetailsTop
        Me.Width = My.Settings.frmShowJournalDetailsWidth
        Me.Height = My.Settings.frmShowJournalDetailsHeight
        If My.Settings.frmShowJournalDetailsMaximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If


    End Sub

    Private Sub SaveOptions()
        '-------------------------------------------
        ' Save options (size, position, etc.)
        '-------------------------------------------
        'Initially save first start flag...
        My.Settings.frmShowJournalDetailsFirstStart = False

        ' A minimized window reports off-screen coordinates, so only the first-start flag is
        ' stored and the last normal position and size are kept.
        If Me.WindowState = FormWindowState.Minimized Then
            My.Settings.Save()
            Return
        End If

        'First save Option values...
        My.Settings.frmShowJournalDetailsLeft = Me.Left
        My.Settings.frmShowJournalDetailsTop = Me.Top
        If Me.WindowState = FormWindowState.Maximized Then
            My.Settings.frmShowJournalDetailsMaximized = True
        Else
            My.Settings.frmShowJournalDetailsMaximized = False
            ' Width and height are stored only in normal state, so a maximized window returns to
            ' its last normal size when it is restored.
            My.Settings.frmShowJournalDetailsWidth = Me.Width
            My.Settings.frmShowJournalDetailsHeight = Me.Height
        End If

        'Then save settings...
        My.Settings.Save()
    End Sub

    Private Sub frmShowJournalDetails_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        '-------------------------------------------
        ' Save options (size, position, etc.)
        '-------------------------------------------
        SaveOptions()
    End Sub

    Private Sub frmShowJournalDetails_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        '----------------------------------------------------------------------
        'Schließen des Fensters bei Druck auf ESCAPE
        '----------------------------------------------------------------------

        If e.KeyChar = Chr(Keys.Escape) Then
            ' KeyPreview is set on the form, so Escape closes it even while a grid or text box has
            ' focus.
            Me.Close()
            e.Handled = True
        End If
    End Sub


    Private Sub MenuSendMail_Click(sender As Object, e As EventArgs) Handles MenuSendMail.Click
        '----------------------------------------------------------
        'Aktuellen Ausschnitt einer Mail anhängen
        '----------------------------------------------------------

        'Create a new MailItem
        Dim olApplication As Outlook.Application = New Outlook.Application
        ' Outlook must be installed. New Outlook.Application attaches to a running Outlook or
        ' starts one.
        Dim olNameSpace As Outlook.NameSpace = olApplication.GetNamespace("MAPI")
        Dim sentbox As Outlook.MAPIFolder = olNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderSentMail)
        EItem = sentbox.Items.Add(Outlook.OlItemType.olMailItem)

        'Set the subject
        EItem.Subject = "JIM - " & Me.Text

        'Load current tab into mail body...
        Select Case Me.TabControl1.SelectedTab.Name

            Case "TabDetails"
                EItem.Body += Me.RichTextBox1.Text

            Case "TabDetailsRaw"
                EItem.Body += Me.RichTextBox1.Text

            Case "TabSource"
                EItem.Body += Me.RichTextBox1.Text

            Case "TabSourceDoc"

                'Replace LF by HTML "New Paragraph" Tag
                Dim htmlCode As String = Me.RichTextBox2.Text
                ' RichTextBox text separates lines with LF only, so each documentation line
                ' becomes one <br>.
                htmlCode = htmlCode.Replace(vbLf, "<br>")

                'Replace spaces by non breakable space HTML tag (required when using Mail.Display function)
                htmlCode = htmlCode.Replace(" ", "&nbsp;")

                'Write HTML-Code to mail body
                EItem.HTMLBody = "<span style='font-size:10.0pt;font-family:""Courier New"" '>" & htmlCode & "</span>"

        End Select


        ' The mail is only displayed for the user and is not sent here.
        EItem.Display()

    End Sub

    Private Sub MenuEditSourceText_Click(sender As Object, e As EventArgs) Handles MenuEditSourceText.Click
        '----------------------------------------
        'Quelldatei im Editor öffnen
        '----------------------------------------
        OpenDocument(Me.m_FileName)
    End Sub

    Private Sub DataGridViewDetails_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewDetails.CellContentClick

    End Sub

    Private Sub DataGridViewDetails_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewDetails.CellDoubleClick
        '----------------------------------------------------
        'Beim Doppelklicken einer Zeile im Datenraster der Tab Details
        'zur Tab "Details raw" springen...
        '----------------------------------------------------
        If e.RowIndex < 0 Then Exit Sub

        'Den ausgewählten Eintrag (Vorgabe) in der RawTabelle finden 
        ' A double click on the row header (column -1) goes to the row's first cell.
        Me.DataGridViewDetailsRaw.CurrentCell = Me.DataGridViewDetailsRaw.Item(Math.Max(e.ColumnIndex, 0), e.RowIndex)

        'Zum TabControlElement "Details raw" springen 
        Me.TabControl1.SelectTab("TabDetailsRaw")
    End Sub

    Private Sub DataGridViewDetailsRaw_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewDetailsRaw.CellContentClick

    End Sub

    Private Sub DataGridViewDetailsRaw_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewDetailsRaw.CellDoubleClick
        '----------------------------------------------------
        'Beim Doppelklicken einer Zeile im Datenraster der Tab "Details raw"
        'zur Tab "Source" springen und dort die Zeile markieren
        '----------------------------------------------------
        If e.RowIndex < 0 Then Exit Sub


        'Markiert werden soll immer die Zeile "10 at, feld, wert"
        Dim DataRowText As String
        DataRowText = Me.DataGridViewDetailsRaw.Item("Data set", e.RowIndex).Value
        ' The source is searched for "10,<data set>,", and the trailing comma keeps data set 5
        ' from matching "10,50,". Find selects the first occurrence from the start of the text,
        ' and the tab is switched whether or not a match is found.
        DataRowText = "10," & Trim(DataRowText) & ","

        'Den ausgewählten Eintrag in den Sourcen finden 
        With Me.RichTextBox1
            .Find(DataRowText)
        End With

        'Zum TabControlElement "Source" springen 
        Me.TabControl1.SelectTab("TabSource")
    End Sub

    Private Sub RichTextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles RichTextBox1.KeyDown
        Select Case e.KeyCode
            'Enter-Taste gedrückt? 
            Case Keys.Enter And e.Control = True And e.Shift = False And e.Alt = False
                With Me.RichTextBox1
                    Dim row As Integer = .GetLineFromCharIndex(.SelectionStart)
                    Dim text As String = .Lines(row) ' "Line 1"
                    ' The line is expected to start with a three-character prefix such as "10,".
                    ' The text from there up to the next comma is taken as the data set, so
                    ' "10,123,12003,ABC" gives "123". A line without a comma after index 3 selects
                    ' nothing.
                    Dim searchStart As Integer = 3
                    If text.IndexOf(",", Math.Min(searchStart, text.Length)) > -1 Then
                        Dim searchText As String = text.Substring(searchStart, text.IndexOf(",", searchStart) - searchStart)

                        ' Jumps to the first details row whose Data set equals the extracted text.
                        SelectDataGridCell(Me.DataGridViewDetails, "Data set", searchText)
                    End If
                End With

                'Auf die Registerkarte "Details" wechseln 
                Me.TabControl1.SelectTab("TabDetails")

                'Das DataGridView-Ticken verhindern
                e.Handled = True

            Case Keys.F3
                With Me.RichTextBox1
                    'Suchen...
                    .Find(.SelectedText, .SelectionStart + 1, RichTextBoxFinds.None)     'Suchen

                End With

        End Select
    End Sub

    Private Sub SelectDataGridCell(ByRef dataGridView As DataGridView, columnName As String, searchText As String)
        'Suchen des Feldes in der Spalte Name, und wenn gefunden setzen als CurrentCell
        With dataGridView
            For Each dataGridRow As DataGridViewRow In dataGridView.Rows
                If dataGridRow.Cells(columnName).Value Is DBNull.Value Then
                    Continue For
                End If
                ' The first matching row wins and becomes current at column 0. Without a match,
                ' the current cell stays unchanged. DBNull cells are skipped before the
                ' comparison.
                If dataGridRow.Cells(columnName).Value = searchText Then
                    dataGridView.CurrentCell = dataGridView.Item(0, dataGridRow.Index)
                    Return
                End If
            Next dataGridRow
        End With
    End Sub

    Private Sub DataGridViewDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewDetails.KeyDown
        Select Case e.KeyCode
            'Enter-Taste gedrückt? 
            Case Keys.Enter And e.Control = True And e.Shift = False And e.Alt = False
                'Die Anzeige der selktierten Zeile in SourceText suchen


                Dim DataRowText As String
                ' CurrentRow must be set, so the grid needs a current cell for this key.
                DataRowText = Me.DataGridViewDetails.Item("Data set", Me.DataGridViewDetails.CurrentRow.Index).Value
                ' A data set of "0" is searched with the fixed text "0,0,1,1;" instead of the
                ' "10,<data set>," form.
                If DataRowText = "0" Then
                    DataRowText = "0,0,1,1;"
                Else
                    DataRowText = "10," & Trim(DataRowText) & ","
                End If

                'Den ausgewählten Eintrag in den Sourcen finden 
                With Me.RichTextBox1
                    .Find(DataRowText)
                End With

                'Zum TabControlElement "Source" springen 
                Me.TabControl1.SelectTab("TabSource")

                'Das DataGridView-Ticken verhindern
                e.Handled = True

            Case Keys.Space
                'Verhindern, dass die ganze Spalte markiert wird...
                With Me.DataGridViewDetails
                    ' Space selects the whole current row, and Handled stops the grid's own
                    ' handling of the key.
                    Dim row = .CurrentCell.RowIndex
                    .Rows(row).Selected = True
                End With
                e.Handled = True

        End Select
    End Sub

    Private Sub DataGridViewDetailsRaw_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridViewDetailsRaw.KeyDown
        Select Case e.KeyCode
            'Enter-Taste gedrückt? 
            Case Keys.Enter And e.Control = True And e.Shift = False And e.Alt = False
                'Die Anzeige der selktierten Zeile in SourceText suchen
                Dim DataRowText As String
                DataRowText = Me.DataGridViewDetailsRaw.Item("Data set", Me.DataGridViewDetailsRaw.CurrentRow.Index).Value
                If DataRowText = "0" Then
                    DataRowText = "0,0,1,1;"
                Else
                    DataRowText = "10," & Trim(DataRowText) & ","
                End If

                'Den ausgewählten Eintrag in den Sourcen finden 
                With Me.RichTextBox1
                    .Find(DataRowText)
                End With

                'Zum TabControlElement "Source" springen 
                Me.TabControl1.SelectTab("TabSource")

                'Das DataGridView-Ticken verhindern
                e.Handled = True

            Case Keys.Space
                'Verhindern, dass die ganze Spalte markiert wird...
                With Me.DataGridViewDetailsRaw
                    Dim row = .CurrentCell.RowIndex
                    .Rows(row).Selected = True
                End With
                e.Handled = True

        End Select
    End Sub

    Private Sub ToolStripButtonColorGrid_Click(sender As Object, e As EventArgs) Handles ToolStripButtonColorGrid.Click
        '----------------------------------------------------
        'Bildraster in der aktuellen Form färben
        '----------------------------------------------------

        'Den gerade aktiven Reiter ermitteln
        'und die Bildraster des Reiters einfärben
        Select Case Me.TabControl1.SelectedTab.Name
            Case "TabDetails"
                ' Only the two grid tabs can be coloured, and on the source tabs the button does
                ' nothing.
                ColorGrid(Me.DataGridViewDetails)

            Case "TabDetailsRaw"
                ColorGrid(Me.DataGridViewDetailsRaw)
        End Select

    End Sub

    Private Sub ColorGrid(ByRef dGridView As DataGridView)

        '-----------------------------------------------------------------
        'Bildraster in Details einfärben
        '- Startcursor darstellen
        '- Suchen der Transaktionskennung im Bildraster
        '- Zeileninhalt markieren
        '- Defaultcursor einstellen
        '-----------------------------------------------------------------

        'Startcursor anzeigen...
        frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

        '-------------------------------------------------------------
        'Bestimmte Datensätze in der Zeile einfärben...
        '-------------------------------------------------------------
        Dim RowcolorTARelated As Color

        For Each row As DataGridViewRow In dGridView.Rows
            ' Rows without a record value keep their current colours.
            If row.Cells("Record").Value Is DBNull.Value Then
                Continue For
            End If

            'Find specific Records (TA related Records)
            Select Case row.Cells("Record").Value
                ' Every other row gets one of the two colours, so running the colouring again
                ' overwrites earlier colours.
                Case "Transaktionskennung", "Transaction", "Transaction ID", "Journalüberlauf", "Journal overflow", "61", "75"
                    RowcolorTARelated = Color.Lavender
                Case Else
                    RowcolorTARelated = Color.WhiteSmoke
            End Select

            'Färben der Zeile
            For i As Integer = 0 To dGridView.ColumnCount - 1
                row.Cells(i).Style.BackColor = RowcolorTARelated
            Next i

        Next row

        'Cursor zurück auf den Default-Cursor setzen...
        frmMain.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub ToolStripAutoResizeColumns_Click(sender As Object, e As EventArgs) Handles ToolStripAutoResizeColumns.Click
        '----------------------------------------------------
        'Breite der Spalten im Datenraster im Tab "Details (Raw)" anpassen
        '----------------------------------------------------
        'Den gerade aktiven Reiter ermitteln
        Select Case Me.TabControl1.SelectedTab.Name
            Case "TabDetails"
                ' Only the grid on the visible tab is resized.
                Me.DataGridViewDetails.AutoResizeColumns()

            Case "TabDetailsRaw"
                Me.DataGridViewDetailsRaw.AutoResizeColumns()
        End Select

    End Sub

    Private Sub ToolStripAutoResizeRows_Click(sender As Object, e As EventArgs) Handles ToolStripAutoResizeRows.Click
        '----------------------------------------------------
        'Höhe der Zeilen im Datenraster im Tab "Details (Raw) anpassen
        '----------------------------------------------------
        'Den gerade aktiven Reiter ermitteln
        Select Case Me.TabControl1.SelectedTab.Name
            Case "TabDetails"
                Me.DataGridViewDetails.AutoResizeRows()

            Case "TabDetailsRaw"
                Me.DataGridViewDetailsRaw.AutoResizeRows()
        End Select

    End Sub

    Private Sub ToolStripExcelExport_Click(sender As Object, e As EventArgs) Handles ToolStripExcelExport.Click
        '----------------------------------------------------
        'Export eines Tabs in Excel...
        '----------------------------------------------------
        'Den gerade aktiven Reiter ermitteln
        Select Case Me.TabControl1.SelectedTab.Name
            Case "TabDetails"
                Dim fExcelExport As New frmExcelExport(Me.DataGridViewDetails)
                fExcelExport.ShowDialog()

            Case "TabDetailsRaw"
                Dim fExcelExport As New frmExcelExport(Me.DataGridViewDetailsRaw)
                fExcelExport.ShowDialog()

            Case Else
                MsgBox("No table is selected!", MsgBoxStyle.Exclamation)

        End Select


    End Sub

    ''' <summary>
    ''' Column widths for the documentation listing. All start at 0 and only grow while measuring.
    ''' </summary>
    Private Class longestTableValues
        Public longestRecord As Integer
        Public longestField As Integer
        Public longestValue As Integer

        Public Sub New()
            longestRecord = 0
            longestField = 0
            longestValue = 0
        End Sub

    End Class

    Private Sub CreateDocumentation()
        '-----------------------------------------------------------------
        'Längsten Eintrag in den Spalten Record, Field und Value ermitteln
        'und den Inhalt der Sourcedokumentation mit der Maximallänge füllen
        '-----------------------------------------------------------------
        'Maximallängen ermitteln...
        Dim maxLenSource As Double = Val(Me.ToolStripTxtMaxLenSource.Text)

        Dim myLongestTableValues As longestTableValues
        Dim myLongestRowValue As Integer

        myLongestTableValues = GetLongestTableValues()
        ' Both widths are measured again on every call, so edits in the toolbar length boxes take
        ' effect on the next refresh.
        myLongestRowValue = GetLongestRawTableValue()

        'Adjust longest row value on maxLenSource
        If myLongestRowValue > maxLenSource Then myLongestRowValue = maxLenSource

        'Build dokumentation into Document RichTextBox
        Dim dtDetailsRaw As Object = Me.DataGridViewDetailsRaw.DataSource
        Dim i As Integer = -1
        Dim SourcedocRow As String = ""
        For Each myRows As DataRow In dtDetailsRaw.Rows
            i += 1

            'Schleife durch alle Zeilen in dtDetailsRaw und schreiben der Daten in die Texztbox
            Dim myData As String = myRows("Data set").ToString
            Dim myRecord As Integer = Val(myRows("Record").ToString)
            Dim myField As Integer = Val(myRows("Field").ToString)
            ' Record and field are merged into one number, so record 12 and field 3 give "12003".
            ' Val reads only leading digits, so "12a" counts as 12 and non-numeric text as 0.
            Dim myFieldNo As String = CStr(myRecord * 1000 + myField)
            Dim myValue As String = myRows("Value").ToString

            Dim SourceDocumentation As String = ""
            ' Rows with record 0 start with "0" and all others with "10".
            If myRecord = 0 Then
                SourceDocumentation = "0" & "," & myData & "," & myFieldNo & "," & myValue
            Else
                SourceDocumentation = "10" & "," & myData & "," & myFieldNo & "," & myValue
            End If

            ' An empty data set yields an empty line that still gets its line break below, so the
            ' listing keeps one line per table row.
            If myData = "" Then
                SourceDocumentation = ""
            Else
                'Kurzen der Data-Row; auffüllen mit Blank, trennen mit 'tab | tab'
                Dim textExport As Boolean = True
                ' Every source part is brought to the same width so the "->|" separators line up.
                ' With a width of 20, "10,5,12003,ABC" (14 characters) gets 6 trailing blanks, and
                ' longer text is cut.
                If SourceDocumentation.Length > myLongestRowValue Then
                    SourceDocumentation = SourceDocumentation.Substring(0, myLongestRowValue)
                Else
                    SourceDocumentation = SourceDocumentation.PadRight(myLongestRowValue)
                End If
                ' Row i of the raw table is paired with row i of the details table, so both data
                ' sources must hold the same rows in the same order.
                SourceDocumentation = SourceDocumentation & vbTab & "->|" & vbTab & GetDetailedRowInfo(i, textExport, myLongestTableValues)
            End If

            'Zur Dokumentation hinzufügen...
            SourcedocRow &= SourceDocumentation & vbCrLf
        Next

        'Daten in der Documentation anzeigen...
        Me.RichTextBox2.Text = SourcedocRow
        dtDetailsRaw = Nothing

    End Sub

    ''' <summary>
    ''' Builds the right-hand part of a documentation line from row rowNo of the details table. With
    ''' textExport, Record and Field are padded or cut to the widths in myLongestTableValues and
    ''' Value is only cut. Without it, the three values are joined by tabs unchanged.
    ''' </summary>
    Private Function GetDetailedRowInfo(rowNo As Integer, textExport As Boolean, myLongestTableValues As longestTableValues) As String
        '---------------------------------------------------------------
        ' Erstellen der Zeileninformation (Total, aufgefüllt um textExport, ...)
        ' TextExport => über Tabulator getrennt, mit Auffüllen
        ' not TextExport => nur über Tabulator getrennt
        '---------------------------------------------------------------
        Dim dInfo As String = ""

        'Die Werte aus der Tabelle auslesen...
        Dim dtDetails As Object = Me.DataGridViewDetails.DataSource
        Dim tmpItem As DataRow = dtDetails.Rows(rowNo)

        Dim Record As String = tmpItem("Record").ToString
        Dim Field As String = tmpItem("Field").ToString
        Dim Value As String = tmpItem("Value").ToString

        If (textExport = False) Then
            'Zusammenbauen der Zeileninformation
            dInfo = Record & vbTab & Field & vbTab & Value
        Else
            'Record-Wert "auffüllen" auf Record-Maxlength...
            Dim maxLenRecord As Integer = myLongestTableValues.longestRecord
            If Record.Length > maxLenRecord Then
                Record = Record.Substring(0, maxLenRecord)
            Else
                Record = Record.PadRight(maxLenRecord, " ")
            End If

            'Field-Wert "auffüllen" auf Field-Maxlength...
            Dim maxLenField As Integer = myLongestTableValues.longestField
            If Field.Length > maxLenField Then
                Field = Field.Substring(0, maxLenField)
            Else
                Field = Field.PadRight(maxLenField, " ")
            End If

            'Value-Wert auf Value-Maxlength kürzen...
            Dim maxLenValue As Integer = myLongestTableValues.longestValue
            ' Value is the last column, so it is only cut and never padded.
            If Value.Length > maxLenValue Then
                Value = Value.Substring(0, maxLenValue)
            End If

            'Zusammenbauen der Zeileninformation
            dInfo = Record & vbTab & "|" & vbTab & Field & vbTab & "|" & vbTab & Value
            dtDetails = Nothing
        End If
        Return dInfo
    End Function


    Private Function GetLongestTableValues() As longestTableValues
        '-----------------------------------------------------------------
        'Längsten Eintrag in den Spalten Record, Field und Value ermitteln
        'und den Inhalt der Sourcedokumentation mit der Maximallänge füllen
        '-----------------------------------------------------------------
        'Maximallängen ermitteln...
        Dim maxLenRecord As Double = Val(Me.ToolStripTxtMaxLenRecord.Text)
        Dim maxLenField As Double = Val(Me.ToolStripTxtMaxLenField.Text)
        Dim maxLenValue As Double = Val(Me.ToolStripTxtMaxLenValue.Text)

        Dim myLongestTableValues As New longestTableValues

        'Get longest length
        Dim myLenRecord As Integer = 0
        Dim myLenField As Integer = 0
        Dim myLenValue As Integer = 0
        Dim dtDetails As Object = Me.DataGridViewDetails.DataSource
        ' Widths are measured on the details table. DBNull values turn into an empty string and
        ' count as length 0.
        For Each myRows As DataRow In dtDetails.Rows
            'Schleife durch alle Zeilen in dtDetails
            myLenRecord = myRows("Record").ToString.Length
            If myLenRecord > myLongestTableValues.longestRecord Then
                myLongestTableValues.longestRecord = myLenRecord
            End If
            myLenField = myRows("Field").ToString.Length
            If myLenField > myLongestTableValues.longestField Then
                myLongestTableValues.longestField = myLenField
            End If

            myLenValue = myRows("Value").ToString.Length
            If myLenValue > myLongestTableValues.longestValue Then
                myLongestTableValues.longestValue = myLenValue
            End If
        Next
        dtDetails = Nothing

        'Adjust longest to Maxlen
        If myLongestTableValues.longestRecord > maxLenRecord Then myLongestTableValues.longestRecord = maxLenRecord
        If myLongestTableValues.longestField > maxLenField Then myLongestTableValues.longestField = maxLenField
        If myLongestTableValues.longestValue > maxLenValue Then myLongestTableValues.longestValue = maxLenValue

        Return myLongestTableValues
    End Function

    Private Function GetLongestRawTableValue() As Integer
        '---------------------------------------------------------------
        'Längste Zeile in Details calculieren und CharCount ermitteln
        '---------------------------------------------------------------
        Dim textLen As Integer = 0
        Dim dtDetailsRaw As Object = Me.DataGridViewDetailsRaw.DataSource

        For Each myRows As DataRow In dtDetailsRaw.Rows
            'Schleife durch alle Zeilen in dtDetailsRaw
            Dim myData As String = myRows("Data set").ToString
            Dim myRecord As Integer = Val(myRows("Record").ToString)
            Dim myField As Integer = Val(myRows("Field").ToString)
            Dim myFieldNo As String = CStr(myRecord * 1000 + myField)
            Dim myValue As String = myRows("Value").ToString

            ' The prefix here is always "10", so the measured width is one character more than a
            ' record-0 line needs, and both line forms fit.
            Dim SourceDocumentation As String = "10" & "," & myData & "," & myFieldNo & "," & myValue
            Dim lineLen As Integer = SourceDocumentation.Length

            If lineLen > textLen Then
                textLen = lineLen
            End If
        Next
        dtDetailsRaw = Nothing

        Return textLen
    End Function

    Private Sub ToolStripBtnRefreshSourceDocumentation_Click(sender As Object, e As EventArgs) Handles ToolStripBtnRefreshSourceDocumentation.Click
        '----------------------------------------------------
        'Längsten Eintrag in den Spalten Record, Field und Value ermitteln
        'und den Inhalt der Sourcedokumentation mit der Maximallänge füllen
        '----------------------------------------------------
        CreateDocumentation()
    End Sub


    Private Sub JournalDocumentationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles JournalDocumentationToolStripMenuItem.Click
        '----------------------------------------------------
        'Öffnen der Journal Dokumentation (in html)
        '----------------------------------------------------
        Dim DocFilename As String = My.Settings.frmOptionsPathDoc
        OpenDocument(DocFilename)
    End Sub

    Private Sub OpenDocDirectoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenDocDirectoryToolStripMenuItem.Click
        '----------------------------------------------------
        'Öffnen des Doc-Pfades im Explorer 
        '----------------------------------------------------
        Dim strApplicationStartupPath As String
        ' The Doc folder is looked up next to the executable, not at the path from
        ' frmOptionsPathDoc that the Journal Documentation item opens.
        strApplicationStartupPath = System.Windows.Forms.Application.StartupPath & "\Doc\"

        System.Diagnostics.Process.Start("explorer.exe", strApplicationStartupPath)
    End Sub
End Class
