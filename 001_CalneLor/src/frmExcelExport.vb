''' <summary>
''' Asks for the workbook and the table style, then exports the grid handed in to Excel.
''' </summary>
Public Class frmExcelExport
    Private m_Grid As DataGridView

    Public Sub New(ByVal grid As DataGridView)
        InitializeComponent()
        m_Grid = grid
        cboTableStyle.Items.AddRange([Enum].GetNames(GetType(userInterface.ExportTableStyles)))
        cboTableStyle.SelectedItem = userInterface.ExportTableStyles.TableStyleLight9.ToString
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Dim ui As New userInterface
        Dim style As userInterface.ExportTableStyles = [Enum].Parse(GetType(userInterface.ExportTableStyles), cboTableStyle.Text)
        Me.Cursor = Cursors.WaitCursor
        Try
            ' An empty name exports to a new workbook; a named workbook must be open in Excel.
            If ui.ExcelExport(txtWorkbookName.Text, m_Grid, style) Then
                MsgBox("The table has been exported to Excel.", MsgBoxStyle.Information)
            Else
                MsgBox("The export to Excel failed.", MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

End Class
