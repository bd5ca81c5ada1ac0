' Wraps an unmanaged VPP module, reached through VPP_Functions, and turns its tables and forms
' into DataTables or *.trn-style text. InitVpp runs ProgModuleInit once per instance and caches
' the driver version, and LoadDump builds on it to load a memory dump and re-initialize. Table
' reads go through LoadTableData, which enters a table, walks its records by seek key and fills
' TableData. LoadFormTableData creates, reads and destroys a form to fill FormData. Native calls
' exchange data through ANSI buffers and Int32 slots allocated with Marshal, read back after each
' call and freed afterwards, while StatusText carries the last outcome or error.
Imports System.Runtime.InteropServices
Imports System.IO

''' <summary>
''' Instance state is shared across calls: the initialized flag makes InitVpp run once, TableData
''' and FormData hold the last successful loads, and StatusText is overwritten by the load and
''' export operations.
''' </summary>
Public Class VppWrapper

#Region "TableTypes/LanguageTypes"

    ''' <summary>
    ''' Passed as VPP table numbers. In decimal they are 49, 529 and 1089.
    ''' </summary>
    Public Enum TableName
        ''' <summary>
        ''' Only these three table numbers get the per-field date/time and bitset conversions in
        ''' LoadTableData.
        ''' </summary>
        tblJournal = &H31
        tblJournalInNet = &H211
        tblEventJournal = &H441
    End Enum

    ''' <summary>
    ''' Passed as the LangId to ProgModuleInit and GetTableInfoName; the short InitVpp overload uses
    ''' English.
    ''' </summary>
    Public Enum LanguageName
        German = 1
        English = 2
    End Enum

#End Region

