' Stand-in for Excel's interop assembly (Excel is a host program that cannot run here).
' It holds only the members the program calls, typed or late-bound, and keeps workbooks,
' sheets, cell values and tables in memory. Made Visible, it writes each sheet's name, its
' tables with their style and its cells (tab-separated, row by row) to standard output, so a
' run can read what the program exported.
Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Friend ActiveSheet As Worksheet
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public ReadOnly Property ActiveWindow As New Window

        ' Range and Cells resolve against the active sheet.
        Public Function Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            If TypeOf Cell1 Is String Then
                Dim address As String = CStr(Cell1).ToUpper
                Dim letters As String = address.TrimEnd("0123456789".ToCharArray)
                Dim col As Integer = 0
                For Each c As Char In letters
                    ' Only a single-cell address such as "B3" is handled, unlike Excel, which also
                    ' takes a range such as "A1:B2".
                    col = col * 26 + AscW(c) - 64
                Next
                Return Cells(CInt(address.Substring(letters.Length)), col)
            End If
            Dim a As Range = Cell1, b As Range = If(Cell2, Cell1)
            Return New Range(a.Sheet, a.Row, a.Column, b.LastRow, b.LastColumn)
        End Function

        Public ReadOnly Property Cells(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Range
            Get
                Return ActiveSheet.Cells(RowIndex, ColumnIndex)
            End Get
        End Property

        Public WriteOnly Property Visible As Boolean
            Set(value As Boolean)
                If value Then
                    For Each wkb As Workbook In Workbooks.List
                        For Each wks As Worksheet In wkb.Worksheets.List
                            wks.Write()
                        Next
                    Next
                End If
            End Set
        End Property
    End Class

    Public Class Window
        Public Property SplitRow As Integer
        Public Property FreezePanes As Boolean
        Public Property ScrollColumn As Integer
        Public Property ScrollRow As Integer
        Public Property ActiveCell As Range
    End Class

    Public Class Workbooks
        Private ReadOnly App As Application
        Friend ReadOnly List As New List(Of Workbook)

        Friend Sub New(ByVal App As Application)
            Me.App = App
        End Sub

        ' Only open workbooks are found; any other name throws, as Excel does.
        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                For Each wkb As Workbook In List
                    If wkb.Name = CStr(Index) Then Return wkb
                Next
                Throw New ArgumentException("Workbook '" & CStr(Index) & "' is not open.")
            End Get
        End Property

        ' A new workbook has one sheet, which becomes the active one.
        Public Function Add() As Workbook
            Dim wkb As New Workbook(App, "Mappe" & (List.Count + 1))
            List.Add(wkb)
            wkb.Worksheets.Add()
            Return wkb
        End Function
    End Class

    Public Class Workbook
        Public Property Name As String
        Public ReadOnly Property Worksheets As Sheets

        Friend Sub New(ByVal App As Application, ByVal Name As String)
            Me.Name = Name
            Worksheets = New Sheets(App)
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly App As Application
        Friend ReadOnly List As New List(Of Worksheet)

        Friend Sub New(ByVal App As Application)
            Me.App = App
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                Return List(CInt(Index) - 1)
            End Get
        End Property

        ' The new sheet goes before the active one and becomes active.
        Public Function Add() As Object
            Dim wks As New Worksheet(App, "Tabelle" & (List.Count + 1))
            List.Insert(Math.Max(0, List.IndexOf(App.ActiveSheet)), wks)
            App.ActiveSheet = wks
            Return wks
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly App As Application
        Friend ReadOnly Values As New Dictionary(Of (Integer, Integer), Object)
        Friend ReadOnly Formats As New Dictionary(Of (Integer, Integer), Object)
        Public Property Name As String
        Public ReadOnly Property ListObjects As New ListObjects

        Friend Sub New(ByVal App As Application, ByVal Name As String)
            Me.App = App
            Me.Name = Name
        End Sub

        ' Read, it gives the cell; set, it takes the cell's value.
        Public Property Cells(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Object
            Get
                Return New Range(Me, CInt(RowIndex), CInt(ColumnIndex), CInt(RowIndex), CInt(ColumnIndex))
            End Get
            Set(value As Object)
                ' A cell formatted as text ("@") keeps the value's text.
                Dim key As (Integer, Integer) = (CInt(RowIndex), CInt(ColumnIndex))
                Values(key) = If(Formats.ContainsKey(key) AndAlso Equals(Formats(key), "@"), Convert.ToString(value), value)
            End Set
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1, Integer.MaxValue, Integer.MaxValue)
            End Get
        End Property

        Friend Sub Write()
            Console.WriteLine("Excel sheet: " & Name)
            For Each lst As ListObject In ListObjects.List
                Console.WriteLine("Table: " & lst.Name & " " & lst.Range.Address & " " & CStr(lst.TableStyle))
            Next
            Dim lastRow As Integer = 0, lastCol As Integer = 0
            For Each key As (Integer, Integer) In Values.Keys
                lastRow = Math.Max(lastRow, key.Item1)
                lastCol = Math.Max(lastCol, key.Item2)
            Next
            For r As Integer = 1 To lastRow
                Dim line As New List(Of String)
                For c As Integer = 1 To lastCol
                    line.Add(If(Values.ContainsKey((r, c)), Convert.ToString(Values((r, c))), ""))
                Next
                Console.WriteLine(String.Join(vbTab, line))
            Next
        End Sub
    End Class

    Public Class Range
        Friend ReadOnly Sheet As Worksheet
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Friend ReadOnly LastRow, LastColumn As Integer

        Friend Sub New(ByVal Sheet As Worksheet, ByVal Row As Integer, ByVal Column As Integer, ByVal LastRow As Integer, ByVal LastColumn As Integer)
            Me.Sheet = Sheet
            Me.Row = Row
            Me.Column = Column
            Me.LastRow = LastRow
            Me.LastColumn = LastColumn
        End Sub

        Public WriteOnly Property NumberFormat As Object
            Set(value As Object)
                ' Only the range's first cell gets the format, unlike Excel, which formats every
                ' cell in the range.
                Sheet.Formats((Row, Column)) = value
            End Set
        End Property

        Friend ReadOnly Property Address As String
            Get
                Return ColumnName(Column) & Row & ":" & ColumnName(LastColumn) & LastRow
            End Get
        End Property

        Private Shared Function ColumnName(ByVal col As Integer) As String
            Dim s As String = ""
            Do While col > 0
                s = ChrW(65 + (col - 1) Mod 26) & s
                col = (col - 1) \ 26
            Loop
            Return s
        End Function

        Public Sub [Select]()
            Sheet.App.ActiveWindow.ActiveCell = Me
        End Sub

        ' Column widths have no meaning in the text this stand-in writes.
        Public Sub AutoFit()
        End Sub
    End Class

    Public Class ListObjects
        Friend ReadOnly List As New List(Of ListObject)

        Default Public ReadOnly Property Item(ByVal Index As Object) As ListObject
            Get
                Return List.First(Function(lst) lst.Name = CStr(Index))
            End Get
        End Property

        ' SourceType 1 (xlSrcRange): the table covers Source, whose first row is the header.
        Public Function Add(ByVal SourceType As Object, ByVal Source As Object, Optional ByVal LinkSource As Object = Nothing, Optional ByVal XlListObjectHasHeaders As Object = Nothing) As ListObject
            ' SourceType, LinkSource and XlListObjectHasHeaders are ignored. The first row is
            ' always treated as the header, unlike Excel, which decides from
            ' XlListObjectHasHeaders.
            Dim lst As New ListObject With {.Name = "Tabelle" & (List.Count + 1), .Range = CType(Source, Range)}
            List.Add(lst)
            Return lst
        End Function
    End Class

    Public Class ListObject
        Public Property Name As String
        Public Property TableStyle As Object = "TableStyleMedium2"
        Public Property Range As Range
    End Class

End Namespace
