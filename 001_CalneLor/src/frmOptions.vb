''' <summary>
''' Edits the application's options stored in My.Settings. LoadSettings copies the stored values
''' into the controls when the dialog is shown, and SaveSettings copies them back and persists them
''' when the dialog closes. If every stored path is empty, the path fields are filled by
''' DefaultFileLocations. The reset buttons write defaults straight into My.Settings and save them
''' at once. The visible-columns checklist and the stored width, display-index and frozen lists are
''' all indexed by position in JournalData.ViewCols, and the close handler relies on that when it
''' restyles the grids of open journal windows.
''' </summary>
Public Class frmOptions
    ''' <summary>
    ''' Starts False for each new instance of the dialog and is never set back to False, so one
    ''' column change anywhere in the session is enough to restyle the journal grids on close.
    ''' </summary>
    Private windowdatagridWiewSettingsChanged As Boolean = False

    ''' <summary>
    ''' Runs after the dialog closes, including when Escape closes it, so every way out saves the
    ''' settings. The column layout is pushed to open journal windows only when the reset button, a
    ''' selection change in the visible-columns list or its select, unselect and invert buttons
    ''' have set the flag.
    ''' </summary>
    Private Sub frmOptions_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Saving comes first so that frmOptionsVisibleColumns already holds the checklist state
        ' that the loop below applies.
        SaveSettings()
        If windowdatagridWiewSettingsChanged = True Then
            For Each MDIChildForms As Form In Application.OpenForms
                ' Matches forms by their Name, so every open window named frmJournal is updated,
                ' whether or not it is an MDI child.
                If MDIChildForms.Name = "frmJournal" Then
                    ' Only the form's direct child controls are scanned, so a grid placed inside a
                    ' panel or tab page is not reached.
                    For Each myDatagridView As Control In MDIChildForms.Controls
                        ' The exact-type test skips controls that derive from DataGridView.
                        If myDatagridView.GetType Is GetType(DataGridView) Then
                            Dim thisDGV As DataGridView = myDatagridView
                            With thisDGV
                                ' Each stored list is read by column position, so each list must
                                ' hold at least as many entries as the grid has columns. The reset
                                ' button below writes exactly one entry per ViewCols column.
                                For i As Integer = 0 To .Columns.Count - 1
                                    ' Every column is hidden first, so only the indices listed in
                                    ' frmOptionsVisibleColumns end up shown. With an empty list,
                                    ' the grid shows no columns.
                                    .Columns(i).Visible = False
                                    ' Val turns the stored text into a number, so "100" gives a
                                    ' width of 100, and text with no leading digits gives 0.
                                    .Columns(i).Width = Val(My.Settings.frmOptionsColumnsWidth.Item(i))
                                    .Columns(i).DisplayIndex = Val(My.Settings.frmOptionsColumnsDisplayIndex.Item(i))
                                    ' The stored text must be a boolean literal such as "True" or
                                    ' "False", otherwise Convert.ToBoolean throws a
                                    ' FormatException.
                                    .Columns(i).Frozen = Convert.ToBoolean(My.Settings.frmOptionsColumnsFrozen.Item(i))
                                Next
                                For Each index As String In My.Settings.frmOptionsVisibleColumns
                                    ' Entries are stored as index text, so "3" makes the fourth
                                    ' column visible again.
                                    .Columns(CInt(Val(index))).Visible = True
                                Next

                                ' The three date columns are looked up by header name, so the grid
                                ' must contain columns named exactly "Date/time", "Start" and
                                ' "End".
                                .Columns("Date/time").DefaultCellStyle.Format = My.Settings.frmOptionsDefaultCellStyleFormat
                                .Columns("Start").DefaultCellStyle.Format = My.Settings.frmOptionsDefaultCellStyleFormat
                                .Columns("End").DefaultCellStyle.Format = My.Settings.frmOptionsDefaultCellStyleFormat

                                .AllowUserToOrderColumns = True

                            End With
                        End If
                    Next
                End If
            Next
        End If
    End Sub

    Private Sub frmOptions_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(Keys.Escape) is character 27. Closing here raises the Closed event, so leaving with
        ' Escape still saves.
        If e.KeyChar = Chr(Keys.Escape) Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub frmOptions_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        LoadSettings()
    End Sub

    Private Sub LoadSettings()
        ' The journal, filter, views, VPP and doc paths must all be empty before defaults are
        ' loaded; the user-defined path is not part of the test. If any one of them is set, all
        ' six are loaded as stored, empty ones included.
        If My.Settings.frmOptionsPathJournal = "" And My.Settings.frmOptionsPathFilter = "" And My.Settings.frmOptionsPathViews = "" And My.Settings.frmOptionsPathVpp = "" And My.Settings.frmOptionsPathDoc = "" Then
            Call DefaultFileLocations()
        Else
            txtJournal.Text = My.Settings.frmOptionsPathJournal
            txtFilter.Text = My.Settings.frmOptionsPathFilter
            txtViews.Text = My.Settings.frmOptionsPathViews
            txtVpp.Text = My.Settings.frmOptionsPathVpp
            txtDoc.Text = My.Settings.frmOptionsPathDoc
            txtUserDefined.Text = My.Settings.frmOptionsPathUserDefined
        End If
        txtVppHardwareType.Text = My.Settings.frmOptionsVppHardwareTyp
        txtVppLanguageId.Text = My.Settings.frmOptionsVppLanguageId
        txtVppSize.Text = My.Settings.frmOptionsVppSize
        chkVppGetUniformatData.Checked = My.Settings.frmOptionsVppGetUniformatData
        chkCreateHeaderInExportFile.Checked = My.Settings.frmOptionsCreateHeaderInExportFile

        txtDefaultCellStyleFormat.Text = My.Settings.frmOptionsDefaultCellStyleFormat
        chkCreateSqLiteDb.Checked = My.Settings.frmOptionsCreateSqLiteDb
        chkIndexFileForComplexSearch.Checked = My.Settings.frmOptionsIndexFileForComplexSearch

        ' The checklist is rebuilt from ViewCols, so an item's index equals the column position.
        ' That index is what SaveSettings stores and what the close handler applies.
        Dim objData As New JournalData
        chkBoxVisibleColumns.Items.Clear()
        For Each column As String In objData.ViewCols
            chkBoxVisibleColumns.Items.Add(column)
        Next
        ' A saved list with fewer than two entries is treated as no saved choice, and every column
        ' is checked. For example, a list holding only "2" loads with all items checked.
        If My.Settings.frmOptionsVisibleColumns.Count < 2 Then
            For i As Integer = 0 To objData.ViewCols.Count - 1
                chkBoxVisibleColumns.SetItemChecked(i, True)
            Next
        Else
            For Each index As String In My.Settings.frmOptionsVisibleColumns
                ' Checking items in code does not change the list's selection, so
                ' SelectedIndexChanged does not fire and the change flag stays False while
                ' loading.
                chkBoxVisibleColumns.SetItemChecked(Val(index), True)
            Next
        End If

        chkSaveColumnsProperties.Checked = My.Settings.frmOptionsSaveColumnsWidth
        chkUseCustomColors.Checked = My.Settings.frmOptionsUseCustomColors
        chkAutoMarkInColor.Checked = My.Settings.frmOptionsAutoMarkInColor

        chkOpenCldWinMax.Checked = My.Settings.frmOptionsOpenCldWinMax
        chkDefPosOfModalWin.Checked = My.Settings.frmOptionsSaveDefPosOfModalWin


        ' All three buttons are cleared first. A stored value outside 0 to 2 then leaves none of
        ' them checked, and SaveSettings keeps that stored value unchanged because none of its
        ' three tests is true.
        RadioButtonNormalWindow.Checked = False
        RadioButtonMdiChild.Checked = False
        RadioButtonPleaseAskFor.Checked = False

        Select Case My.Settings.frmOptionsOpenNewJournalWindowAs
            Case 0
                RadioButtonNormalWindow.Checked = True
            Case 1
                RadioButtonMdiChild.Checked = True
            Case 2
                RadioButtonPleaseAskFor.Checked = True
        End Select


        txtUserDefinedColumnRecord.Text = My.Settings.frmOptionsUserDefinedColumnRecord
        txtUserDefinedColumnField.Text = My.Settings.frmOptionsUserDefinedColumnField
        ' The five fixed entries are re-added on every load, so the stored index must lie between
        ' 0 and 4; an index beyond the list makes setting SelectedIndex throw.
        dropDownListUserDefinedColumnValue.Items.Clear()
        dropDownListUserDefinedColumnValue.Items.Add("First entry")
        dropDownListUserDefinedColumnValue.Items.Add("Last entry")
        dropDownListUserDefinedColumnValue.Items.Add("Add values")
        dropDownListUserDefinedColumnValue.Items.Add("Concat values")
        dropDownListUserDefinedColumnValue.Items.Add("Mark occurrences")
        dropDownListUserDefinedColumnValue.SelectedIndex = My.Settings.frmOptionsUserDefinedColumnValue
        txtUserDefinedColumnInfoText.Text = My.Settings.frmOptionsUserDefinedColumnInfoText


        chkShowColorTime.Checked = My.Settings.frmOptionsInternalsShowColorTime
        chkPlayElevatorMusic.Checked = My.Settings.frmOptionsInternalsPlayElevatorMusic
        txtSoundFile.Text = My.Settings.frmOptionsInternalsSoundFile

    End Sub

    Private Sub SaveSettings()
        My.Settings.frmOptionsPathJournal = txtJournal.Text
        My.Settings.frmOptionsPathFilter = txtFilter.Text
        My.Settings.frmOptionsPathViews = txtViews.Text
        My.Settings.frmOptionsPathVpp = txtVpp.Text
        My.Settings.frmOptionsPathDoc = txtDoc.Text
        My.Settings.frmOptionsPathUserDefined = txtUserDefined.Text
        My.Settings.frmOptionsVppHardwareTyp = txtVppHardwareType.Text
        My.Settings.frmOptionsVppLanguageId = txtVppLanguageId.Text
        My.Settings.frmOptionsVppSize = txtVppSize.Text
        My.Settings.frmOptionsVppGetUniformatData = chkVppGetUniformatData.Checked
        My.Settings.frmOptionsCreateHeaderInExportFile = chkCreateHeaderInExportFile.Checked

        My.Settings.frmOptionsDefaultCellStyleFormat = txtDefaultCellStyleFormat.Text
        My.Settings.frmOptionsCreateSqLiteDb = chkCreateSqLiteDb.Checked
        My.Settings.frmOptionsIndexFileForComplexSearch = chkIndexFileForComplexSearch.Checked

        ' The list is rebuilt from scratch as the indices of the checked items, so checks on items
        ' 0, 2 and 5 store "0", "2" and "5".
        My.Settings.frmOptionsVisibleColumns.Clear()
        With chkBoxVisibleColumns
            For i As Integer = 0 To .Items.Count - 1
                If .GetItemChecked(i) = True Then
                    My.Settings.frmOptionsVisibleColumns.Add(i.ToString)
                End If
            Next

        End With

        My.Settings.frmOptionsSaveColumnsWidth = chkSaveColumnsProperties.Checked
        My.Settings.frmOptionsUseCustomColors = chkUseCustomColors.Checked
        My.Settings.frmOptionsAutoMarkInColor = chkAutoMarkInColor.Checked

        My.Settings.frmOptionsOpenCldWinMax = chkOpenCldWinMax.Checked
        My.Settings.frmOptionsSaveDefPosOfModalWin = chkDefPosOfModalWin.Checked

        If RadioButtonNormalWindow.Checked = True Then
            My.Settings.frmOptionsOpenNewJournalWindowAs = 0
        End If
        If RadioButtonMdiChild.Checked = True Then
            My.Settings.frmOptionsOpenNewJournalWindowAs = 1
        End If
        If RadioButtonPleaseAskFor.Checked = True Then
            My.Settings.frmOptionsOpenNewJournalWindowAs = 2
        End If

        ' Val keeps only the leading number, so "12abc" is stored as 12, and an empty box is
        ' stored as 0.
        My.Settings.frmOptionsUserDefinedColumnRecord = Val(txtUserDefinedColumnRecord.Text)
        My.Settings.frmOptionsUserDefinedColumnField = Val(txtUserDefinedColumnField.Text)
        My.Settings.frmOptionsUserDefinedColumnValue = dropDownListUserDefinedColumnValue.SelectedIndex
        My.Settings.frmOptionsUserDefinedColumnInfoText = txtUserDefinedColumnInfoText.Text

        My.Settings.frmOptionsInternalsShowColorTime = chkShowColorTime.Checked
        My.Settings.frmOptionsInternalsPlayElevatorMusic = chkPlayElevatorMusic.Checked
        My.Settings.frmOptionsInternalsSoundFile = txtSoundFile.Text

        ' Without this call, the assignments above would last only until the application exits.
        My.Settings.Save()

    End Sub

    Private Sub DefaultFileLocations()
        ' The journal path defaults to the user's Documents folder. The filter, views and doc
        ' paths default to locations under the executable's folder.
        Dim defaultFileLocationJournal As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Dim defaultFileLocationFilter As String = Application.StartupPath & "\Filter"
        Dim defaultFileLocationViews As String = Application.StartupPath & "\Views"
        Dim defaultFileLocationVpp As String = "C:\Nortavel\Lanrabex7\VPosDrv"
        Dim defaultFileLocationDoc As String = Application.StartupPath & "\Doc\VPOS_Journal_en.pdf"
        Dim defaultFileLocationUserDefined As String = ""

        ' The defaults go both into My.Settings and into the text boxes. Later, SaveSettings
        ' copies the text boxes back, so both must agree.
        My.Settings.frmOptionsPathJournal = defaultFileLocationJournal
        My.Settings.frmOptionsPathFilter = defaultFileLocationFilter
        My.Settings.frmOptionsPathViews = defaultFileLocationViews
        My.Settings.frmOptionsPathVpp = defaultFileLocationVpp
        My.Settings.frmOptionsPathDoc = defaultFileLocationDoc
        My.Settings.frmOptionsPathUserDefined = defaultFileLocationUserDefined

        txtJournal.Text = defaultFileLocationJournal
        txtFilter.Text = defaultFileLocationFilter
        txtViews.Text = defaultFileLocationViews
        txtVpp.Text = defaultFileLocationVpp
        txtDoc.Text = defaultFileLocationDoc
        txtUserDefined.Text = defaultFileLocationUserDefined
        ' Saving here persists the defaults immediately, even if the dialog is later left in some
        ' other way.
        My.Settings.Save()
    End Sub

    Private Sub btnDefaultFileLocations_Click(sender As System.Object, e As System.EventArgs) Handles btnDefaultFileLocations.Click
        Dim myMsgBoxResult As MsgBoxResult
        myMsgBoxResult = MsgBox("Do you whant to load the Default File Locations?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        ' Only Yes or No can come back from a YesNo box, so anything other than No goes on to load
        ' the defaults.
        If myMsgBoxResult = MsgBoxResult.No Then
            Exit Sub
        End If

        Call DefaultFileLocations()

        MsgBox("Default File Locations loaded", MsgBoxStyle.Information)

    End Sub

    Private Sub btnVisibleColumnsSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles btnVisibleColumnsSelectAll.Click
        With chkBoxVisibleColumns
            For i As Integer = 0 To .Items.Count - 1
                ' SetItemChecked does not change the selection, so the three bulk buttons set the
                ' change flag themselves.
                .SetItemChecked(i, True)
            Next
        End With
        windowdatagridWiewSettingsChanged = True
    End Sub

    Private Sub btnVisibleColumnsUnselectAll_Click(sender As System.Object, e As System.EventArgs) Handles btnVisibleColumnsUnselectAll.Click
        With chkBoxVisibleColumns
            For i As Integer = 0 To .Items.Count - 1
                .SetItemChecked(i, False)
            Next
        End With
        windowdatagridWiewSettingsChanged = True
    End Sub

    Private Sub btnVisibleColumnsInvert_Click(sender As System.Object, e As System.EventArgs) Handles btnVisibleColumnsInvert.Click
        With chkBoxVisibleColumns
            For i As Integer = 0 To .Items.Count - 1
                ' Each item takes the opposite of its current state, so three checked items out of
                ' ten become seven checked.
                .SetItemChecked(i, Not (.GetItemChecked(i)))
            Next
        End With
        windowdatagridWiewSettingsChanged = True
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub btnResetColumnsWidth_Click(sender As System.Object, e As System.EventArgs) Handles btnResetColumnsProperties.Click
        ' One entry per ViewCols column is written to each list, keeping all three lists the same
        ' length as the checklist. For three columns, the widths become "100", "100", "100", the
        ' display indices "0", "1", "2", and the frozen flags all "False".
        Dim objData As New JournalData

        My.Settings.frmOptionsColumnsWidth.Clear()
        My.Settings.frmOptionsColumnsDisplayIndex.Clear()
        My.Settings.frmOptionsColumnsFrozen.Clear()
        Dim i As Integer = 0
        For Each column As String In objData.ViewCols
            My.Settings.frmOptionsColumnsWidth.Add("100")
            My.Settings.frmOptionsColumnsDisplayIndex.Add(i.ToString)
            My.Settings.frmOptionsColumnsFrozen.Add("False")
            i = i + 1
        Next

        ' The reset lists are saved at once, and the flag makes the close handler apply them to
        ' any open journal grids.
        My.Settings.Save()
        windowdatagridWiewSettingsChanged = True

        MsgBox("Column properties reseted.", MsgBoxStyle.Information)

    End Sub

    Private Sub frmOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The File menu is disabled as soon as the form loads; none of this form's code enables it
        ' again.
        MenuFile.Enabled = False
        PictureBox1.Image = My.Resources.bug
    End Sub

    Private Sub MenuSaveOptions_Click(sender As System.Object, e As System.EventArgs) Handles MenuSaveOptions.Click

    End Sub

    Private Sub btnRowColors_Click(sender As System.Object, e As System.EventArgs) Handles btnRowColors.Click
        Dim frmRowColorsShow As New frmColors
        ' The colours dialog is shown modally, so this dialog waits until it is closed.
        frmRowColorsShow.ShowDialog()

    End Sub

    Private Sub btnJournal_Click(sender As System.Object, e As System.EventArgs) Handles btnJournal.Click
        Dim FolderBrowserDialog As New FolderBrowserDialog
        FolderBrowserDialog.ShowNewFolderButton = False

        ' Cancelling leaves the text box unchanged. A chosen folder reaches My.Settings only when
        ' SaveSettings runs on close.
        If FolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtJournal.Text = FolderBrowserDialog.SelectedPath
        End If

    End Sub

    Private Sub btnFilter_Click(sender As System.Object, e As System.EventArgs) Handles btnFilter.Click
        Dim FolderBrowserDialog As New FolderBrowserDialog
        FolderBrowserDialog.ShowNewFolderButton = False
        ' The dialog always opens on the Filter folder under the executable's folder, whatever
        ' path is currently in the text box.
        FolderBrowserDialog.SelectedPath = Application.StartupPath & "\Filter"

        If FolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFilter.Text = FolderBrowserDialog.SelectedPath
        End If

    End Sub

    Private Sub btnVpp_Click(sender As System.Object, e As System.EventArgs) Handles btnVpp.Click
        Dim FolderBrowserDialog As New FolderBrowserDialog
        FolderBrowserDialog.ShowNewFolderButton = False

        If FolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtVpp.Text = FolderBrowserDialog.SelectedPath
        End If

    End Sub

    Private Sub btnUserDefined_Click(sender As System.Object, e As System.EventArgs) Handles btnUserDefined.Click
        Dim FolderBrowserDialog As New FolderBrowserDialog
        FolderBrowserDialog.ShowNewFolderButton = False

        If FolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtUserDefined.Text = FolderBrowserDialog.SelectedPath
        End If

    End Sub

    Private Sub btnDoc_Click(sender As System.Object, e As System.EventArgs) Handles btnDoc.Click
        Dim openFileDialogTXT As New OpenFileDialog

        openFileDialogTXT.Filter = "Document Files (*.txt, *.pdf)|*.txt;*.pdf|All Files|*.*"
        openFileDialogTXT.FilterIndex = 1
        openFileDialogTXT.RestoreDirectory = False
        openFileDialogTXT.Multiselect = False
        ' The starting folder and the sidebar places come from saved settings rather than from the
        ' text boxes, so path edits not yet saved in this session are not used here.
        openFileDialogTXT.InitialDirectory = My.Settings.frmOptionsPathJournal
        openFileDialogTXT.CustomPlaces.Add(My.Settings.frmOptionsPathFilter)
        openFileDialogTXT.CustomPlaces.Add(My.Settings.frmOptionsPathViews)
        openFileDialogTXT.CustomPlaces.Add(My.Settings.frmOptionsPathJournal)
        openFileDialogTXT.CustomPlaces.Add(My.Settings.frmOptionsPathVpp)
        openFileDialogTXT.CustomPlaces.Add(My.Settings.frmOptionsPathUserDefined)

        If openFileDialogTXT.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtDoc.Text = openFileDialogTXT.FileName
        End If

    End Sub

    Private Sub btnDefaultGeneral_Click(sender As System.Object, e As System.EventArgs) Handles btnDefaultGeneral.Click
        Dim myMsgBoxResult As MsgBoxResult
        myMsgBoxResult = MsgBox("Do you whant to load the Default Options?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If myMsgBoxResult = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Only these general options are reset; the paths, the visible columns and the
        ' custom-colours setting are left as stored.
        My.Settings.frmOptionsVppSize = "250"
        My.Settings.frmOptionsVppHardwareTyp = "8"
        My.Settings.frmOptionsVppLanguageId = "2"
        My.Settings.frmOptionsVppGetUniformatData = True
        My.Settings.frmOptionsCreateHeaderInExportFile = True

        My.Settings.frmOptionsOpenCldWinMax = True
        My.Settings.frmOptionsSaveDefPosOfModalWin = True

        ' This is a .NET custom date and time format: two-digit day and month, four-digit year,
        ' and 24-hour time with seconds.
        My.Settings.frmOptionsDefaultCellStyleFormat = "dd/MM/yyyy HH:mm:ss"
        My.Settings.frmOptionsSaveColumnsWidth = True
        My.Settings.frmOptionsAutoMarkInColor = True
        My.Settings.frmOptionsCreateSqLiteDb = False
        My.Settings.frmOptionsIndexFileForComplexSearch = True

        ' Value 2 selects the "please ask" radio button when LoadSettings runs.
        My.Settings.frmOptionsOpenNewJournalWindowAs = 2

        My.Settings.frmOptionsUserDefinedColumnRecord = 0
        My.Settings.frmOptionsUserDefinedColumnField = 0
        My.Settings.frmOptionsUserDefinedColumnValue = 0
        My.Settings.frmOptionsUserDefinedColumnInfoText = ""

        My.Settings.frmOptionsInternalsShowColorTime = False
        My.Settings.frmOptionsInternalsPlayElevatorMusic = False
        My.Settings.frmOptionsInternalsSoundFile = ""

        My.Settings.Save()
        ' Reloading brings the controls in line with the new defaults. It also reloads paths and
        ' column checks from the stored settings, so unsaved edits to those controls are
        ' discarded.
        Call LoadSettings()

        MsgBox("Default Options loaded", MsgBoxStyle.Information)

    End Sub

    Private Sub chkBoxVisibleColumns_SelectedIndexChanged(sender As Object, e As EventArgs) Handles chkBoxVisibleColumns.SelectedIndexChanged
        ' This fires when the user clicks an item in the list, which is the usual way a single
        ' column's check gets changed.
        windowdatagridWiewSettingsChanged = True
    End Sub

    Private Sub btnViews_Click(sender As System.Object, e As System.EventArgs) Handles btnViews.Click
        Dim FolderBrowserDialog As New FolderBrowserDialog
        FolderBrowserDialog.ShowNewFolderButton = False
        FolderBrowserDialog.SelectedPath = Application.StartupPath & "\Views"

        If FolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtViews.Text = FolderBrowserDialog.SelectedPath
        End If

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        ' The double click toggles GroupBox5 only when the global flag is True; otherwise it does
        ' nothing.
        If globals.GlobalIsAllowedToPostInTeams = True Then
            If GroupBox5.Visible = False Then
                GroupBox5.Visible = True
            Else
                GroupBox5.Visible = False
            End If
        End If
    End Sub
End Class