#Region "Properties"

    ''' <summary>
    ''' When True, LoadTableData reads each field with TableGetUniformatData2 instead of
    ''' TableGetData2; both paths then share the same string post-processing.
    ''' </summary>
    Dim m_TableGetUniformatData As Boolean = False

    Public Property TableGetUniformatData() As Boolean
        Get
            Return m_TableGetUniformatData
        End Get
        Set(ByVal value As Boolean)
            m_TableGetUniformatData = value
        End Set
    End Property

    ''' <summary>
    ''' Only InitVpp sets this, after ProgModuleInit succeeds, and nothing resets it.
    ''' </summary>
    Dim m_VppInitialized As Boolean = False

    Public ReadOnly Property VppInitialized() As Boolean
        Get
            Return m_VppInitialized
        End Get
    End Property

    ''' <summary>
    ''' Filled by GetVppVersion right after the first successful initialization; Nothing until then.
    ''' </summary>
    Dim m_VppVersion As String

    Public ReadOnly Property VppVersion() As String
        Get
            Return m_VppVersion
        End Get
    End Property

    ''' <summary>
    ''' Mirrors the result of the last LoadDump call that got past the license and init checks.
    ''' </summary>
    Dim m_DumpFileLoaded As Boolean = False

    Public ReadOnly Property DumpFileLoaded() As Boolean
        Get
            Return m_DumpFileLoaded
        End Get
    End Property

    ''' <summary>
    ''' The public Load wrappers replace the detailed error from the private loaders with a generic
    ''' message.
    ''' </summary>
    Dim m_StatusText As String

    Public ReadOnly Property StatusText() As String
        Get
            Return m_StatusText
        End Get
    End Property

    ''' <summary>
    ''' Replaced by a copy of the freshly built table only when LoadTableData succeeds, so a failed
    ''' load keeps the previous contents.
    ''' </summary>
    Dim m_TableData As New DataTable

    Public ReadOnly Property TableData() As DataTable
        Get
            Return m_TableData
        End Get
    End Property

    ''' <summary>
    ''' Cleared during each form read once the form's properties are known and replaced only on
    ''' success, so a later failure leaves it empty.
    ''' </summary>
    Dim m_FormData As New DataTable

    Public ReadOnly Property FormData() As DataTable
        Get
            Return m_FormData
        End Get
    End Property

    ''' <summary>
    ''' Only ToString sets this; LoadDump refuses to run until ToString has been called on the same
    ''' instance.
    ''' </summary>
    Dim m_Licensed As Boolean = False

#End Region

#Region "Functions"

    ''' <summary>
    ''' Hands the driver a 256-character ANSI buffer with its length; PtrToStringAnsi reads up to
    ''' the first NUL, so a buffer the driver leaves untouched comes back as 256 spaces.
    ''' </summary>
    Private Function GetVppVersion() As String
        Dim strVersion As String = Space(256)
        Dim intLength As Integer = Len(strVersion)
        Dim objStringPointer As IntPtr = Marshal.StringToHGlobalAnsi(strVersion)
        VPP_Functions.GetDrvVersionStr(objStringPointer, intLength)
        Dim strVppVersion As String = Marshal.PtrToStringAnsi(objStringPointer)
        Marshal.FreeHGlobal(objStringPointer)
        Return strVppVersion
    End Function

    ''' <summary>
    ''' Reads one plane of a table into TableData. After InitVpp it enters the table, finds the
    ''' first record key, sizes the DataTable from the plane and record properties, then for each
    ''' used record reads every field into a row and seeks the next key. TableExit in Finally leaves
    ''' the table on every path. LoadAllData True reads fields 1 to the reported count with
    ''' generated column names; False reads only the fields listed by TableInfo. ConvVposString
    ''' switches the control-character to %-escape conversion.
    ''' </summary>
    Private Function LoadTableData(ByVal TableNo As Integer, ByVal PlaneNo As Integer, ByVal LoadAllData As Boolean, Optional ByVal ConvVposString As Boolean = True) As Boolean
        Dim strTextContent As String = Space(1024)
        Dim intLen As Integer = Len(strTextContent)

        ' Shared output buffer for field values and the table name, 1024 ANSI characters plus
        ' terminator; intLen tells the driver its size.
        Dim objStringPointer As IntPtr = Marshal.StringToHGlobalAnsi(strTextContent)
        Dim strSeekText As String = ""
        Dim objSeekPointer As IntPtr = Marshal.StringToHGlobalAnsi(strSeekText)
        Dim intFindMode As Integer

        Dim intBuffLen, intUsedRecs, intMaxFlds, intFldNum, intFldType, OpType, intRecLen, intMaxRecs, intOffset, intSeekLen, intType2, intMaxFlds2, intTotalLen As Integer

        'The following variables acquire pointers offering space for the correct data types for each VPP call. 
        Dim objBuffPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intBuffLen))
        Dim objUsedRecsPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intUsedRecs))
        Dim objMaxFldsPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intMaxFlds))
        Dim objFldNumPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intFldNum))
        Dim objTypePtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intFldType))
        Dim objKeyPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(OpType))
        Dim objLenPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intRecLen))
        Dim objMaxRecsPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intMaxRecs))
        Dim objOffsetPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intOffset))
        Dim objSeekLenPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intSeekLen))
        Dim objTypePtr2 As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intType2))
        Dim objMaxFldsPtr2 As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intMaxFlds2))
        Dim objTotalLenPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intTotalLen))


        'The following variables are used to store the return values of the relevant VPP calls.
        Dim Res As Integer, StringValue As String, strPadding As String

        Dim intCounter As Integer
        Dim intCounter2 As Integer
        Dim strRecordKey As String
        Dim tempTable As New DataTable

        Try
            If InitVpp() = False Then
                m_StatusText = "VPP-Init failed!"
                Return False
            End If

            'alloc memory
            intSeekLen = 256
            ' The seek buffer is rebuilt as 256 NULs so the driver can write a key of up to
            ' intSeekLen characters; the same find mode 1 is passed for the first and every
            ' following find.
            intFindMode = 1
            Marshal.FreeHGlobal(objSeekPointer)
            objSeekPointer = Marshal.StringToHGlobalAnsi(New String(Chr(0), intSeekLen))

            'enter the table
            Res = VPP_Functions.TableEnter(TableNo)

            'find 1. category record and get the content
            Res = VPP_Functions.TableFindRecResult(PlaneNo, objSeekPointer, intSeekLen, intFindMode)
            ' Reading stops at the first NUL, so the key comes back without its padding; e.g. a
            ' 6-character key needs 250 NULs added back.
            strRecordKey = Marshal.PtrToStringAnsi(objSeekPointer)
            ' Same padding as in the loop below. strRecordKey keeps the unpadded key for the "Rec.
            ' Pos." column.
            strPadding = StrDup(intSeekLen - Len(strRecordKey), Chr(0))
            strSeekText = strRecordKey & strPadding
            Marshal.FreeHGlobal(objSeekPointer)
            objSeekPointer = Marshal.StringToHGlobalAnsi(strSeekText)

            'Load table infos
            Res = VPP_Functions.TableGetPlaneProperties(PlaneNo, objUsedRecsPtr) 'get max. used recs
            ' These queries use the padded first key, so with LoadAllData True the field count of
            ' the first record is applied to every record.
            Res = VPP_Functions.TableGetRecordProperties(PlaneNo, objSeekPointer, objMaxFldsPtr) 'get max. fields
            Res = VPP_Functions.TableGetProperties2(objLenPtr, objMaxRecsPtr, objOffsetPtr, objSeekLenPtr, objTypePtr2, objMaxFldsPtr2, objTotalLenPtr, objKeyPtr) 'get max.recs

            intUsedRecs = Marshal.ReadInt32(objUsedRecsPtr) 'fill in our results 
            intMaxFlds = Marshal.ReadInt32(objMaxFldsPtr)
            intMaxRecs = Marshal.ReadInt32(objMaxRecsPtr)
            ' OpType must be read now, because objKeyPtr is passed again to
            ' TableGetFieldProperties later and would be overwritten.
            OpType = Marshal.ReadInt32(objKeyPtr)

            'add columns and rows
            For intCounter = 1 To intUsedRecs
                ' Rows are created up front, one per used record, so the record loop can address
                ' them by index; zero used records gives a table with columns and no rows.
                tempTable.Rows.Add() 'row for each record
            Next

            Dim objTableInfo As New TableInfo(TableNo)

            tempTable.Columns.Add("Rec. Pos.", GetType(String))
            If LoadAllData = False Then
                ' In this mode the column count and the later field loop both follow TableInfo
                ' instead of the driver's count; FieldNames and FieldNumbers are matched by index.
                intMaxFlds = objTableInfo.FieldNames.Count
                For intCounter2 = 1 To intMaxFlds 'loop fields
                    tempTable.Columns.Add(objTableInfo.FieldNames(intCounter2 - 1), GetType(String)) 'column for each field
                Next
            Else
                For intCounter2 = 1 To intMaxFlds
                    Res = VPP_Functions.TableGetFieldProperties(PlaneNo, objSeekPointer, intCounter2, objFldNumPtr, objTypePtr, objKeyPtr)
                    intFldType = Marshal.ReadInt32(objTypePtr)
                    ' Names carry the 1-based field number and its type, e.g. field 3 with type 5
                    ' becomes Field_3_Type_5.
                    tempTable.Columns.Add("Field_" & intCounter2.ToString & "_Type_" & intFldType.ToString, GetType(String)) 'Column for each field
                Next
            End If

            'loop the records
            For intCounter = 0 To (intUsedRecs - 1)
                ' intCounter2 is 0-based; the driver gets either intCounter2 + 1 or the TableInfo
                ' field number, and the value lands in column intCounter2 + 1 because column 0
                ' holds the record key.
                For intCounter2 = 0 To (intMaxFlds - 1)
                    'get data of record
                    If LoadAllData = False Then
                        If m_TableGetUniformatData = True Then
                            Res = VPP_Functions.TableGetUniformatData2(PlaneNo, objSeekPointer, Val(objTableInfo.FieldNumbers(intCounter2)), objStringPointer, intLen, objBuffPtr)
                        Else
                            Res = VPP_Functions.TableGetData2(PlaneNo, objSeekPointer, Val(objTableInfo.FieldNumbers(intCounter2)), objStringPointer, intLen, objBuffPtr)
                        End If
                    Else
                        If m_TableGetUniformatData = True Then
                            Res = VPP_Functions.TableGetUniformatData2(PlaneNo, objSeekPointer, intCounter2 + 1, objStringPointer, intLen, objBuffPtr)
                        Else
                            Res = VPP_Functions.TableGetData2(PlaneNo, objSeekPointer, intCounter2 + 1, objStringPointer, intLen, objBuffPtr)
                        End If
                    End If

                    ' A result other than 1 ends this record's field loop and leaves its remaining
                    ' cells empty; the record loop still seeks the next key.
                    If Res = 1 Then
                        StringValue = Marshal.PtrToStringAnsi(objStringPointer)

                        ' VB compares Nothing as an empty string, so empty values skip the escape
                        ' and journal conversions but are still stored.
                        If StringValue <> Nothing Then
                            If ConvVposString = True Then ' convert string to *.trn paste format
                                StringValue = ConvVposStrToStr(StringValue)
                            End If

                            ' The three journal tables: field type 72 gets
                            ' the date/time conversion and type 68 the hex conversion. Both run
                            ' after the %-escape step, so they see escaped text.
                            If TableNo = TableName.tblJournal Or TableNo = TableName.tblJournalInNet Or TableNo = TableName.tblEventJournal Then
                                ' The type is queried with the same field number used for the
                                ' read, so the conversion matches the value just fetched.
                                Res = VPP_Functions.TableGetFieldProperties(PlaneNo, objSeekPointer, If(LoadAllData, intCounter2 + 1, Val(objTableInfo.FieldNumbers(intCounter2))), objFldNumPtr, objTypePtr, objKeyPtr)
                                intFldType = Marshal.ReadInt32(objTypePtr)
                                If intFldType = 72 Then
                                    StringValue = ConvVposStrToDateTimeStr(StringValue)
                                End If

                                If intFldType = 68 Then
                                    StringValue = ConvVposBitsetToHex(StringValue)
                                End If
                            End If
                        End If

                        ' The key is written only when the first field read succeeds, so a record
                        ' whose first read fails keeps an empty Rec. Pos. cell.
                        If intCounter2 = 0 Then
                            tempTable.Rows(intCounter).Item(intCounter2) = strRecordKey
                        End If

                        tempTable.Rows(intCounter).Item(intCounter2 + 1) = StringValue
                    Else
                        Exit For
                    End If
                Next

                'find next record
                Res = VPP_Functions.TableFindRecResult(PlaneNo, objSeekPointer, intSeekLen, intFindMode)
                ' This also refreshes strRecordKey, which becomes the Rec. Pos. value of the next
                ' row.
                strRecordKey = Marshal.PtrToStringAnsi(objSeekPointer)

                'if the string returned by the foregoing and next calls is not correctly aligned (<intSeekLen characters are returned), 
                'the not assigned positions have to be filled with zeros for VPP to recall the string correctly.
                strPadding = StrDup(intSeekLen - Len(strRecordKey), Chr(0))
                strSeekText = strRecordKey & strPadding
                Marshal.FreeHGlobal(objSeekPointer)
                objSeekPointer = Marshal.StringToHGlobalAnsi(strSeekText)
            Next
            'Finally leaves the table and frees memory
            ' LanguageName.English picks the name for the status text, e.g.
            ' "Table: <name> (used: 12 / max: 100)".
            Res = VPP_Functions.GetTableInfoName(TableNo, LanguageName.English, objStringPointer, intLen)
            StringValue = Marshal.PtrToStringAnsi(objStringPointer)

            m_StatusText = "Table: " & StringValue & " (used: " & intUsedRecs.ToString & " / max: " & intMaxRecs.ToString & ")"
            ' Stores a copy, so TableData is swapped only after the whole read has succeeded.
            m_TableData = tempTable.Copy()
            Return True
        Catch ex As Exception
            ' The public wrappers overwrite this message with their own.
            m_StatusText = ex.Message
            Return False
        Finally
            'cleanup memory
            Marshal.FreeHGlobal(objStringPointer)
            Marshal.FreeHGlobal(objSeekPointer)
            Marshal.FreeHGlobal(objBuffPtr)
            Marshal.FreeHGlobal(objUsedRecsPtr)
            Marshal.FreeHGlobal(objMaxFldsPtr)
            Marshal.FreeHGlobal(objFldNumPtr)
            Marshal.FreeHGlobal(objTypePtr)
            Marshal.FreeHGlobal(objKeyPtr)
            Marshal.FreeHGlobal(objLenPtr)
            Marshal.FreeHGlobal(objMaxRecsPtr)
            Marshal.FreeHGlobal(objOffsetPtr)
            Marshal.FreeHGlobal(objSeekLenPtr)
            Marshal.FreeHGlobal(objTypePtr2)
            Marshal.FreeHGlobal(objMaxFldsPtr2)
            Marshal.FreeHGlobal(objTotalLenPtr)

            ' Matches the TableEnter above and runs after the buffers are freed; it is also called
            ' when InitVpp failed before any table was entered.
            VPP_Functions.TableExit()
        End Try
    End Function

    ''' <summary>
    ''' Builds FormData from a form. After checking ProgId against the module's count it creates the
    ''' form, reads its counts and fills one of two layouts: ProgId 50 gives one Name/Value row per
    ''' field, any other ProgId one column per field and one row per found record. The form is
    ''' destroyed on success and in the Catch path. An out-of-range ProgId returns False before any
    ''' buffer is allocated.
    ''' </summary>
    Private Function LoadFormTableData(ByVal ProgId As Integer, ByVal PlaneNo As Integer, ByVal FormType As Integer, ByVal CreateMode As Integer) As Boolean
        If ProgId < 1 Or ProgId > VPP_Functions.GetProgIdCount Then
            m_StatusText = "ProgId Is out of range!"
            Return False
        End If

        Dim intFormId As Integer
        Dim Res As Integer = 0
        ' Passed to FormFindRecResult on every find in the record loop.
        Dim layer As Integer = 1

        Dim intUsedRecs, intMaxRecs, intMaxFlds, intDataBuffLen, intIniKeyLen As Integer
        Dim intNoOfCols, intDataType, intDataLen, intMinValue, intMaxValue As Integer

        Dim objUsedRecsPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intUsedRecs))
        Dim objMaxRecsPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intMaxRecs))
        Dim objMaxFldsPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intMaxFlds))
        Dim objDataBuffLen As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intDataBuffLen))
        Dim objIniKeyLen As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intIniKeyLen))
        Dim objNoOfCols As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intNoOfCols))
        Dim objDataType As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intDataType))
        Dim objDataLen As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intDataLen))
        Dim objMinValue As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intMinValue))
        Dim objMaxValue As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(intMaxValue))
        ' ProgId 50 replaces this with "1" for its reads; other forms pad it with NULs before the
        ' first find.
        Dim strSeekText As String = "0"
        Dim objSeekPointer As IntPtr = Marshal.StringToHGlobalAnsi(strSeekText)
        Dim strText As String = Space(256)
        Dim objStringPointer As IntPtr = Marshal.StringToHGlobalAnsi(strText)
        Dim intLength As Integer = Len(strText)
        Dim strText2 As String = Space(256)
        Dim objStringPointer2 As IntPtr = Marshal.StringToHGlobalAnsi(strText2)
        Dim intLength2 As Integer = Len(strText2)

        Try
            'Create a form
            intFormId = VPP_Functions.FormCreate(ProgId, PlaneNo, FormType, CreateMode)

            'Query general form properties
            Res = VPP_Functions.FormGetProperties(intFormId, objUsedRecsPtr, objMaxRecsPtr, objMaxFldsPtr, objDataBuffLen, objIniKeyLen, objStringPointer, intLength)
            intUsedRecs = Marshal.ReadInt32(objUsedRecsPtr)
            intMaxRecs = Marshal.ReadInt32(objMaxRecsPtr)
            ' One is added to the reported value, and the result serves as the seek buffer length
            ' in the record loop, e.g. a reported 20 gives a 21-character NUL-padded key buffer.
            intMaxFlds = Marshal.ReadInt32(objMaxFldsPtr) + 1
            intDataBuffLen = Marshal.ReadInt32(objDataBuffLen)
            intIniKeyLen = Marshal.ReadInt32(objIniKeyLen)

            strText = Marshal.PtrToStringAnsi(objStringPointer)

            ' From this point on, any failure leaves FormData empty instead of holding the
            ' previous form.
            ClearFormTableData() 'clear table
            Dim tempTable As New DataTable 'intialize table

            Select Case ProgId
                Case 50
                    Dim tempCol As DataColumn
                    tempCol = New DataColumn()
                    With tempCol
                        .ColumnName = "Name (1)"
                        .Caption = "Name"
                        .DataType = Type.GetType("System.String")
                    End With
                    tempTable.Columns.Add(tempCol)

                    tempCol = New DataColumn()
                    With tempCol
                        .ColumnName = "Value (2)"
                        .Caption = "Value"
                        .DataType = Type.GetType("System.String")
                    End With
                    tempTable.Columns.Add(tempCol)

                    'loop fields
                    Dim intFldNo As Integer

                    ' Row intFldNo gets the field label in column 0 and, after the data read
                    ' below, its value in column 1.
                    For intFldNo = 0 To intUsedRecs - 1 'use intUsedRecs instead of intMaxFlds

                        'KeyName = Oberflächenbezeichnung und der I-Daten Eintrag
                        Res = VPP_Functions.FormGetFieldProperties(intFormId, intFldNo + 1, objNoOfCols, objIniKeyLen, objDataType, objDataLen, objMinValue, objMaxValue, objStringPointer, intLength)
                        intNoOfCols = Marshal.ReadInt32(objNoOfCols)
                        intDataType = Marshal.ReadInt32(objDataType)
                        intDataLen = Marshal.ReadInt32(objDataLen)
                        intMinValue = Marshal.ReadInt32(objMinValue)
                        intMaxValue = Marshal.ReadInt32(objMaxValue)
                        strText = Marshal.PtrToStringAnsi(objStringPointer)
                        Dim keyName As String = ""
                        ' PadLeft on an empty string yields intDataType dashes, so the label is
                        ' prefixed by its data type as a dash count, e.g. type 3 gives "---"
                        ' before the label and type 0 no prefix.
                        keyName &= keyName.PadLeft(intDataType, "-")

                        tempTable.Rows.Add(keyName & strText)

                        strSeekText = "1" '1 = msgSearchExactMatch
                        Marshal.FreeHGlobal(objSeekPointer)
                        objSeekPointer = Marshal.StringToHGlobalAnsi(strSeekText)
                        ' The seek pointer holds "1" and the field number selects the value; in
                        ' this layout no record find precedes the read.
                        Res = VPP_Functions.FormGetDataResult(intFormId, objSeekPointer, intFldNo + 1, objStringPointer, intLength, objStringPointer2, intLength2)
                        strText = Marshal.PtrToStringAnsi(objStringPointer)
                        strText2 = Marshal.PtrToStringAnsi(objStringPointer2)

                        tempTable.Rows(intFldNo)(1) = strText
                    Next

                Case Else
                    ' Columns are built first, named label plus 1-based number, e.g. "Amount (3)";
                    ' the number keeps names distinct when labels repeat.
                    For intFldNo = 0 To intUsedRecs - 1 'use intUsedRecs instead of intMaxFlds
                        'KeyName = Oberflächenbezeichnung und der I-Daten Eintrag
                        Res = VPP_Functions.FormGetFieldProperties(intFormId, intFldNo + 1, objNoOfCols, objIniKeyLen, objDataType, objDataLen, objMinValue, objMaxValue, objStringPointer, intLength)
                        intNoOfCols = Marshal.ReadInt32(objNoOfCols)
                        intDataType = Marshal.ReadInt32(objDataType)
                        intDataLen = Marshal.ReadInt32(objDataLen)
                        intMinValue = Marshal.ReadInt32(objMinValue)
                        intMaxValue = Marshal.ReadInt32(objMaxValue)
                        strText = Marshal.PtrToStringAnsi(objStringPointer)

                        Dim tempCol As New DataColumn
                        With tempCol
                            .ColumnName = strText & " (" & intFldNo + 1 & ")"
                            .Caption = strText
                            .DataType = Type.GetType("System.String")
                        End With

                        tempTable.Columns.Add(tempCol)
                    Next

                    'loop records
                    ' The module writes the found key here, up to intMaxFlds characters.
                    Marshal.FreeHGlobal(objSeekPointer)
                    objSeekPointer = Marshal.StringToHGlobalAnsi(strSeekText.PadRight(intMaxFlds, Chr(0)))
                    ' Tries up to intMaxRecs finds; each find returning 1 adds and fills a row,
                    ' any other result adds nothing.
                    For intRowNo = 0 To intMaxRecs - 1 'use intMaxRecs instead of intDataBuffLen
                        Res = VPP_Functions.FormFindRecResult(intFormId, objSeekPointer, intMaxFlds, layer)
                        If Res = 1 Then
                            ' The found key stays in the seek buffer and is used by the data reads
                            ' and the next find.
                            strSeekText = Marshal.PtrToStringAnsi(objSeekPointer)
                            tempTable.Rows.Add()

                            For intFldNo = 0 To intUsedRecs - 1 'use intUsedRecs instead of intMaxFlds
                                Res = VPP_Functions.FormGetDataResult(intFormId, objSeekPointer, intFldNo + 1, objStringPointer, intLength, objStringPointer2, intLength2)
                                strText = Marshal.PtrToStringAnsi(objStringPointer)
                                strText2 = Marshal.PtrToStringAnsi(objStringPointer2)

                                ' Empty values leave the cell empty; others get the
                                ' control-character to %-escape conversion.
                                If strText <> Nothing Then
                                    strText = ConvVposStrToStr(strText) 'convert string to *.trn paste format

                                    tempTable.Rows(intRowNo).Item(intFldNo) = strText
                                End If
                            Next
                        End If
                    Next

            End Select
            'destroy form
            VPP_Functions.FormDestroy(intFormId)

            'fill form table
            m_FormData = tempTable.Copy()

            ' Only the status text depends on ProgId here; the table is already stored.
            Select Case ProgId
                Case 50
                    m_StatusText = "Form: Configuration"
                Case 153
                    m_StatusText = "Form: Parameter"
                Case Else
                    m_StatusText = "Form: OK"
            End Select

            Return True
        Catch ex As Exception
            ' The exception skips the success-path FormDestroy, so the form is destroyed here as
            ' well.
            VPP_Functions.FormDestroy(intFormId)
            m_StatusText = "Form: error!"
            Return False
        Finally
            Marshal.FreeHGlobal(objUsedRecsPtr)
            Marshal.FreeHGlobal(objMaxRecsPtr)
            Marshal.FreeHGlobal(objMaxFldsPtr)
            Marshal.FreeHGlobal(objDataBuffLen)
            Marshal.FreeHGlobal(objIniKeyLen)
            Marshal.FreeHGlobal(objNoOfCols)
            Marshal.FreeHGlobal(objDataType)
            Marshal.FreeHGlobal(objDataLen)
            Marshal.FreeHGlobal(objMinValue)
            Marshal.FreeHGlobal(objMaxValue)
            Marshal.FreeHGlobal(objSeekPointer)
            Marshal.FreeHGlobal(objStringPointer)
            Marshal.FreeHGlobal(objStringPointer2)
        End Try
    End Function

    ''' <summary>
    ''' Empties both rows and columns, so the next form can define a new layout.
    ''' </summary>
    Private Sub ClearFormTableData()
        'clear formtable
        m_FormData.Rows.Clear()
        m_FormData.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Maps control characters 1 to 4 onto two-character escapes, e.g. Chr(1) &amp; "AB" &amp;
    ''' Chr(3) becomes "%&lt;AB%&gt;"; ConvStrToVposStr reverses it.
    ''' </summary>
    Private Function ConvVposStrToStr(ByVal vString As String) As String
        'convert String To *.trn paste format
        vString = Replace(vString, Chr(1), "%<")
        vString = Replace(vString, Chr(2), "%=")
        vString = Replace(vString, Chr(3), "%>")
        vString = Replace(vString, Chr(4), "%X")

        Return vString
    End Function

    ''' <summary>
    ''' Any literal "%&lt;", "%=", "%&gt;" or "%X" already in the input also turns into a control
    ''' character.
    ''' </summary>
    Private Function ConvStrToVposStr(ByVal sString As String) As String
        'convert String to vpos format
        sString = Replace(sString, "%<", Chr(1))
        sString = Replace(sString, "%=", Chr(2))
        sString = Replace(sString, "%>", Chr(3))
        sString = Replace(sString, "%X", Chr(4))

        Return sString
    End Function

    ''' <summary>
    ''' Slashes become spaces before the implicit String-to-Date conversion, which follows the
    ''' current culture; the result is re-emitted as two-digit day, month and year, a literal slash
    ''' and 24-hour time. Text that does not parse comes back unchanged.
    ''' </summary>
    Private Function ConvVposStrToDateTimeStr(ByVal vString As String) As String
        Try
            Dim tpDateTime As Date

            If (vString.IndexOf("/")) <> -1 Then
                tpDateTime = Replace(vString, "/", " ")
            Else
                tpDateTime = vString
            End If

            Return tpDateTime.ToString("dd.MM.yy""/""HH:mm:ss")
        Catch ex As Exception
            Return vString
        End Try
    End Function

    ''' <summary>
    ''' Parses the text as base 2 and returns lowercase hex without leading zeros, e.g. "00101010"
    ''' gives 42 and then "2a"; anything that is not a binary number of up to 64 digits comes back
    ''' unchanged.
    ''' </summary>
    Private Function ConvVposBitsetToHex(ByVal vString As String) As String
        Try
            Dim intValue As Long = Convert.ToInt64(vString, 2)
            Return Convert.ToString(intValue, 16)
        Catch ex As Exception
            Return vString
        End Try
    End Function

    ''' <summary>
    ''' Builds one text line per journal row in *.trn form: "10,&lt;row number&gt;," followed by
    ''' "&lt;column 3 value&gt;&lt;3-digit field no&gt;,&lt;value&gt;;" pairs, with the last ";"
    ''' dropped. It expects TableData loaded with LoadAllData False, laid out as column 0 "Rec.
    ''' Pos.", columns 1 and 2 the 901/902 values, column 3 the prefix, and data from column 4 on.
    ''' Any exception returns Nothing and leaves the message in StatusText.
    ''' </summary>
    Private Function ConvJournalData() As String 'export in *.trn file format
        Try
            Dim dtLoaded As DataTable = m_TableData.Copy()
            Dim listText As New List(Of String)
            Dim hdrString, fieldString, stringValue As String
            Dim hdrPos, stringCount, intCounter, intFirstDataFieldNo As Integer
            Dim value901, value902, textValue As String

            For rowNo As Integer = 0 To dtLoaded.Rows.Count - 1
                ' Data fields start at column 4; intCounter later maps column 4 to field 001,
                ' column 5 to 002 and so on.
                intFirstDataFieldNo = 4 ' Die Spalte "Rec. Pos." wird ausgelassen
                hdrString = "10," & rowNo + 1 & ","
                ' Column 3 holds the prefix written before every field number in this row.
                fieldString = dtLoaded.Rows(rowNo)(3).ToString '%<
                stringCount = 0
                'add addtl. data before '901' & '902'
                value901 = dtLoaded.Rows(rowNo)(1).ToString
                If value901 <> Nothing And value901 <> "0" Then
                    stringCount = stringCount + 1
                    hdrString = hdrString & fieldString & "901," & value901 & ";"
                End If
                value902 = dtLoaded.Rows(rowNo)(2).ToString
                If value902 <> Nothing And value902 <> "0" Then
                    stringCount = stringCount + 1
                    hdrString = hdrString & fieldString & "902," & value902 & ";"
                End If

                'add addtl. data after '901' & '902' | junk without 901...
                If value901 = "0" And value902 = "0" And Not CDbl(fieldString) = 61 Then
                    ' Reached when both 901 and 902 are "0" and the prefix is not 61: the row
                    ' emits no line of its own, and its cleaned Column_1 text is appended to the
                    ' last added line. And does not short-circuit, so CDbl runs for every row, and
                    ' a non-numeric prefix ends the conversion with Nothing.
                    textValue = dtLoaded.Rows(rowNo)("Column_1").ToString
                    textValue = Replace(textValue, ",", ".")
                    textValue = Replace(textValue, ";", ".")
                    textValue = Replace(textValue, "'", " ")

                    textValue = Replace(textValue, vbCr, " ")
                    textValue = Replace(textValue, vbLf, " ")

                    ' The text is joined to the last line with no separator.
                    hdrPos = listText.Count
                    listText(hdrPos - 1) = listText.Item(hdrPos - 1) & textValue
                Else
                    For colNo = intFirstDataFieldNo To dtLoaded.Columns.Count - 1
                        stringValue = dtLoaded.Rows(rowNo)(colNo).ToString
                        If stringValue <> Nothing And stringValue <> "0" Then
                            stringCount = stringCount + 1
                            stringValue = Replace(stringValue, ",", ".")
                            stringValue = Replace(stringValue, ";", ".")
                            stringValue = Replace(stringValue, "'", " ")

                            stringValue = Replace(stringValue, vbCr, " ")
                            stringValue = Replace(stringValue, vbLf, " ")

                            ' E.g. prefix "50" and column 4 value "abc" give "50001,abc;"; with
                            ' 901 value "7" and 902 "0" the first row ends as
                            ' "10,1,50901,7;50001,abc". Commas and semicolons become dots and
                            ' apostrophes and line breaks spaces, so values cannot break the field
                            ' syntax.
                            intCounter = colNo - (intFirstDataFieldNo - 1)
                            hdrString = hdrString & fieldString & intCounter.ToString("000") & "," & stringValue & ";"
                        End If
                    Next

                    ' A row with no value other than empty or "0" adds no line; otherwise the
                    ' trailing ";" is cut.
                    If stringCount > 0 Then
                        hdrString = hdrString.Substring(0, hdrString.Length - 1)
                        listText.Add(hdrString)
                    End If

                End If
            Next
            ' AppendLine ends every line, the last included, with Environment.NewLine.
            Dim sb As New System.Text.StringBuilder
            For Each item In listText
                sb.AppendLine(item)
            Next
            Return sb.ToString
        Catch ex As Exception
            m_StatusText = "Error conv.journal data - " & ex.Message
            Return Nothing
        End Try
    End Function

