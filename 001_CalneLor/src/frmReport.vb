''' <summary>
''' Shows a report in a grid whose behaviour is chosen by the window caption. The caption decides
''' whether columns auto-size when the form is shown, which colouring ColorGrid applies and whether
''' the difference filter runs. On Shown, colouring can start automatically through the toolbar
''' button's click path, so it works on the already filled grid. Load hides the menu, and the pin
''' button switches the form between an MDI child of frmMain and a standalone window, showing the
''' menu only when standalone. SoureceTextFileName holds the path that the Edit Source menu passes
''' to OpenDocument.
''' </summary>
Public Class frmReport
    Private m_SoureceTextFileName As String

    Public Property SoureceTextFileName() As String
        Get
            Return m_SoureceTextFileName
        End Get
        Set(ByVal value As String)
            m_SoureceTextFileName = value
        End Set
    End Property

    Private Sub frmReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        MenuStrip1.Visible = False
        ' Make DataGridView1 flicker-free
        GUI_Tools.EnableDoubleBuffered(DataGridView1)
    End Sub

    Private Sub frmReport_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Me.Text = "Raw Journal Data" Then
            ' Only the Raw Journal Data caption sizes columns to their content here; other reports
            ' are sized only through the toolbar buttons.
            DataGridView1.AutoResizeColumns()
        End If
        ' frmReport_Shown will be called after showing frmReport
        If My.Settings.frmOptionsAutoMarkInColor And ToolStripButtonColorGrid.Enabled Then
            ' PerformClick runs the same path as the toolbar button, so only while it is enabled
            ' (Mono's PerformClick does not check). Shown fires after the grid has been filled.
            ToolStripButtonColorGrid.PerformClick()
        End If
    End Sub

    Private Sub MenuExcelExport_Click(sender As Object, e As EventArgs) Handles MenuExcelExport.Click
        Dim frmEx As New frmExcelExport(DataGridView1)
        frmEx.ShowDialog()
    End Sub

    Private Sub MenuStatusText_Click(sender As Object, e As EventArgs) Handles MenuStatusText.Click
        Dim s As String
        ' The current label text is offered as the default; cancelling or clearing the box gives
        ' an empty string, which hides the label rather than changing its text.
        s = InputBox("Status Text:", "", ToolStripStatusLabel1.Text)
        If s = "" Then
            ToolStripStatusLabel1.Visible = False
            Exit Sub
        End If
        ToolStripStatusLabel1.Text = s
        ToolStripStatusLabel1.Visible = True
    End Sub

    Private Sub MenuEditSource_Click(sender As Object, e As EventArgs) Handles MenuEditSource.Click
        OpenDocument(m_SoureceTextFileName)
    End Sub


    Private Sub ToolStripButtonColorGrid_Click(sender As Object, e As EventArgs) Handles ToolStripButtonColorGrid.Click
        ColorGrid()
    End Sub

    Private Sub ColorGrid()
        ' The wait cursor is set on frmMain, not on this form, so each exit path below resets
        ' frmMain's cursor before leaving.
        frmMain.Cursor = Cursors.WaitCursor
        ' SQLite query results are left uncoloured.
        If Me.Text = "SQLite Query" Then  ' isSQLiteQuery
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        If Me.Text = "Plu comparison" Then
            With DataGridView1
                For i As Integer = 0 To .RowCount - 1
                    ' Columns 1 and 2 are compared as text, and the first three cells of a
                    ' mismatching row turn MistyRose; for example, 5 and 7 are marked while 5 and
                    ' 5 keep their colour.
                    If .Rows(i).Cells(1).Value.ToString <> .Rows(i).Cells(2).Value.ToString Then
                        For iCell As Integer = 0 To 2
                            .Rows(i).Cells(iCell).Style.BackColor = Color.MistyRose
                        Next
                    End If
                Next
            End With
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        ' A data source whose string form is Amounts gets a uniform Snow background in every cell,
        ' with no distinction between rows.
        If DataGridView1.DataSource.ToString = "Amounts" Then
            Dim rowColor As Color
            rowColor = Color.Snow
            For Each row As DataGridViewRow In DataGridView1.Rows
                For i As Integer = 0 To DataGridView1.ColumnCount - 1
                    row.Cells(i).Style.BackColor = rowColor
                Next
            Next
            frmMain.Cursor = Cursors.Default
            Exit Sub
        End If
        ' In the default case the grid must have a Report No column: rows with number 0 get
        ' PapayaWhip and all others get WhiteSmoke, so numbers 0 and 3 give PapayaWhip and then
        ' WhiteSmoke.
        For Each row As DataGridViewRow In DataGridView1.Rows
            If TypeOf row.Cells("Report No").Value Is DBNull Then Continue For  ' e.g., incomplete last row with total
            Dim rowColor As Color
            Select Case row.Cells("Report No").Value
                Case 0
                    rowColor = Color.PapayaWhip
                Case Else
                    rowColor = Color.WhiteSmoke
            End Select
            For i As Integer = 0 To DataGridView1.ColumnCount - 1
                row.Cells(i).Style.BackColor = rowColor
            Next
        Next
        frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripAutoResizeColumns_Click(sender As Object, e As EventArgs) Handles ToolStripAutoResizeColumns.Click
        DataGridView1.AutoResizeColumns()
    End Sub

    Private Sub ToolStripAutoResizeRows_Click(sender As Object, e As EventArgs) Handles ToolStripAutoResizeRows.Click
        DataGridView1.AutoResizeRows()
    End Sub

    Private Sub ToolStripExcelExport_Click(sender As Object, e As EventArgs) Handles ToolStripExcelExport.Click
        ' The toolbar and the menu share one export path, which opens the dialog modally over the
        ' current grid.
        MenuExcelExport_Click(sender, e)
    End Sub

    Private Sub ToolStripShowDiff_Click(sender As Object, e As EventArgs) Handles ToolStripShowDiff.Click
        If Me.Text <> "Plu comparison" Then Exit Sub
        ' Wrapping the current source in a BindingSource lets the filter keep only rows whose two
        ' count columns differ. If the source cannot filter or lacks either column, the message is
        ' shown and the grid keeps its old source, because the assignment comes after the filter.
        Dim bindingSource1 As New BindingSource()
        Try
            bindingSource1.DataSource = DataGridView1.DataSource
            bindingSource1.Filter = "[Report count] <> [Journal count]"
            DataGridView1.DataSource = bindingSource1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub ToolStripPinStatus_Click(sender As Object, e As EventArgs) Handles ToolStripPinStatus.Click
        ' The Tag records the state: Mdi means docked, so a click detaches the form, and any other
        ' value docks it into frmMain.
        If ToolStripPinStatus.Tag = "Mdi" Then
            ToolStripPinStatus.Tag = "Window"
            ToolStripPinStatus.Image = My.Resources.Resources.icons8_stecknadel_164
            ' GUI_Tools.LeaveMdiParent runs before MdiParent is cleared, and the menu becomes
            ' visible only once the form is standalone.
            GUI_Tools.LeaveMdiParent(Me)
            Me.MdiParent = Nothing
            MenuStrip1.Visible = True
        Else
            ToolStripPinStatus.Tag = "Mdi"
            ToolStripPinStatus.Image = My.Resources.Resources.icons8_stecknadel_162
            Me.MdiParent = frmMain
            MenuStrip1.Visible = False
            ' Mono keeps the old focus flag after MdiParent is set again: move the focus away and back so keys arrive.
            ToolStrip1.Focus()
            DataGridView1.Focus()
        End If
    End Sub
End Class
