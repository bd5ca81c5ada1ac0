''' <summary>
''' Builds integer-keyed text lookup tables that label journal record fields and codes. The
''' constructor fills the Header, Receipt and EcrInfo label maps with fixed entries and loads the
''' type, report, table, programming, error and key-function maps through CreateDictionary from XML
''' files in the Data folder beside the executable. DictionaryToFile writes a map back in the same
''' two-column form CreateDictionary reads, and SaveDictionary applies it to the receipt and info
''' type maps.
''' </summary>
Public Class JournalInfos

    Dim xml As New XML_Functions
    ''' <summary>
    ''' The path ends in a backslash so file names are appended directly; it is fixed when the
    ''' object is created.
    ''' </summary>
    Dim xmlPath = Application.StartupPath & "\Data\"

    ''' <summary>
    ''' Fixed maps from a number to a column label; the Receipt key 6, "Receipt type", lines up with
    ''' the "Field 6 (Receipt type)" name SaveDictionary gives the ReceiptTypes table.
    ''' </summary>
    Public Header As New Dictionary(Of Integer, String)
    Public Receipt As New Dictionary(Of Integer, String)
    Public EcrInfo1 As New Dictionary(Of Integer, String)
    Public EcrInfo2 As New Dictionary(Of Integer, String)
    Public EcrInfo3 As New Dictionary(Of Integer, String)
    Public EcrInfo4 As New Dictionary(Of Integer, String)
    Public EcrInfo5 As New Dictionary(Of Integer, String)
    Public EcrInfo6 As New Dictionary(Of Integer, String)
    Public EcrInfo7 As New Dictionary(Of Integer, String)

    ''' <summary>
    ''' Filled from XML by the constructor, except ReceiptSubTypes, which the constructor leaves
    ''' empty.
    ''' </summary>
    Public ReceiptTypes As New Dictionary(Of Integer, String)
    Public ReceiptSubTypes As New Dictionary(Of Integer, String)
    Public InfoReceiptTypes As New Dictionary(Of Integer, String)
    Public EcrInfoTypes1 As New Dictionary(Of Integer, String)
    Public EcrInfoTypes2 As New Dictionary(Of Integer, String)
    Public EcrInfoTypes3 As New Dictionary(Of Integer, String)
    Public EcrInfoTypes4 As New Dictionary(Of Integer, String)
    Public EcrInfoTypes5 As New Dictionary(Of Integer, String)
    Public EcrInfoTypes6 As New Dictionary(Of Integer, String)
    Public EcrInfoTypes7 As New Dictionary(Of Integer, String)
    Public EcrInfoReports As New Dictionary(Of Integer, String)
    Public EcrInfoTables As New Dictionary(Of Integer, String)
    Public EcrInfoProgramming As New Dictionary(Of Integer, String)
    Public EcrInfoGeneralError As New Dictionary(Of Integer, String)
    Public EcrInfoRegistrationError As New Dictionary(Of Integer, String)
    Public EcrInfoKeyFunctions As New Dictionary(Of Integer, String)

    ''' <summary>
    ''' Each map starts empty from its field initializer, so these Add calls meet no duplicate key
    ''' on a new object. The results of CreateDictionary are ignored, so a failed load leaves its
    ''' map empty or partly filled and construction still completes.
    ''' </summary>
    Public Sub New()
        Header.Add(1, "InfoText1")

        Receipt.Add(1, "Operator start")
        Receipt.Add(2, "GC no")
        Receipt.Add(6, "Receipt type")
        Receipt.Add(7, "Manager")
        Receipt.Add(13, "Training")

        CreateDictionary(ReceiptTypes, "ReceiptTypes.xml")
        CreateDictionary(InfoReceiptTypes, "InfoReceiptTypes.xml")

        EcrInfo1.Add(1, "Receipt type")
        EcrInfo1.Add(3, "Operator start")
        EcrInfo1.Add(4, "Manager")
        EcrInfo1.Add(5, "Additional data 1")
        EcrInfo1.Add(6, "Additional data 2")
        CreateDictionary(EcrInfoTypes1, "EcrInfoTypes1.xml")

        EcrInfo2.Add(1, "Receipt type")
        EcrInfo2.Add(3, "Operator start")
        EcrInfo2.Add(4, "Manager")
        EcrInfo2.Add(5, "Additional data 1")
        EcrInfo2.Add(6, "Additional data 2")
        CreateDictionary(EcrInfoTypes2, "EcrInfoTypes2.xml")

        EcrInfo3.Add(1, "Receipt type")
        EcrInfo3.Add(3, "Operator start")
        EcrInfo3.Add(4, "Manager")
        EcrInfo3.Add(5, "Additional data 1")
        EcrInfo3.Add(6, "Additional data 2")
        CreateDictionary(EcrInfoTypes3, "EcrInfoTypes3.xml")

        EcrInfo4.Add(1, "Receipt type")
        EcrInfo4.Add(3, "Operator start")
        EcrInfo4.Add(4, "Manager")
        EcrInfo4.Add(5, "Additional data 1")
        EcrInfo4.Add(6, "Additional data 2")
        CreateDictionary(EcrInfoTypes4, "EcrInfoTypes4.xml")

        EcrInfo5.Add(1, "Receipt type")
        CreateDictionary(EcrInfoTypes5, "EcrInfoTypes5.xml")

        EcrInfo6.Add(1, "Receipt type")
        CreateDictionary(EcrInfoTypes6, "EcrInfoTypes6.xml")

        EcrInfo7.Add(1, "Receipt type")
        CreateDictionary(EcrInfoTypes7, "EcrInfoTypes7.xml")

        CreateDictionary(EcrInfoTables, "EcrInfoTables.xml")
        CreateDictionary(EcrInfoReports, "EcrInfoReports.xml")
        CreateDictionary(EcrInfoProgramming, "EcrInfoProgramming.xml")
        CreateDictionary(EcrInfoGeneralError, "EcrInfoGeneralError.xml")
        CreateDictionary(EcrInfoRegistrationError, "EcrInfoRegistrationError.xml")
        CreateDictionary(EcrInfoKeyFunctions, "EcrInfoKeyFunctions.xml")

    End Sub

    ''' <summary>
    ''' Column 0 of each loaded row becomes the key through CInt and column 1 the text. A missing
    ''' file only shows a message box, after which the rows of xml.TableData are still read. A value
    ''' CInt cannot convert, or a key already in Dic, throws and returns False, keeping the rows
    ''' added before it.
    ''' </summary>
    Private Function CreateDictionary(Dic As Dictionary(Of Integer, String), FileName As String) As Boolean

        Try
            If Not xml.LoadXmlFile(xmlPath & FileName) Then MsgBox("File '" & FileName & "' not found!", MsgBoxStyle.Critical)
            Dim tab = xml.TableData
            For i = 0 To tab.Rows.Count - 1
                Dic.Add(CInt(tab.Rows(i).Item(0)), CStr(tab.Rows(i).Item(1)))
            Next
            tab = Nothing
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Builds a Number/Name table in the dictionary's enumeration order, storing each key as text,
    ''' in the column order CreateDictionary reads back. False comes only from an exception; the
    ''' result of SaveXmlFile does not affect the return value.
    ''' </summary>
    Private Function DictionaryToFile(Dic As Dictionary(Of Integer, String), FileName As String, TableName As String) As Boolean
        Try
            Dim myTable As New DataTable
            Dim i As Integer = 0
            With myTable
                .TableName = TableName
                .Columns.Add("Number")
                .Columns.Add("Name")

                For Each item In Dic
                    .Rows.Add()
                    .Rows.Item(i).Item(0) = item.Key.ToString
                    .Rows.Item(i).Item(1) = item.Value
                    i += 1
                Next
            End With

            xml.SaveXmlFile(xmlPath & FileName, myTable)
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Writes the nine receipt and info type maps, each under a table name giving its record and
    ''' field; the report, table, programming, error and key-function maps are not written here.
    ''' </summary>
    Private Sub SaveDictionary()
        DictionaryToFile(ReceiptTypes, "ReceiptTypes.xml", "Rec. 1, 11, 25 - Field 6 (Receipt type)")
        DictionaryToFile(InfoReceiptTypes, "InfoReceiptTypes.xml", "Rec. 18 - Field 1 (Type)")
        DictionaryToFile(EcrInfoTypes1, "EcrInfoTypes1.xml", "Rec. 36 - Field 1 (Type)")
        DictionaryToFile(EcrInfoTypes2, "EcrInfoTypes2.xml", "Rec. 43 - Field 1 (Type)")
        DictionaryToFile(EcrInfoTypes3, "EcrInfoTypes3.xml", "Rec. 50 - Field 1 (Type)")
        DictionaryToFile(EcrInfoTypes4, "EcrInfoTypes4.xml", "Rec. 81 - Field 1 (Type)")
        DictionaryToFile(EcrInfoTypes5, "EcrInfoTypes5.xml", "Rec. 92 - Field 1 (Type)")
        DictionaryToFile(EcrInfoTypes6, "EcrInfoTypes6.xml", "Rec. 93 - Field 1 (Type)")
        DictionaryToFile(EcrInfoTypes7, "EcrInfoTypes7.xml", "Rec. 114 - Field 1 (Type)")
    End Sub

End Class
