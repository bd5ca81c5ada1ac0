Namespace My

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "15.9.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property StartMaximized() As Boolean
            Get
                Return CType(Me("StartMaximized"),Boolean)
            End Get
            Set
                Me("StartMaximized") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property frmMainLeft() As Integer
            Get
                Return CType(Me("frmMainLeft"),Integer)
            End Get
            Set
                Me("frmMainLeft") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property frmMainTop() As Integer
            Get
                Return CType(Me("frmMainTop"),Integer)
            End Get
            Set
                Me("frmMainTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("890")>  _
        Public Property frmMainWidth() As Integer
            Get
                Return CType(Me("frmMainWidth"),Integer)
            End Get
            Set
                Me("frmMainWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("595")>  _
        Public Property frmMainHeight() As Integer
            Get
                Return CType(Me("frmMainHeight"),Integer)
            End Get
            Set
                Me("frmMainHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property frmOptionsPathJournal() As String
            Get
                Return CType(Me("frmOptionsPathJournal"),String)
            End Get
            Set
                Me("frmOptionsPathJournal") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property frmOptionsPathFilter() As String
            Get
                Return CType(Me("frmOptionsPathFilter"),String)
            End Get
            Set
                Me("frmOptionsPathFilter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property frmOptionsPathVpp() As String
            Get
                Return CType(Me("frmOptionsPathVpp"),String)
            End Get
            Set
                Me("frmOptionsPathVpp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property frmOptionsPathDoc() As String
            Get
                Return CType(Me("frmOptionsPathDoc"),String)
            End Get
            Set
                Me("frmOptionsPathDoc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("250")>  _
        Public Property frmOptionsVppSize() As String
            Get
                Return CType(Me("frmOptionsVppSize"),String)
            End Get
            Set
                Me("frmOptionsVppSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property frmOptionsVppHardwareTyp() As String
            Get
                Return CType(Me("frmOptionsVppHardwareTyp"),String)
            End Get
            Set
                Me("frmOptionsVppHardwareTyp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property frmOptionsVppLanguageId() As String
            Get
                Return CType(Me("frmOptionsVppLanguageId"),String)
            End Get
            Set
                Me("frmOptionsVppLanguageId") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmOptionsVppGetUniformatData() As Boolean
            Get
                Return CType(Me("frmOptionsVppGetUniformatData"),Boolean)
            End Get
            Set
                Me("frmOptionsVppGetUniformatData") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmOptionsOpenCldWinMax() As Boolean
            Get
                Return CType(Me("frmOptionsOpenCldWinMax"),Boolean)
            End Get
            Set
                Me("frmOptionsOpenCldWinMax") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmOptionsSaveDefPosOfModalWin() As Boolean
            Get
                Return CType(Me("frmOptionsSaveDefPosOfModalWin"),Boolean)
            End Get
            Set
                Me("frmOptionsSaveDefPosOfModalWin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property frmTextInfoLeft() As Integer
            Get
                Return CType(Me("frmTextInfoLeft"),Integer)
            End Get
            Set
                Me("frmTextInfoLeft") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property frmTextInfoTop() As Integer
            Get
                Return CType(Me("frmTextInfoTop"),Integer)
            End Get
            Set
                Me("frmTextInfoTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("530")>  _
        Public Property frmTextInfoWidth() As Integer
            Get
                Return CType(Me("frmTextInfoWidth"),Integer)
            End Get
            Set
                Me("frmTextInfoWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("400")>  _
        Public Property frmTextInfoHeight() As Integer
            Get
                Return CType(Me("frmTextInfoHeight"),Integer)
            End Get
            Set
                Me("frmTextInfoHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property frmFilterRtfText() As String
            Get
                Return CType(Me("frmFilterRtfText"),String)
            End Get
            Set
                Me("frmFilterRtfText") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmMultiSortSortBy1() As Integer
            Get
                Return CType(Me("frmMultiSortSortBy1"),Integer)
            End Get
            Set
                Me("frmMultiSortSortBy1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmMultiSortSortBy2() As Integer
            Get
                Return CType(Me("frmMultiSortSortBy2"),Integer)
            End Get
            Set
                Me("frmMultiSortSortBy2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmMultiSortSortBy3() As Integer
            Get
                Return CType(Me("frmMultiSortSortBy3"),Integer)
            End Get
            Set
                Me("frmMultiSortSortBy3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmMultiSortSortBy4() As Integer
            Get
                Return CType(Me("frmMultiSortSortBy4"),Integer)
            End Get
            Set
                Me("frmMultiSortSortBy4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmMultiSortSortBy5() As Integer
            Get
                Return CType(Me("frmMultiSortSortBy5"),Integer)
            End Get
            Set
                Me("frmMultiSortSortBy5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmMultiSortOrderAsc1() As Boolean
            Get
                Return CType(Me("frmMultiSortOrderAsc1"),Boolean)
            End Get
            Set
                Me("frmMultiSortOrderAsc1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmMultiSortOrderAsc2() As Boolean
            Get
                Return CType(Me("frmMultiSortOrderAsc2"),Boolean)
            End Get
            Set
                Me("frmMultiSortOrderAsc2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmMultiSortOrderAsc3() As Boolean
            Get
                Return CType(Me("frmMultiSortOrderAsc3"),Boolean)
            End Get
            Set
                Me("frmMultiSortOrderAsc3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmMultiSortOrderAsc4() As Boolean
            Get
                Return CType(Me("frmMultiSortOrderAsc4"),Boolean)
            End Get
            Set
                Me("frmMultiSortOrderAsc4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmMultiSortOrderAsc5() As Boolean
            Get
                Return CType(Me("frmMultiSortOrderAsc5"),Boolean)
            End Get
            Set
                Me("frmMultiSortOrderAsc5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property frmSQLiteQueryRtfText() As String
            Get
                Return CType(Me("frmSQLiteQueryRtfText"),String)
            End Get
            Set
                Me("frmSQLiteQueryRtfText") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("dd/MM/yyyy HH:mm:ss")>  _
        Public Property frmOptionsDefaultCellStyleFormat() As String
            Get
                Return CType(Me("frmOptionsDefaultCellStyleFormat"),String)
            End Get
            Set
                Me("frmOptionsDefaultCellStyleFormat") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmOptionsSaveColumnsWidth() As Boolean
            Get
                Return CType(Me("frmOptionsSaveColumnsWidth"),Boolean)
            End Get
            Set
                Me("frmOptionsSaveColumnsWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property frmOptionsUseCustomColors() As Boolean
            Get
                Return CType(Me("frmOptionsUseCustomColors"),Boolean)
            End Get
            Set
                Me("frmOptionsUseCustomColors") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property frmOptionsPathUserDefined() As String
            Get
                Return CType(Me("frmOptionsPathUserDefined"),String)
            End Get
            Set
                Me("frmOptionsPathUserDefined") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmShowJournalDetailsFirstStart() As Boolean
            Get
                Return CType(Me("frmShowJournalDetailsFirstStart"),Boolean)
            End Get
            Set
                Me("frmShowJournalDetailsFirstStart") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property frmShowJournalDetailsMaximized() As Boolean
            Get
                Return CType(Me("frmShowJournalDetailsMaximized"),Boolean)
            End Get
            Set
                Me("frmShowJournalDetailsMaximized") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmShowJournalDetailsLeft() As Integer
            Get
                Return CType(Me("frmShowJournalDetailsLeft"),Integer)
            End Get
            Set
                Me("frmShowJournalDetailsLeft") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmShowJournalDetailsTop() As Integer
            Get
                Return CType(Me("frmShowJournalDetailsTop"),Integer)
            End Get
            Set
                Me("frmShowJournalDetailsTop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmShowJournalDetailsWidth() As Integer
            Get
                Return CType(Me("frmShowJournalDetailsWidth"),Integer)
            End Get
            Set
                Me("frmShowJournalDetailsWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmShowJournalDetailsHeight() As Integer
            Get
                Return CType(Me("frmShowJournalDetailsHeight"),Integer)
            End Get
            Set
                Me("frmShowJournalDetailsHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property UpgradeRequired() As Boolean
            Get
                Return CType(Me("UpgradeRequired"),Boolean)
            End Get
            Set
                Me("UpgradeRequired") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmOptionsAutoMarkInColor() As Boolean
            Get
                Return CType(Me("frmOptionsAutoMarkInColor"),Boolean)
            End Get
            Set
                Me("frmOptionsAutoMarkInColor") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmOptionsCreateSqLiteDb() As Boolean
            Get
                Return CType(Me("frmOptionsCreateSqLiteDb"),Boolean)
            End Get
            Set
                Me("frmOptionsCreateSqLiteDb") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmOptionsIndexFileForComplexSearch() As Boolean
            Get
                Return CType(Me("frmOptionsIndexFileForComplexSearch"),Boolean)
            End Get
            Set
                Me("frmOptionsIndexFileForComplexSearch") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property frmOptionsOpenNewJournalWindowAs() As Integer
            Get
                Return CType(Me("frmOptionsOpenNewJournalWindowAs"),Integer)
            End Get
            Set
                Me("frmOptionsOpenNewJournalWindowAs") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property frmMainResetDisplaySettings() As Boolean
            Get
                Return CType(Me("frmMainResetDisplaySettings"),Boolean)
            End Get
            Set
                Me("frmMainResetDisplaySettings") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property frmShowErrorLogLastErrorMsg() As String
            Get
                Return CType(Me("frmShowErrorLogLastErrorMsg"),String)
            End Get
            Set
                Me("frmShowErrorLogLastErrorMsg") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property frmShowErrorLogLastErrorMsgPostetd() As Boolean
            Get
                Return CType(Me("frmShowErrorLogLastErrorMsgPostetd"),Boolean)
            End Get
            Set
                Me("frmShowErrorLogLastErrorMsgPostetd") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property frmMainLicenseId() As String
            Get
                Return CType(Me("frmMainLicenseId"),String)
            End Get
            Set
                Me("frmMainLicenseId") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmOptionsUserDefinedColumnRecord() As Integer
            Get
                Return CType(Me("frmOptionsUserDefinedColumnRecord"),Integer)
            End Get
            Set
                Me("frmOptionsUserDefinedColumnRecord") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmOptionsUserDefinedColumnField() As Integer
            Get
                Return CType(Me("frmOptionsUserDefinedColumnField"),Integer)
            End Get
            Set
                Me("frmOptionsUserDefinedColumnField") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property frmOptionsUserDefinedColumnValue() As Integer
            Get
                Return CType(Me("frmOptionsUserDefinedColumnValue"),Integer)
            End Get
            Set
                Me("frmOptionsUserDefinedColumnValue") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property frmOptionsInternalsShowColorTime() As Boolean
            Get
                Return CType(Me("frmOptionsInternalsShowColorTime"),Boolean)
            End Get
            Set
                Me("frmOptionsInternalsShowColorTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property frmOptionsUserDefinedColumnInfoText() As String
            Get
                Return CType(Me("frmOptionsUserDefinedColumnInfoText"),String)
            End Get
            Set
                Me("frmOptionsUserDefinedColumnInfoText") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi="""&Global.Microsoft.VisualBasic.ChrW(104)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(112)&Global.Microsoft.VisualBasic.ChrW(58)&Global.Microsoft.VisualBasic.ChrW(47)&Global.Microsoft.VisualBasic.ChrW(47)&"www.w3.org/2001"&Global.Microsoft.VisualBasic.ChrW(47)&"XMLSchema-instance"""&" xmlns"& _ 
            ":xsd="""&Global.Microsoft.VisualBasic.ChrW(104)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(112)&Global.Microsoft.VisualBasic.ChrW(58)&Global.Microsoft.VisualBasic.ChrW(47)&Global.Microsoft.VisualBasic.ChrW(47)&"www.w3.org/2001"&Global.Microsoft.VisualBasic.ChrW(47)&"XMLSchema"""&">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>leer<"& _ 
            "/string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</ArrayOfString>")>  _
        Public Property frmOptionsVisibleColumns() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("frmOptionsVisibleColumns"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("frmOptionsVisibleColumns") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi="""&Global.Microsoft.VisualBasic.ChrW(104)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(112)&Global.Microsoft.VisualBasic.ChrW(58)&Global.Microsoft.VisualBasic.ChrW(47)&Global.Microsoft.VisualBasic.ChrW(47)&"www.w3.org/2001"&Global.Microsoft.VisualBasic.ChrW(47)&"XMLSchema-instance"""&" xmlns"& _ 
            ":xsd="""&Global.Microsoft.VisualBasic.ChrW(104)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(112)&Global.Microsoft.VisualBasic.ChrW(58)&Global.Microsoft.VisualBasic.ChrW(47)&Global.Microsoft.VisualBasic.ChrW(47)&"www.w3.org/2001"&Global.Microsoft.VisualBasic.ChrW(47)&"XMLSchema"""&">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>leer<"& _ 
            "/string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</ArrayOfString>")>  _
        Public Property frmOptionsColumnsWidth() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("frmOptionsColumnsWidth"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("frmOptionsColumnsWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi="""&Global.Microsoft.VisualBasic.ChrW(104)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(112)&Global.Microsoft.VisualBasic.ChrW(58)&Global.Microsoft.VisualBasic.ChrW(47)&Global.Microsoft.VisualBasic.ChrW(47)&"www.w3.org/2001"&Global.Microsoft.VisualBasic.ChrW(47)&"XMLSchema-instance"""&" xmlns"& _ 
            ":xsd="""&Global.Microsoft.VisualBasic.ChrW(104)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(112)&Global.Microsoft.VisualBasic.ChrW(58)&Global.Microsoft.VisualBasic.ChrW(47)&Global.Microsoft.VisualBasic.ChrW(47)&"www.w3.org/2001"&Global.Microsoft.VisualBasic.ChrW(47)&"XMLSchema"""&">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>leer<"& _ 
            "/string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</ArrayOfString>")>  _
        Public Property frmOptionsColumnsDisplayIndex() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("frmOptionsColumnsDisplayIndex"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("frmOptionsColumnsDisplayIndex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi="""&Global.Microsoft.VisualBasic.ChrW(104)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(112)&Global.Microsoft.VisualBasic.ChrW(58)&Global.Microsoft.VisualBasic.ChrW(47)&Global.Microsoft.VisualBasic.ChrW(47)&"www.w3.org/2001"&Global.Microsoft.VisualBasic.ChrW(47)&"XMLSchema-instance"""&" xmlns"& _ 
            ":xsd="""&Global.Microsoft.VisualBasic.ChrW(104)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(112)&Global.Microsoft.VisualBasic.ChrW(58)&Global.Microsoft.VisualBasic.ChrW(47)&Global.Microsoft.VisualBasic.ChrW(47)&"www.w3.org/2001"&Global.Microsoft.VisualBasic.ChrW(47)&"XMLSchema"""&">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>leer<"& _ 
            "/string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</ArrayOfString>")>  _
        Public Property frmOptionsColumnsFrozen() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("frmOptionsColumnsFrozen"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("frmOptionsColumnsFrozen") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi="""&Global.Microsoft.VisualBasic.ChrW(104)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(112)&Global.Microsoft.VisualBasic.ChrW(58)&Global.Microsoft.VisualBasic.ChrW(47)&Global.Microsoft.VisualBasic.ChrW(47)&"www.w3.org/2001"&Global.Microsoft.VisualBasic.ChrW(47)&"XMLSchema-instance"""&" xmlns"& _ 
            ":xsd="""&Global.Microsoft.VisualBasic.ChrW(104)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(112)&Global.Microsoft.VisualBasic.ChrW(58)&Global.Microsoft.VisualBasic.ChrW(47)&Global.Microsoft.VisualBasic.ChrW(47)&"www.w3.org/2001"&Global.Microsoft.VisualBasic.ChrW(47)&"XMLSchema"""&">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>leer<"& _ 
            "/string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</ArrayOfString>")>  _
        Public Property frmColorsColors() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("frmColorsColors"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("frmColorsColors") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi="""&Global.Microsoft.VisualBasic.ChrW(104)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(112)&Global.Microsoft.VisualBasic.ChrW(58)&Global.Microsoft.VisualBasic.ChrW(47)&Global.Microsoft.VisualBasic.ChrW(47)&"www.w3.org/2001"&Global.Microsoft.VisualBasic.ChrW(47)&"XMLSchema-instance"""&" xmlns"& _ 
            ":xsd="""&Global.Microsoft.VisualBasic.ChrW(104)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(116)&Global.Microsoft.VisualBasic.ChrW(112)&Global.Microsoft.VisualBasic.ChrW(58)&Global.Microsoft.VisualBasic.ChrW(47)&Global.Microsoft.VisualBasic.ChrW(47)&"www.w3.org/2001"&Global.Microsoft.VisualBasic.ChrW(47)&"XMLSchema"""&">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>leer<"& _ 
            "/string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</ArrayOfString>")>  _
        Public Property frmColorReceiptInfo() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("frmColorReceiptInfo"),Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("frmColorReceiptInfo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property frmOptionsPathViews() As String
            Get
                Return CType(Me("frmOptionsPathViews"),String)
            End Get
            Set
                Me("frmOptionsPathViews") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property frmOptionsCreateHeaderInExportFile() As Boolean
            Get
                Return CType(Me("frmOptionsCreateHeaderInExportFile"),Boolean)
            End Get
            Set
                Me("frmOptionsCreateHeaderInExportFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property frmOptionsInternalsPlayElevatorMusic() As Boolean
            Get
                Return CType(Me("frmOptionsInternalsPlayElevatorMusic"),Boolean)
            End Get
            Set
                Me("frmOptionsInternalsPlayElevatorMusic") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property frmOptionsInternalsSoundFile() As String
            Get
                Return CType(Me("frmOptionsInternalsSoundFile"),String)
            End Get
            Set
                Me("frmOptionsInternalsSoundFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("\\fileserver.example\Docs\Alle\Vectron-Tools\")>  _
        Public Property MsgUpdateInfoDownloadPath() As String
            Get
                Return CType(Me("MsgUpdateInfoDownloadPath"),String)
            End Get
            Set
                Me("MsgUpdateInfoDownloadPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://prod-192.westeurope.logic.azure.com:443/workflows/<WORKFLOW_ID>/triggers/manual/paths/invoke?api-version=2016-06-01&sp=%2Ftriggers%2Fmanual%2Frun&sv=1.0&sig=<SIGNATURE>")>  _
        Public Property frmShowErrorLogMsTeamsUrl() As String
            Get
                Return CType(Me("frmShowErrorLogMsTeamsUrl"),String)
            End Get
            Set
                Me("frmShowErrorLogMsTeamsUrl") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.CalneLor.My.MySettings
            Get
                Return Global.CalneLor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
