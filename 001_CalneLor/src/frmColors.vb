' Lets the user pick a background colour for each kind of receipt text, shown in a two-column grid
' with a label cell and a colour cell. On load the grid is filled from two parallel string lists
' in My.Settings, one of labels and one of RRGGBB hex colours; if fewer than two labels are
' stored, a fixed 20-row palette is used instead. Closing the form writes the grid back to those
' lists. Double-clicking a colour cell opens a colour dialog. The palette can also be exported to
' or imported from a .jcf file through XML_Functions, as a DataTable with the same label and hex
' pairs.
#Region "Imports"

Imports System.IO
Imports System.Data
Imports System.Windows.Forms
#End Region

Public Class frmColors

    Private Sub frmColors_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Settings are saved on every close, including a close by Escape, so edits and palette
        ' loads take effect only here.
        Call SaveColors()
    End Sub

    Private Sub frmColors_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.Columns(0).Width = 200
        Call LoadColors()
        Me.ColorDialog1.FullOpen = True
        Call GUI_Tools.EnableDoubleBuffered(DataGridView1)
    End Sub

    Sub SaveColors()

        ' Both lists are cleared and rebuilt in the same loop, so entry i of the colours matches
        ' entry i of the labels, which LoadColors relies on.
        My.Settings.frmColorReceiptInfo.Clear()
        My.Settings.frmColorsColors.Clear()
        For Each sRow As DataGridViewRow In DataGridView1.Rows
            ' Rows whose label is Nothing are left out of both lists, which keeps the pairing
            ' intact.
            If sRow.Cells(0).Value IsNot Nothing Then
                My.Settings.frmColorReceiptInfo.Add(sRow.Cells(0).Value.ToString)
                ' A cell that never had a colour is set to white in the grid itself, so it is
                ' saved as FFFFFF rather than the 000000 of the empty colour's zero components.
                If sRow.Cells(1).Style.BackColor.IsEmpty Then
                    sRow.Cells(1).Style.BackColor = Color.White
                End If
                My.Settings.frmColorsColors.Add(GetBackColorFromCell(sRow.Cells(1)))
            End If
        Next
        My.Settings.Save()
    End Sub
    Sub LoadColors()
        Dim iRow As Integer = -1
        ' An empty list or a single stored label falls back to the defaults, so a first run shows
        ' the 20-row palette.
        If My.Settings.frmColorReceiptInfo.Count < 2 Then
            Call LoadDefaultColors()
        Else
            With DataGridView1
                ' iRow is raised before each Add, so it always equals the index of the row just
                ' added; this assumes the grid starts empty.
                For Each sReceiptInfo As String In My.Settings.frmColorReceiptInfo
                    iRow += 1
                    .Rows.Add()
                    .Rows(iRow).Cells(0).Value = sReceiptInfo
                    ' The stored hex has no '#', so it is added back for FromHtml, e.g. "FFFFFF"
                    ' becomes "#FFFFFF", which is white.
                    .Rows(iRow).Cells(1).Style.BackColor = _
                                        System.Drawing.ColorTranslator.FromHtml("#" & My.Settings.frmColorsColors.Item(iRow))
                Next
            End With
        End If


    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Dim iRow As Integer
        ' The header cell (row -1) has no colour to change.
        If e.ColumnIndex = 1 And e.RowIndex > -1 Then
            iRow = e.RowIndex
            '==============================================================================================
            ' Color must set here also as "BackColor"
            '--------------------------------------------------------------------------------------------------
            Dim iColor As Integer = ColorTranslator.ToWin32(DataGridView1.Rows(iRow).Cells(1).Style.BackColor)
            ' Load the current color to the first custom colors
            Dim iCustomColors() As Integer
            ' CustomColors hands back a copy, so the array is changed and then assigned back for
            ' the dialog to see the new first slot.
            iCustomColors = ColorDialog1.CustomColors
            ' Slot 0 is overwritten on each double-click, so a custom colour the user kept there
            ' is replaced by the cell's current colour.
            iCustomColors(0) = iColor
            ColorDialog1.CustomColors = iCustomColors
            If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                DataGridView1.Rows(iRow).Cells(1).Style.BackColor = ColorDialog1.Color
            Else
                ' Cancel leaves the cell's colour as it was.
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: 20 rows with empty labels, then each row's label and colour
    ''' are set by index. From the menu this only changes the grid; the settings change on close.
    ''' </summary>
    Sub LoadDefaultColors()
        With DataGridView1
            .Rows.Clear()
            For iRow As Integer = 0 To 19
                .Rows.Add(New Object() {""})
            Next
            .Rows(0).Cells(0).Value = "+++ H E A D E R +++"
            .Rows(0).Cells(1).Style.BackColor = Color.PeachPuff
            .Rows(1).Cells(0).Value = "GC receipt"
            .Rows(1).Cells(1).Style.BackColor = Color.WhiteSmoke
            .Rows(2).Cells(0).Value = "Receipt"
            .Rows(2).Cells(1).Style.BackColor = Color.Gainsboro
            .Rows(3).Cells(0).Value = "Invoice"
            .Rows(3).Cells(1).Style.BackColor = Color.Gainsboro
            .Rows(4).Cells(0).Value = "Split"
            .Rows(4).Cells(1).Style.BackColor = Color.AliceBlue
            .Rows(5).Cells(0).Value = "Final invoice"
            .Rows(5).Cells(1).Style.BackColor = Color.AliceBlue
            .Rows(6).Cells(0).Value = "Manual invoice"
            .Rows(6).Cells(1).Style.BackColor = Color.AliceBlue
            .Rows(7).Cells(0).Value = "Start registration"
            .Rows(7).Cells(1).Style.BackColor = Color.AliceBlue
            .Rows(8).Cells(0).Value = "End registration"
            .Rows(8).Cells(1).Style.BackColor = Color.AliceBlue
            .Rows(9).Cells(0).Value = "Void GC receipt"
            .Rows(9).Cells(1).Style.BackColor = Color.PapayaWhip
            .Rows(10).Cells(0).Value = "Void receipt"
            .Rows(10).Cells(1).Style.BackColor = Color.PapayaWhip
            .Rows(11).Cells(0).Value = "Void invoice"
            .Rows(11).Cells(1).Style.BackColor = Color.PapayaWhip
            .Rows(12).Cells(0).Value = "Invoice copy"
            .Rows(12).Cells(1).Style.BackColor = Color.Beige
            .Rows(13).Cells(0).Value = "Zeroing"
            .Rows(13).Cells(1).Style.BackColor = Color.PaleGoldenrod
            .Rows(14).Cells(0).Value = "Programming"
            .Rows(14).Cells(1).Style.BackColor = Color.LemonChiffon
            .Rows(15).Cells(0).Value = "Report"
            .Rows(15).Cells(1).Style.BackColor = Color.Beige
            .Rows(16).Cells(0).Value = "ECR start menu"
            .Rows(16).Cells(1).Style.BackColor = Color.PaleGoldenrod
            .Rows(17).Cells(0).Value = "General error"
            .Rows(17).Cells(1).Style.BackColor = Color.MistyRose
            .Rows(18).Cells(0).Value = "Registration errors"
            .Rows(18).Cells(1).Style.BackColor = Color.Ivory
            .Rows(19).Cells(0).Value = "Script crash"
            .Rows(19).Cells(1).Style.BackColor = Color.LightPink

        End With

    End Sub

    ''' <summary>
    ''' Cell is late-bound, so any object with Style.BackColor works. Each of R, G and B becomes two
    ''' upper-case hex digits and alpha is dropped, e.g. (255,218,185) gives "FFDAB9".
    ''' </summary>
    Private Function GetBackColorFromCell(ByVal Cell As Object) As String
        Return String.Format("{0:X2}{1:X2}{2:X2}", Cell.Style.BackColor.R, _
                                                   Cell.Style.BackColor.G, _
                                                   Cell.Style.BackColor.B)
    End Function

    Private Sub MenuLoadDefaultColors_Click(sender As Object, e As EventArgs) Handles MenuLoadDefaultColors.Click
        Call LoadDefaultColors()
    End Sub

    Private Sub MenuSaveColorPalette_Click(sender As Object, e As EventArgs) Handles MenuSaveColorPalette.Click
        Dim oSaveFileDialog As New SaveFileDialog
        Dim sFileName As String
        Dim oXml As XML_Functions
        Dim oTableData As DataTable

        ' The same filter is used by the load handler, so both dialogs show only .jcf files.
        oSaveFileDialog.Filter = "JIM-Color File (*.jcf)|*.jcf"
        oSaveFileDialog.FilterIndex = 1

        If oSaveFileDialog.ShowDialog() = DialogResult.OK Then
            oTableData = New DataTable
            oTableData.TableName = "JIM-ColorFile"
            oTableData.Columns.Add("Receipt_info")
            oTableData.Columns.Add("Color")
            For Each sRow As DataGridViewRow In DataGridView1.Rows
                ' Rows without label text are skipped, which is stricter than SaveColors, which
                ' skips only Nothing.
                If sRow.Cells(0).Value <> Nothing And sRow.Cells(0).Value <> "" Then
                    If sRow.Cells(1).Style.BackColor.IsEmpty Then
                        sRow.Cells(1).Style.BackColor = Color.White
                    End If
                    ' As in SaveColors, an unset colour is first made white so the file holds
                    ' FFFFFF for it.
                    oTableData.Rows.Add(New Object() {sRow.Cells(0).Value, GetBackColorFromCell(sRow.Cells(1))})

                End If
            Next
            sFileName = oSaveFileDialog.FileName
            oXml = New XML_Functions
            oXml.SaveXmlFile(sFileName, oTableData)
        End If
    End Sub

    Private Sub MenuLoadColorPalette_Click(sender As Object, e As EventArgs) Handles MenuLoadColorPalette.Click
        Dim oOpenFileDialog As New OpenFileDialog
        Dim iRow As Integer
        Dim oXml As XML_Functions

        oOpenFileDialog.Filter = "JIM-Color File (*.jcf)|*.jcf"
        oOpenFileDialog.FilterIndex = 1
        oOpenFileDialog.Multiselect = False
        If oOpenFileDialog.ShowDialog() = DialogResult.OK Then
            oXml = New XML_Functions
            oXml.LoadXmlFile(oOpenFileDialog.FileName)
            iRow = -1
            With DataGridView1
                ' Replaces the whole palette. iRow tracks the index of the row just added.
                .Rows.Clear()
                ' Columns are read by position, label first and hex colour second, matching the
                ' order the save handler adds them.
                For Each rx As DataRow In oXml.TableData.Rows
                    iRow += 1
                    .Rows.Add()
                    .Rows(iRow).Cells(0).Value = rx(0).ToString
                    ' Colours must be RRGGBB without '#', as GetBackColorFromCell writes them.
                    .Rows(iRow).Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromHtml("#" & rx(1).ToString)
                Next
            End With
        End If
    End Sub

    Private Sub frmColors_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            ' Marking the key handled stops Escape from being processed further after the form
            ' starts closing.
            e.Handled = True
        End If
    End Sub
End Class
