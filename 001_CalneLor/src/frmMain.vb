' Main MDI window of the journal viewer. On start it restores window geometry and settings,
' creates the application folders and reads the installed module DLL to set the brand and status
' colours. It also starts an update check on a worker thread and checks the license year before
' importing a file named on the command line. Journals come in through the File menu, the
' clipboard or drag and drop; an accepted file ends in a new frmJournal child tagged "Main" that
' imports it. m_VppBrand is set only by ShowCurrentVppVersion and decides the dump filter and
' which dump drops are accepted, so that function must run first.
Imports System.IO
Imports Outlook = Microsoft.Office.Interop.Outlook


Public Class frmMain


    ''' <summary>
    ''' Brand word read from the module's file description; stays empty until ShowCurrentVppVersion
    ''' succeeds, and while empty the dump dialog offers the second filter and drops of both dump
    ''' types are refused.
    ''' </summary>
    Private m_VppBrand As String = ""

    ''' <summary>
    ''' Tray icon for the running app; the closing handler disposes it and sets it to Nothing, so
    ''' nothing may touch it after closing starts.
    ''' </summary>
    Public appNotifyIcon As New NotifyIcon

    ''' <summary>
    ''' Mail item built by MenuRegistration_Click, held at form level and replaced on each click.
    ''' </summary>
    Private WithEvents EItem As Outlook.MailItem

    Public Sub CreateNotifyIcon()

        ' Icon is rebuilt from the form's own icon at 40x40; the designer's ContextMenuStrip1
        ' becomes the tray menu.
        appNotifyIcon.Icon = New Drawing.Icon(Me.Icon, 40, 40)
        appNotifyIcon.Text = Application.ProductName
        appNotifyIcon.Visible = True

        appNotifyIcon.ContextMenuStrip = ContextMenuStrip1

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim myAnalytics As New analytics

        myAnalytics.WriteLog("Application started")

        ' The internal menu shows only while a debugger is attached.
        If Debugger.IsAttached Then
            MenuInternal.Visible = True
        Else
            MenuInternal.Visible = False
        End If


        ' Settings are applied in Load, before Shown, so stored size, position and maximized state
        ' are in place when the window first appears.
        LoadSettings()


        CreateNotifyIcon()

    End Sub

    ''' <summary>
    ''' Handler for the update event wired in frmMain_Shown. If the server answered, the update
    ''' dialog opens only when a newer version exists, and the posting flag is set. If not, a
    ''' warning icon with a tooltip goes into the status strip and the flag is left as it was.
    ''' </summary>
    Public Sub ShowUpdateInfo(sender As Object, updateInfo As MsgUpdateInfo)
        ' Raised on the update check's worker thread; the window and the status strip are the UI thread's.
        If InvokeRequired Then Invoke(New Action(Of Object, MsgUpdateInfo)(AddressOf ShowUpdateInfo), sender, updateInfo) : Return

        If updateInfo.isServerAvailable Then

            If updateInfo.isUpdateAvailable = True Then

                ShowUpdateForm(updateInfo)

            End If

            ' Read again when the form closes: while it stays False the elevator-music option is
            ' switched off on exit.
            GlobalIsAllowedToPostInTeams = True

        Else

            StatusStrip1.ShowItemToolTips = True
            StatusStrip1.Items.Add(My.Resources.Icon_275).ToolTipText = "Update Server not found"
            ' Mono lays the strip out again only when asked; without it the new item stays 0 px wide.
            StatusStrip1.PerformLayout()


        End If

    End Sub

    ''' <summary>
    ''' The rich text box is filled with a fallback line and the caret moved to its end before the
    ''' change file is loaded, so the dialog has text even when loading fails.
    ''' </summary>
    Private Sub ShowUpdateForm(updateInfo As MsgUpdateInfo)

        Dim frm As New frmUpdateAndNotifications(updateInfo)

        frm.Text = "JIM - new update available (" & updateInfo.newFileVersion & ")"

        With frm.RichTextBox1
            .Font = New System.Drawing.Font("Microsoft Sans Serif", 8, FontStyle.Regular)
            .Text = vbNewLine & "No Version Info found." & vbNewLine
            .SelectionStart = .Text.Length
        End With

        ' Any load error is swallowed; Finally shows the dialog in every case, with either the
        ' change file or the fallback line.
        Try
            frm.RichTextBox1.LoadFile(updateInfo.changeFileAndPath)
        Catch ex As Exception

        Finally
            frm.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Shows the notification as a plain information box, title and text taken from the message.
    ''' </summary>
    Public Sub ShowNotification(sender As Object, msg As MsgNotification)

        MsgBox(msg.Text, MsgBoxStyle.Information, msg.Title)

    End Sub


    ''' <summary>
    ''' Wired to FormClosing despite its name. Order: log, remove tray icon, save geometry,
    ''' KillTempFiles, then possibly reset the music option.
    ''' </summary>
    Private Sub frmMain_FormClosed(sender As Object, e As EventArgs) Handles Me.FormClosing

        Dim myAnalytics As New analytics

        myAnalytics.WriteLog("Application closed")

        'Do tidying
        appNotifyIcon.Visible = False
        appNotifyIcon.Dispose()
        appNotifyIcon = Nothing

        SaveSettings()

        KillTempFiles()

        ' Elevator Music off
        If GlobalIsAllowedToPostInTeams = False Then
            My.Settings.frmOptionsInternalsPlayElevatorMusic = False

            My.Settings.Save()

        End If
    End Sub


    ''' <summary>
    ''' Shared by both open entries of the File menu.
    ''' </summary>
    Private Sub MenuOpen_Click(sender As Object, e As EventArgs) Handles MenuOpen.Click, MenuOpenLanrabexFile.Click

        ' Closes the File drop-down before the modal dialog opens.
        MenuFile.HideDropDown()

        Dim OFD As New OpenFileDialog

        OFD.Filter = "Journal Files (*.txt, *.exp, *.LanraBexExp)|*.txt;*.exp;*.LanraBexExp|All Files|*.*"
        OFD.FilterIndex = 1
        OFD.RestoreDirectory = False
        OFD.Multiselect = False
        OFD.InitialDirectory = My.Settings.frmOptionsPathJournal


        ' The five folder settings appear as side-bar shortcuts; the dump and module dialogs add
        ' the same five.
        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathFilter)
        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathViews)
        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathJournal)
        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathVpp)
        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathUserDefined)

        Dim ret As DialogResult = OFD.ShowDialog

        If ret = Windows.Forms.DialogResult.OK Then

            Dim myFrmJournalm As New frmJournal

            myFrmJournalm.MdiParent = Me

            ' The "Main" tag is what MenuJournalWindow_Click searches for; the import runs before
            ' Show.
            myFrmJournalm.Tag = "Main"
            myFrmJournalm.ImportJnlFile(OFD.FileName)
            myFrmJournalm.Show()


        End If

    End Sub

    ''' <summary>
    ''' Reads back the file MenuTest writes at the same fixed path, then confirms with a message
    ''' box.
    ''' </summary>
    Private Sub MenuTest2_Click(sender As Object, e As EventArgs) Handles MenuTest2.Click

        Dim actXML As New XML_Functions

        Dim neueDatei As MsgUpdateFileStructure = actXML.ReadUpdateFile("D:\Testbanane.xml")


        MsgBox("Fettig!")


    End Sub

    ''' <summary>
    ''' Writes a sample update-file structure (fixed name, current time, version text) to a fixed
    ''' path.
    ''' </summary>
    Private Sub MenuTest_Click(sender As Object, e As EventArgs) Handles MenuTest.Click

        Dim actXML As New XML_Functions

        Dim neueDatei As New MsgUpdateFileStructure

        neueDatei.AppName = "JIM"
        neueDatei.AppDate = Now
        neueDatei.AppVersion = "4711"

        actXML.WriteUpdateFile("D:\Testbanane.xml", neueDatei)


    End Sub

    Private Sub MenuExit_Click(sender As Object, e As EventArgs) Handles MenuExit.Click

        Application.Exit()

    End Sub


    Private Sub MenuOpenVposDump_Click(sender As Object, e As EventArgs) Handles MenuOpenVposDump.Click

        Dim OFD As New OpenFileDialog

        ' Only the first brand word picks the first filter; any other value, empty included, gets
        ' the second.
        If m_VppBrand = "Duratec" Then

            OFD.Filter = "Duratec Dump Files (*.dpd, * .dposdump)|*.dpd;*.dposdump|All Files|*.*"
        Else

            OFD.Filter = "Vectron Dump Files (*.vpd, * .vposdump)|*.vpd;*.vposdump|All Files|*.*"
        End If

        OFD.FilterIndex = 1
        OFD.Multiselect = False
        ' Unlike the journal and module dialogs, this one puts the process's working directory
        ' back after closing.
        OFD.RestoreDirectory = True


        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathFilter)
        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathViews)
        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathJournal)
        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathVpp)
        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathUserDefined)

        Dim ret As DialogResult = OFD.ShowDialog

        If ret = Windows.Forms.DialogResult.OK Then

            'DumpVersion prüfen
            Dim mydumpVersion As New HeaderVersion(OFD.FileName)

            ' Calling ShowCurrentVppVersion here also refreshes the status label and brand; its
            ' asterisks are removed before CompareInfo checks the dump header. When CompareInfo
            ' returns False both versions are shown, only Cancel stops, and OK opens the dump
            ' anyway.
            If mydumpVersion.CompareInfo(Replace(ShowCurrentVppVersion, "*", "")) = False Then

                Dim VppCheck As MsgBoxResult = MsgBox("VPP-Version: " & vbTab & ShowCurrentVppVersion & vbNewLine & _
                       "Dump-Version: " & vbTab & mydumpVersion.InfoText, MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel, "VPP-Version mismatch!")

                If VppCheck = MsgBoxResult.Cancel Then
                    Exit Sub
                End If

            End If

            ' The header's version text travels on to the journal window as VposVersion.
            OpenDumpFile(OFD.FileName, mydumpVersion.InfoText)

        End If

    End Sub

    ''' <summary>
    ''' Dump opening and module change are disabled before frmOpenDump runs modally; its
    ''' ExportFileName decides whether a journal window follows.
    ''' </summary>
    Private Sub OpenDumpFile(fileName As String, vposVersion As String)

        MenuOpenVposDump.Enabled = False
        MenuChangeCurrentVPP.Enabled = False

        Dim frmOpenDumpDetails As New frmOpenDump(fileName)

        frmOpenDumpDetails.ShowDialog()

        Dim ExportFileName As String = frmOpenDumpDetails.ExportFileName

        ' An empty ExportFileName means the dump dialog produced no export, so no journal window
        ' opens.
        If ExportFileName <> "" Then

            Dim myFrmJournalm As New frmJournal

            myFrmJournalm.MdiParent = Me
            myFrmJournalm.Tag = "Main"
            myFrmJournalm.VposVersion = vposVersion

            myFrmJournalm.ImportJnlFile(ExportFileName)

            myFrmJournalm.Show()

        End If

    End Sub

    Private Sub MenuAbout_Click(sender As Object, e As EventArgs) Handles MenuAbout.Click

        Dim AppFileVersion As String = FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileVersion
        ' Version of the wrapper DLL, looked up beside the executable.
        Dim DllFileVersion As String = FileVersionInfo.GetVersionInfo(Application.StartupPath & "\VposJournal.dll").FileVersion

        MsgBox("JIM (version:  " & AppFileVersion & ")" & vbNewLine &
               "Journals in mind..." & vbNewLine & vbNewLine &
               "DLL (version: " & DllFileVersion & ")" & vbNewLine &
               "vpp wrapper" & vbNewLine & vbNewLine &
               "Copyright (c) 2017-2024 by Jan Beispiel" & vbNewLine &
               "All rights reserved!", MsgBoxStyle.Information, "About")

    End Sub

    Private Sub MenuCascade_Click(sender As Object, e As EventArgs) Handles MenuCascade.Click

        LayoutMdi(MdiLayout.Cascade)

    End Sub

    Private Sub MenuTitleVertical_Click(sender As Object, e As EventArgs) Handles MenuTitleVertical.Click

        LayoutMdi(MdiLayout.TileVertical)

    End Sub

    Private Sub MenuTitleHorizontal_Click(sender As Object, e As EventArgs) Handles MenuTitleHorizontal.Click

        LayoutMdi(MdiLayout.TileHorizontal)

    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArrangeIconsToolStripMenuItem.Click

        LayoutMdi(MdiLayout.ArrangeIcons)

    End Sub

    Private Sub MenuCloseAll_Click(sender As Object, e As EventArgs) Handles MenuCloseAll.Click

        ' MdiChildren returns an array, so closing children inside the loop does not disturb the
        ' iteration.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next

    End Sub


    Private Sub MenuImportClipboard_Click(sender As Object, e As EventArgs) Handles MenuImportClipboard.Click

        ' Clipboard text goes through a temp file so it can be imported like any journal file; an
        ' empty clipboard gives an empty file.
        Dim TempFileName As String = GetTempFileName()

        Dim myText As String = Clipboard.GetText

        Dim mySwriter As New StreamWriter(TempFileName)

        mySwriter.Write(myText)

        mySwriter.Close()

        Dim myCliJournalForm As New frmJournal

        myCliJournalForm.MdiParent = Me
        myCliJournalForm.Tag = "Main"

        myCliJournalForm.ImportJnlFile(TempFileName)

        myCliJournalForm.Show()

    End Sub

    Public Sub SaveSettings()

        ' Minimized state saves nothing, so a minimized close keeps the previous geometry.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        ' When maximized only the flag is saved, leaving the last normal bounds stored for the
        ' next start.
        If Me.WindowState = FormWindowState.Maximized Then
            My.Settings.StartMaximized = True
        Else
            My.Settings.StartMaximized = False
            My.Settings.frmMainLeft = Me.Left
            My.Settings.frmMainTop = Me.Top
            My.Settings.frmMainWidth = Me.Width
            My.Settings.frmMainHeight = Me.Height
        End If


        My.Settings.Save()
    End Sub

    Private Sub LoadSettings()

        ' The license id is created once as a new GUID string; it later goes into the registration
        ' mail and onto the update page address.
        If My.Settings.frmMainLicenseId = "" Then
            Dim mySessionId As Guid = Guid.NewGuid
            My.Settings.frmMainLicenseId = mySessionId.ToString
            My.Settings.Save()
        End If

        ' Set by the reset-display menu just before a restart; consumed once here, forcing the
        ' main and journal detail windows to start maximized.
        If My.Settings.frmMainResetDisplaySettings = True Then
            My.Settings.frmMainResetDisplaySettings = False
            My.Settings.StartMaximized = True
            My.Settings.frmShowJournalDetailsMaximized = True
            My.Settings.Save()
        End If

        ' Upgrade runs once while UpgradeRequired is set; the cleared flag is persisted by the
        ' next Save.
        If My.Settings.UpgradeRequired = True Then
            My.Settings.Upgrade()
            My.Settings.UpgradeRequired = False
        End If

        If My.Settings.StartMaximized = True Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
            ' -1 marks a coordinate as not stored: with left at -1 the default start position
            ' stays; only a stored left switches to Manual. Width and height are always applied.
            If My.Settings.frmMainLeft <> -1 Then
                Me.StartPosition = FormStartPosition.Manual
                Me.Left = My.Settings.frmMainLeft
            End If
            If My.Settings.frmMainTop <> -1 Then
                Me.Top = My.Settings.frmMainTop
            End If
            Me.Width = My.Settings.frmMainWidth
            Me.Height = My.Settings.frmMainHeight

        End If

        ' A stored module size of "128" is raised to "250" once; other values are kept.
        ' GetVppFormInfos passes this value through Val to InitVpp.
        If My.Settings.frmOptionsVppSize = "128" Then
            My.Settings.frmOptionsVppSize = "250"
            My.Settings.Save()
        End If

    End Sub


    Private Sub frmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        '*** Make need directories ***
        Dim myAppDir As String = Application.StartupPath & "\"
        ' Data must exist before GetVppFormInfos writes its XML files there.
        Dim mydir As List(Of String) = New List(Of String)

        mydir.Add("Data")
        mydir.Add("Doc")
        mydir.Add("Filter")
        mydir.Add("SQLiteDB")

        ' Missing folders under the startup path are created; existing ones are left alone.
        mydir.ForEach(Sub(dirName)

                          If Not Directory.Exists(myAppDir & dirName) Then

                              Directory.CreateDirectory(myAppDir & dirName)

                          End If

                      End Sub)

        '*** Check for Clipboard options ***
        ShowCurrentVppVersion()

        ' ShowCurrentVppVersion has just set the brand and colours. Clipboard text containing "jim
        ' reset" or "jim max" in any case, e.g. "JIM Max", is cleared and the next start is
        ' maximized.
        Dim myClipboardtext As String = Clipboard.GetText

        If InStr(myClipboardtext.ToLower, "jim reset") > 0 Or InStr(myClipboardtext.ToLower, "jim max") > 0 Then
            Clipboard.Clear()
            My.Settings.StartMaximized = True
            My.Settings.Save()
        End If


        '*** Search for Update ***
        Dim updateInfo As New UpdateAndNotification


        ' The handler is attached before the thread starts so its event cannot be missed;
        ' ShowUpdateInfo moves itself onto the UI thread.
        AddHandler updateInfo.FrmMainShowUpdateInfo, AddressOf ShowUpdateInfo

        ' The update check starts before the license check, so it runs even when the license has
        ' expired.
        Dim myUpdateThread As New System.Threading.Thread(AddressOf updateInfo.GetUpdateInfo)

        myUpdateThread.Start()

        '*** Check License and Import ***
        Dim isValid As Boolean = CheckLicenseValid()

        ' An invalid license stops here, so no command-line file is imported.
        If isValid = False Then Exit Sub

        Dim args As String() = Environment.GetCommandLineArgs()

        ' args(0) is the executable path; only args(1) is imported and further arguments are
        ' ignored.
        If args.Count - 1 >= 1 Then

            Dim myFrmJournalm As New frmJournal

            myFrmJournalm.MdiParent = Me

            myFrmJournalm.Tag = "Main"
            myFrmJournalm.ImportJnlFile(args(1))
            myFrmJournalm.Show()

        End If

    End Sub

    ''' <summary>
    ''' The form is activated first, then the current year must equal one of two fixed years.
    ''' GlobalLicenseDate always gets the later one. On failure the four open entries are disabled,
    ''' Yes runs the update-page handler through PerformClick, and False is returned. Used by
    ''' frmMain_Shown and by drag and drop.
    ''' </summary>
    Private Function CheckLicenseValid() As Boolean

        Activate()

        Dim myAktJear As Integer = Now.Year

        Dim AktJahr As Double = Val(myAktJear)

        Dim licenseJahr1 As Integer = 2024
        Dim licenseJahr2 As Integer = 2025

        GlobalLicenseDate = licenseJahr2

        If AktJahr <> licenseJahr1 And AktJahr <> licenseJahr2 Then

            MenuOpen.Enabled = False
            MenuOpenLanrabexFile.Enabled = False
            MenuOpenVposDump.Enabled = False
            MenuImportClipboard.Enabled = False

            Dim myResult As MsgBoxResult = MsgBox("License expired!" & vbNewLine & "Do you want to check for updates?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation)

            If myResult = MsgBoxResult.Yes Then
                SearchForUpdatesToolStripMenuItem.PerformClick()

            End If

            Return False

        End If

        Return True

    End Function

    Private Sub MenuOptions_Click(sender As Object, e As EventArgs) Handles MenuOptions.Click

        ' Options open modally; nothing here re-reads settings afterwards.
        Dim mFrmOptions As New frmOptions

        mFrmOptions.ShowDialog()

    End Sub

    Private Sub MenuJournalDocumentation_Click(sender As Object, e As EventArgs) Handles MenuJournalDocumentation.Click

        ' The documentation path comes from settings and is handed to OpenDocument.
        Dim myDocument As String = My.Settings.frmOptionsPathDoc

        OpenDocument(myDocument)

    End Sub

    Private Sub MenuWorksheet_Click(sender As Object, e As EventArgs) Handles MenuWorksheet.Click

        Dim Wslfrm As New frmWorksheet

        Wslfrm.MdiParent = Me
        ' The grid, resize, export and diff buttons are disabled; the worksheet is a text pad with
        ' clickable links.
        Wslfrm.ToolStripButtonColorGrid.Enabled = False
        Wslfrm.ToolStripAutoResizeColumns.Enabled = False
        Wslfrm.ToolStripAutoResizeRows.Enabled = False

        Wslfrm.ToolStripExcelExport.Enabled = False
        Wslfrm.ToolStripShowDiff.Enabled = False

        Wslfrm.RichTextBox1.DetectUrls = True

        Wslfrm.Show()

    End Sub

    Private Sub MenuChangeCurrentVPP_Click(sender As Object, e As EventArgs) Handles MenuChangeCurrentVPP.Click

        ' Before the dialog, DPOSPROG.DLL from the startup folder is copied into the VPP folder if
        ' no copy is there yet.
        CopyDuratecVppToDllPath()

        Dim OFD As New OpenFileDialog

        OFD.Filter = "Programming Modul (*.vpp, *.dll)|*.vpp; *.dll|All Files|*.*"
        OFD.FilterIndex = 1
        OFD.RestoreDirectory = False
        OFD.Multiselect = False
        OFD.InitialDirectory = My.Settings.frmOptionsPathVpp

        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathFilter)
        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathViews)
        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathJournal)
        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathVpp)
        OFD.CustomPlaces.Add(My.Settings.frmOptionsPathUserDefined)

        Dim ret As DialogResult = OFD.ShowDialog

        If ret = Windows.Forms.DialogResult.OK Then

            Me.Cursor = Cursors.WaitCursor

            MenuChangeCurrentVPP.Enabled = False

            ' The chosen module is copied to VPOSPROG.DLL in the startup folder, then re-read for
            ' the status bar and exported to XML by GetVppFormInfos.
            FileCopy(OFD.FileName, Application.StartupPath & "\VPOSPROG.DLL")

            ShowCurrentVppVersion()

            GetVppFormInfos()

            Me.Cursor = Cursors.Default

            Dim restart As MsgBoxResult = MsgBox("The programme must be restarted for the changes to take effect.",
                                                 MsgBoxStyle.Information + MsgBoxStyle.OkCancel)

            ' OK restarts the app; Cancel also disables dump opening, with the module entry
            ' already disabled above.
            If restart = MsgBoxResult.Ok Then
                Application.Restart()
            Else
                MenuOpenVposDump.Enabled = False
            End If

        End If

    End Sub

    Private Sub CopyDuratecVppToDllPath()

        Dim DuratecDll As String = "DPOSPROG.DLL"
        Dim DuratecVPP As String = "Duratec.vpp"
        Dim VppPath As String = My.Settings.frmOptionsPathVpp

        ' Copies only when the VPP folder exists, the target is missing and the source exists; an
        ' existing copy is never overwritten.
        If Directory.Exists(VppPath) Then

            If File.Exists(VppPath & "\" & DuratecVPP) = False Then

                If File.Exists(Application.StartupPath & "\" & DuratecDll) = True Then

                    FileCopy(Application.StartupPath & "\" & DuratecDll, VppPath & "\" & DuratecVPP)

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads ProductVersion of VPOSPROG.DLL; a description containing the first brand word selects
    ''' that brand, anything else the second. Any exception shows the error text, leaves m_VppBrand
    ''' unchanged and returns "", which the dump version check then compares against.
    ''' </summary>
    Private Function ShowCurrentVppVersion() As String

        Dim VppActVersion As String = ""

        Try
            Dim VppVersion As FileVersionInfo = FileVersionInfo.GetVersionInfo(Application.StartupPath & "\VPOSPROG.DLL")
            frmMainStatusLabel1.Text = "VPP-Version: " & VppVersion.ProductVersion
            VppActVersion = VppVersion.ProductVersion

            If VppVersion.FileDescription.Contains("Duratec") Then
                m_VppBrand = "Duratec"
                MenuOpenVposDump.Text = "Open Duratec-Dump file..."
                StatusStrip1.BackColor = Color.FromArgb(64, 96, 128)
                StatusStrip1.ForeColor = Color.White

            Else
                m_VppBrand = "Vectron"
                MenuOpenVposDump.Text = "Open Vectron-Dump file..."
                StatusStrip1.BackColor = Color.FromArgb(0, 140, 88)
                StatusStrip1.ForeColor = Color.White


            End If

        Catch ex As Exception
            frmMainStatusLabel1.Text = "VPP-Version: Error! - File not available!"

        End Try

        Return VppActVersion

    End Function

    Private Sub GetVppFormInfos()

        Dim actVppWrapper As New VposJournal.VppWrapper
        Dim VersionString As String = actVppWrapper.ToString

        Dim myXMLFunc As New XML_Functions

        ' Size, hardware type and language come from settings through Val, so non-numeric text
        ' becomes 0.
        If actVppWrapper.VppInitialized = False Then actVppWrapper.InitVpp(CInt(Val(My.Settings.frmOptionsVppSize)),
                                                             CInt(Val(My.Settings.frmOptionsVppHardwareTyp)),
                                                             CInt(Val(My.Settings.frmOptionsVppLanguageId)))

        ' Loads one module form and copies two columns by index into a Number/Name table saved as
        ' Data\FileName. If LoadForm returns False nothing is written and any older file stays.
        ' Form 316 takes its name from column 2, the other five forms from column 1.
        Dim myExportTableToXml = Sub(FormNo As Integer, TableName As String, ColNumber As Integer, ColName As Integer, FileName As String)
                                     If actVppWrapper.LoadForm(FormNo, 1, 1, 0) = True Then
                                         Dim KeyInfoTable As DataTable = actVppWrapper.FormData
                                         Dim KeyInfoTableXML As New DataTable

                                         KeyInfoTableXML.Columns.Add("Number")
                                         KeyInfoTableXML.Columns.Add("Name")

                                         For i = 0 To KeyInfoTable.Rows.Count - 1
                                             Dim actRow As DataRow = KeyInfoTableXML.NewRow
                                             actRow("Number") = KeyInfoTable.Rows(i).Item(ColNumber)
                                             actRow("Name") = KeyInfoTable.Rows(i).Item(ColName)
                                             KeyInfoTableXML.Rows.Add(actRow)
                                         Next

                                         KeyInfoTableXML.TableName = TableName

                                         myXMLFunc.SaveXmlFile(Application.StartupPath & "\Data\" & FileName, KeyInfoTableXML)

                                         KeyInfoTable = Nothing
                                     End If
                                 End Sub

        '*** Tabellenbezeichnungen Form 76 ***
        myExportTableToXml.Invoke(76, "Table info (Form No. 76)", 0, 1, "EcrInfoTables.xml")

        '*** Numerische Bezeichnungen Form 216 ***
        myExportTableToXml.Invoke(216, "Reports Numeric (Form No. 216)", 0, 1, "EcrInfoReports.xml")

        '*** Numerische Bezeichnungen Form 217 ***
        myExportTableToXml.Invoke(217, "Programming Numeric (Form No. 217)", 0, 1, "EcrInfoProgramming.xml")

        '*** Bezeichnungen Tastenfunktionen Form 218 ***
        myExportTableToXml.Invoke(218, "Key Functions (Form No. 218)", 0, 1, "EcrInfoKeyFunctions.xml")

        '*** Fehlermeldungen Form 310 ***
        myExportTableToXml.Invoke(310, "Info Error messages (Form No. 310)", 0, 1, "EcrInfoGeneralError.xml")

        '*** Fehlermeldungen Form 316 ***
        myExportTableToXml.Invoke(316, "Info Registration Error (Form No. 316)", 0, 2, "EcrInfoRegistrationError.xml")


    End Sub

    Private Sub MenuSQLiteQuery_Click(sender As Object, e As EventArgs) Handles MenuSQLiteQuery.Click

        ' Query window opens modally with a fixed title.
        Dim qfrm As New frmSQLiteQuery
        qfrm.Text = "SQLite Query"

        qfrm.ShowDialog()

    End Sub

    Private Sub MenuJournalWindow_Click(sender As Object, e As EventArgs) Handles MenuJournalWindow.Click

        For Each ChildForm As Form In Me.MdiChildren
            ' Tag "Main" marks journal windows; the first one found is activated.
            If ChildForm.Tag = "Main" Then
                ChildForm.Activate()
                Exit Sub
            End If
        Next

    End Sub

    Private Sub MenuOpenDocDirectory_Click(sender As Object, e As EventArgs) Handles MenuOpenDocDirectory.Click

        ' Explorer opens the Doc folder under the startup path.
        Dim myDocDir As String = Application.StartupPath & "\" & "Doc" & "\"

        Process.Start("explorer.exe", myDocDir)

    End Sub

    Private Sub frmMain_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop

        ' Drops go through the same license check as startup.
        Dim isValid As Boolean = CheckLicenseValid()

        If isValid = False Then Exit Sub

        Dim myData As String() = e.Data.GetData(DataFormats.FileDrop)

        ' Only the last dropped file is used.
        Dim myFilename As String = myData.Last
        Dim myFilenameLower As String = myFilename.ToLower

        ' Extensions are matched with Contains, so ".txt" anywhere in the name, e.g.
        ' "day.txt.old", counts as a journal. Journal types are tested before dump types.
        If myFilenameLower.Contains(".txt") Or myFilenameLower.Contains(".exp") Or myFilenameLower.Contains(".imp") Or myFilenameLower.Contains(".vcomexp") Then

            Dim myCliJournalForm As New frmJournal

            myCliJournalForm.MdiParent = Me
            myCliJournalForm.Tag = "Main"

            myCliJournalForm.ImportJnlFile(myFilename)

            myCliJournalForm.Show()

        Else

            ' Dump drops need the matching brand but, unlike the menu path, skip the version
            ' comparison. Unknown extensions are ignored.
            If myFilenameLower.Contains(".vpd") Or myFilenameLower.Contains(".vposdump") Then

                If m_VppBrand <> "Vectron" Then

                    MsgBox("Es wird versucht ein Vectron-Dump zu laden, aber es wird keine Vectron-VPP verwendet!", MsgBoxStyle.Exclamation)

                    Exit Sub

                End If

                'DumpVersion prüfen
                Dim mydumpVersion As New HeaderVersion(myFilename)

                OpenDumpFile(myFilename, mydumpVersion.InfoText)


            ElseIf myFilenameLower.Contains(".dpd") Or myFilenameLower.Contains(".dposdump") Then

                If m_VppBrand <> "Duratec" Then

                    MsgBox("Es wird versucht ein Duratec-Dump zu laden, aber es wird keine Duratec-VPP verwendet!", MsgBoxStyle.Exclamation)

                    Exit Sub
                End If

                'DumpVersion prüfen
                Dim mydumpVersion As New HeaderVersion(myFilename)

                OpenDumpFile(myFilename, mydumpVersion.InfoText)

            Else

                'Do nothing

            End If

        End If

    End Sub

    Private Sub frmMain_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter

        ' Only file drops get the Copy effect; other data keeps None, so DragDrop is not raised
        ' for them.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy

    End Sub

    Private Sub Test3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Test3ToolStripMenuItem.Click


    End Sub

    Private Sub ResetDisplaySettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetDisplaySettingsToolStripMenuItem.Click

        ' LoadSettings consumes this flag after the restart.
        My.Settings.frmMainResetDisplaySettings = True
        My.Settings.Save()
        Application.Restart()

    End Sub

    Private Sub MenuLicense_Click(sender As Object, e As EventArgs) Handles MenuLicense.Click


        Dim myFrmLicenseInfo As New frmLicenseInfo

        myFrmLicenseInfo.ShowDialog()

    End Sub

    Private Sub SearchForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SearchForUpdatesToolStripMenuItem.Click

        ' The license id is appended to the download page address, which opens in the default
        ' browser.
        Dim myPage As String = "https://software.example/download/jim/" & My.Settings.frmMainLicenseId

        System.Diagnostics.Process.Start(myPage)

    End Sub

    Private Sub MenuRegistration_Click(sender As Object, e As EventArgs) Handles MenuRegistration.Click

        ' Outlook interop: the mail is created in the Sent folder's item collection, filled with
        ' recipient, subject and an HTML body, then displayed non-modally for the user to complete
        ' and send.
        Dim app As Outlook.Application = New Outlook.Application()

        Dim [nameSpace] As Outlook.NameSpace = app.GetNamespace("MAPI")

        Dim sentbox As Outlook.MAPIFolder = [nameSpace].GetDefaultFolder(Outlook.OlDefaultFolders.olFolderSentMail)

        'Create Email
        EItem = sentbox.Items.Add(Outlook.OlItemType.olMailItem)

        'Fill Items from Variable
        EItem.To = "register@software.example"
        EItem.Subject = "Lizenzanforderung für JIM"


        Dim mailText As String = ""

        ' "<br>" separates lines because the body is set as HTML.
        mailText = mailText & "JIM-Version: " & Application.ProductVersion & "<br>"
        mailText = mailText & "JIM-Licsence key: " & My.Settings.frmMainLicenseId & "<br><br>"
        mailText = mailText & ">>> Bitte geben Sie hier noch Ihren Namen, Adresse und Telefonnummer an: <<<<br><br><br><br><br><br>"

        mailText = mailText & "Die abgesendeten Daten werden nur zum Zweck der Bearbeitung Ihres Anliegens verarbeitet." & "<br>" & "Weitere Informationen finden Sie in unserer Datenschutzerklärung." & "<br><br>"
        mailText = mailText & "Datenschutz: " & "<a href=https://software.example/datenschutz/>" & "https://software.example/datenschutz" & "</a>" & "<br>"
        mailText = mailText & "Impressum: " & "<a href=https://software.example/impressum/>" & "https://software.example/impressum" & "</a>" & "<br><br>"

        EItem.HTMLBody = "<span style='font-size:11.0pt;font-family:""Calibri"" '>" & mailText & "</span>"

        'Show Preview message
        EItem.Display(False)

    End Sub

    Private Sub TipsAndTricksToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TipsAndTricksToolStripMenuItem.Click

        ' Tips PDF from the Doc folder, opened through OpenDocument.
        Dim myDocument As String = Application.StartupPath & "\" & "Doc" & "\" & "Tips_and_tricks.pdf"

        OpenDocument(myDocument)

    End Sub

End Class
