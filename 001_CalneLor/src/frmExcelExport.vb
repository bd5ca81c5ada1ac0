' PLACEHOLDER, replaced by the Excel export dialog
Public Class frmExcelExport
    Inherits Form
    Public Sub New(ByVal grid As DataGridView)
    End Sub
End Class