#End Region

#Region "Public functions"

    ''' <summary>
    ''' Besides returning a fixed text, this sets m_Licensed, which LoadDump requires.
    ''' </summary>
    Public Overrides Function ToString() As String 'this function triggers the registration function of the VPP-Wrapper Runtime license.
        m_Licensed = True
        Return "VppWrapper (c) 2017 by Max Sample"
    End Function

    Public Function GetVersion() As String
        Return System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
    End Function

    ''' <summary>
    ''' Short form of the overload below with HwType 8 and English.
    ''' </summary>
    Public Function InitVpp(Optional ByVal Size As Integer = 64) As Boolean 'initializes VPP for all modules with zero function call. Empty dump file is loaded. externe VPP-Dll bleibt im Ordnerr
        Dim intHwtype As Integer = 8 'HwType
        Dim intLanguageIndex As Integer = LanguageName.English 'LangID

        Return InitVpp(Size, intHwtype, intLanguageIndex)
    End Function
    '/// flexibility withinit. VPP parameter...
    Public Function InitVpp(ByVal Size As Integer, ByVal HwType As Integer, ByVal LangId As Integer) As Boolean 'initializes VPP for all modules with zero function call. Empty dump file is loaded. externe VPP-Dll bleibt im Ordnerr
        ' An instance initializes once; later calls, even with another Size, HwType or LangId,
        ' return True without calling the module.
        If m_VppInitialized = True Then Return True

        Dim Res As Integer = VPP_Functions.ProgModuleInit(Size, HwType, LangId)
        ' Initialization reports success with 0. Any other result sets the status text and gives
        ' False.
        If Res <> 0 Then
            m_StatusText = "Error: init. vpp"
            Return False
        End If
        m_VppInitialized = True
        ' The version is queried only after a successful init, so at most once per instance.
        m_VppVersion = GetVppVersion()
        Return True
    End Function

    Public Function LoadVpp(ByVal FileName As String, Optional ByVal Size As Integer = 64) As Boolean 'initializes VPP with an externe VPPPROG.DLL (by copy it to the execuitable-path) | one zero func call
        Try
            ' The file is copied next to the executing assembly as VPOSPROG.DLL; a copy error
            ' returns False without calling InitVpp, and an already initialized instance gets True
            ' from InitVpp without a new ProgModuleInit.
            FileCopy(FileName, Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\VPOSPROG.DLL")
        Catch ex As Exception
            m_StatusText = "Error: loading vpp"
            Return False
        End Try

        Return InitVpp(Size)
    End Function

    Public Function LoadDump(ByVal FileName As String) As Boolean 're-intializes VPP for all modules with zero function call. dump file is loaded.
        ' Fails until ToString has been called on this instance.
        If m_Licensed = False Then
            m_StatusText = "License Error!"
            Return False
        End If

        Dim MDFPointer As IntPtr = Marshal.StringToHGlobalAnsi(FileName)
        Dim BreakIfRadonFail As Integer = 0
        Dim Res As Integer

        ' The function name holds the result; it starts False and becomes True only when both the
        ' dump load and the re-init return 0.
        LoadDump = False
        If InitVpp() = False Then
            m_StatusText = "Error: init. vpp"
            Return False
        End If

        'load dump
        Res = VPP_Functions.MemLoadFromFileResult(MDFPointer)
        ' A non-zero load result goes into the status text, e.g. "Error: loading dump (3)".
        If Res = 0 Then
            'load PLC parameters for specific file or dump
            Res = VPP_Functions.ProgModuleReInit(BreakIfRadonFail)
            If Res = 0 Then
                LoadDump = True
            Else
                m_StatusText = "Error: re-init. failed"
            End If
        Else
            m_StatusText = "Error: loading dump (" & Res & ")"
        End If
        m_DumpFileLoaded = LoadDump

        'free mem
        Marshal.FreeHGlobal(MDFPointer)
    End Function

    Public Function LoadTable(ByVal TableNo As TableName, ByVal PlaneNo As Integer) As Boolean 'Load a table. parameters: TableNo, PlaneNo
        ' Reads every field with LoadAllData True and the %-escape conversion, and replaces any
        ' detailed error text with a generic one.
        If LoadTableData(TableNo, PlaneNo, True) = False Then
            m_StatusText = "Error: loading table"
            Return False
        End If
        Return True
    End Function
    Public Function LoadTable(ByVal TableNo As TableName) As Boolean 'Load a table. paramer: tableNo
        ' Defaults to plane 1.
        Return LoadTable(TableNo, 1)
    End Function

    Public Function LoadForm(ByVal FormNo As Integer, ByVal PlaneNo As Integer, ByVal FormType As Integer, ByVal CreateMode As Integer) As Boolean
        If LoadFormTableData(FormNo, PlaneNo, FormType, CreateMode) = False Then
            m_StatusText = "Error: loading form"
            Return False
        End If
        Return True
    End Function
    Public Function LoadForm(ByVal FormNo As Integer) As Boolean
        ' Defaults to plane 1, form type 1 and create mode 0.
        Return LoadForm(FormNo, 1, 1, 0)
    End Function

    Public Function ExportJournalTable(ByVal TableNo As TableName, ByVal FileName As String) As Boolean 'Export a Journal table. *.trn-like pastable representation
        ' LoadAllData False gives TableData the TableInfo column layout that ConvJournalData
        ' indexes by position.
        If LoadTableData(TableNo, 1, False) = False Then
            m_StatusText = "Error: loading table"
            Return False
        End If

        Try
            Dim strJournal As String = ConvJournalData()
            If strJournal Is Nothing Then Return False
            ' StreamWriter creates or overwrites the file and writes UTF-8; a Nothing result above
            ' has already left its message in StatusText.
            Using outfile As New StreamWriter(FileName)
                outfile.Write(strJournal)
            End Using
        Catch ex As Exception
            m_StatusText = "Error: writing file - " & ex.Message
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Loads the same way as ExportJournalTable, but returns the text instead of writing it, or
    ''' Nothing on failure.
    ''' </summary>
    Public Function GetJournalTable(ByVal TableNo As TableName) As String 'gibt uns den String nur zum Weitherverarbeitung..Returned a Journal table.
        ' Nothing marks either a load or a conversion failure; StatusText tells which.
        If LoadTableData(TableNo, 1, False) = False Then
            m_StatusText = "Error: loading table"
            Return Nothing
        Else
            Return ConvJournalData()
        End If
    End Function

    ''' <summary>
    ''' Reads the name into a 256-character buffer and returns it only when the call's result is
    ''' greater than 1, otherwise an empty string.
    ''' </summary>
    Public Function GetTableName(ByVal TableNo As TableName, ByVal LanguageId As LanguageName) As String
        Dim Res As Integer
        Dim strName As String = ""
        Dim objStringPointer As IntPtr
        Dim strText As String
        Dim intLen As Integer

        'query special array info (e.g. the field names)
        strText = Space(256)
        intLen = Len(strText)
        objStringPointer = Marshal.StringToHGlobalAnsi(strText)

        Res = VPP_Functions.GetTableInfoName(TableNo, LanguageId, objStringPointer, intLen)
        If Res > 1 Then strName = Marshal.PtrToStringAnsi(objStringPointer)
        Marshal.FreeHGlobal(objStringPointer)
        Return strName
    End Function

    ''' <summary>
    ''' Enters the table, reads the plane's used-record count and leaves again; -1 marks an
    ''' exception, and TableExit runs on every path.
    ''' </summary>
    Public Function GetMaxUsedRecs(ByVal TableNo As TableName, ByVal PlaneNo As Integer) As Integer
        Dim intRes As Integer
        Dim result As Integer
        Dim objUsedRecsPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(result))

        'enter the table
        Try
            intRes = VPP_Functions.TableEnter(TableNo)
            intRes = VPP_Functions.TableGetPlaneProperties(PlaneNo, objUsedRecsPtr) 'get max. used recs

            result = Marshal.ReadInt32(objUsedRecsPtr) 'fill in our results 
            Return result
        Catch ex As Exception
            m_StatusText = "Error: get plane properties failed"
            Return -1
        Finally
            'free memory
            Marshal.FreeHGlobal(objUsedRecsPtr)
            VPP_Functions.TableExit() 'leave table, free memory
        End Try
    End Function

    Public Function GetMaxUsedRecs(ByVal TableNo As TableName) As Integer
        Return GetMaxUsedRecs(TableNo, 1)
    End Function

#End Region

End Class
