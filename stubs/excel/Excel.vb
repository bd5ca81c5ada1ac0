' PLACEHOLDER, replaced by the Excel stand-in
Namespace Microsoft.Office.Interop.Excel
    Public Class Application
        Public Workbooks As New Workbooks
        Public ActiveWindow As Object
        Public Visible As Boolean
        Public Function Range(ByVal a As Object, Optional ByVal b As Object = Nothing) As Object
            Return Nothing
        End Function
        Public Function Cells(ByVal r As Object, ByVal c As Object) As Object
            Return Nothing
        End Function
    End Class
    Public Class Workbooks
        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                Return Nothing
            End Get
        End Property
        Public Function Add() As Workbook
            Return New Workbook
        End Function
    End Class
    Public Class Workbook
        Public Function Worksheets(ByVal Index As Object) As Object
            Return Nothing
        End Function
    End Class
End Namespace
