<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.frmMainStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuWorksheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSQLiteQuery = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuChangeCurrentVPP = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuWindows = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTitleVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTitleHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCloseAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuJournalWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuProgramHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOpenDocDirectory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuLicense = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRegistration = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuInternal = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTest = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTest2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Test3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ResetDisplaySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOpenLanrabexFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuOpenVposDump = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuImportClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuJournalDocumentation = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipsAndTricksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.frmMainStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 535)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(874, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'frmMainStatusLabel1
        '
        Me.frmMainStatusLabel1.Name = "frmMainStatusLabel1"
        Me.frmMainStatusLabel1.Size = New System.Drawing.Size(119, 17)
        Me.frmMainStatusLabel1.Text = "frmMainStatusLabel1"
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuEdit, Me.MenuView, Me.ReportsToolStripMenuItem, Me.MenuTools, Me.MenuWindows, Me.MenuHelp, Me.MenuInternal})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.MenuWindows
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(874, 24)
        Me.MenuStrip.TabIndex = 3
        Me.MenuStrip.Text = "MenuStrip"
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOpen, Me.ToolStripSeparator2, Me.MenuImportClipboard, Me.ToolStripSeparator3, Me.MenuExit})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(37, 20)
        Me.MenuFile.Text = "File"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(234, 6)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(234, 6)
        '
        'MenuExit
        '
        Me.MenuExit.MergeIndex = 10
        Me.MenuExit.Name = "MenuExit"
        Me.MenuExit.Size = New System.Drawing.Size(237, 22)
        Me.MenuExit.Text = "Exit"
        '
        'MenuEdit
        '
        Me.MenuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuWorksheet, Me.ToolStripMenuItem6, Me.MenuSQLiteQuery})
        Me.MenuEdit.Name = "MenuEdit"
        Me.MenuEdit.Size = New System.Drawing.Size(39, 20)
        Me.MenuEdit.Text = "Edit"
        '
        'MenuWorksheet
        '
        Me.MenuWorksheet.Name = "MenuWorksheet"
        Me.MenuWorksheet.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.MenuWorksheet.Size = New System.Drawing.Size(204, 22)
        Me.MenuWorksheet.Text = "New Worksheet"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(201, 6)
        '
        'MenuSQLiteQuery
        '
        Me.MenuSQLiteQuery.Name = "MenuSQLiteQuery"
        Me.MenuSQLiteQuery.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.MenuSQLiteQuery.Size = New System.Drawing.Size(204, 22)
        Me.MenuSQLiteQuery.Text = "SQLite Query..."
        '
        'MenuView
        '
        Me.MenuView.Name = "MenuView"
        Me.MenuView.Size = New System.Drawing.Size(44, 20)
        Me.MenuView.Text = "View"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.ReportsToolStripMenuItem.Text = "Reports"
        '
        'MenuTools
        '
        Me.MenuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOptions, Me.ToolStripMenuItem2, Me.MenuChangeCurrentVPP})
        Me.MenuTools.Name = "MenuTools"
        Me.MenuTools.Size = New System.Drawing.Size(46, 20)
        Me.MenuTools.Text = "Tools"
        '
        'MenuOptions
        '
        Me.MenuOptions.Name = "MenuOptions"
        Me.MenuOptions.Size = New System.Drawing.Size(189, 22)
        Me.MenuOptions.Text = "Options..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(186, 6)
        '
        'MenuChangeCurrentVPP
        '
        Me.MenuChangeCurrentVPP.Name = "MenuChangeCurrentVPP"
        Me.MenuChangeCurrentVPP.Size = New System.Drawing.Size(189, 22)
        Me.MenuChangeCurrentVPP.Text = "Change current VPP..."
        '
        'MenuWindows
        '
        Me.MenuWindows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuCascade, Me.MenuTitleVertical, Me.MenuTitleHorizontal, Me.ToolStripMenuItem1, Me.MenuCloseAll, Me.ArrangeIconsToolStripMenuItem, Me.ToolStripMenuItem3, Me.MenuJournalWindow})
        Me.MenuWindows.Name = "MenuWindows"
        Me.MenuWindows.Size = New System.Drawing.Size(68, 20)
        Me.MenuWindows.Text = "Windows"
        '
        'MenuCascade
        '
        Me.MenuCascade.Name = "MenuCascade"
        Me.MenuCascade.Size = New System.Drawing.Size(199, 22)
        Me.MenuCascade.Text = "Cascade"
        '
        'MenuTitleVertical
        '
        Me.MenuTitleVertical.Name = "MenuTitleVertical"
        Me.MenuTitleVertical.Size = New System.Drawing.Size(199, 22)
        Me.MenuTitleVertical.Text = "Title Vertical"
        '
        'MenuTitleHorizontal
        '
        Me.MenuTitleHorizontal.Name = "MenuTitleHorizontal"
        Me.MenuTitleHorizontal.Size = New System.Drawing.Size(199, 22)
        Me.MenuTitleHorizontal.Text = "Title Horizontal"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(196, 6)
        '
        'MenuCloseAll
        '
        Me.MenuCloseAll.Name = "MenuCloseAll"
        Me.MenuCloseAll.Size = New System.Drawing.Size(199, 22)
        Me.MenuCloseAll.Text = "Close all"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "Arrange Icons"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(196, 6)
        '
        'MenuJournalWindow
        '
        Me.MenuJournalWindow.Name = "MenuJournalWindow"
        Me.MenuJournalWindow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.MenuJournalWindow.Size = New System.Drawing.Size(199, 22)
        Me.MenuJournalWindow.Text = "Journal Window"
        '
        'MenuHelp
        '
        Me.MenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuProgramHelp, Me.MenuJournalDocumentation, Me.MenuOpenDocDirectory, Me.TipsAndTricksToolStripMenuItem, Me.ToolStripMenuItem4, Me.MenuLicense, Me.MenuRegistration, Me.SearchForUpdatesToolStripMenuItem, Me.ToolStripSeparator8, Me.MenuAbout})
        Me.MenuHelp.Name = "MenuHelp"
        Me.MenuHelp.Size = New System.Drawing.Size(44, 20)
        Me.MenuHelp.Text = "Help"
        '
        'MenuProgramHelp
        '
        Me.MenuProgramHelp.Name = "MenuProgramHelp"
        Me.MenuProgramHelp.Size = New System.Drawing.Size(226, 22)
        Me.MenuProgramHelp.Text = "JIM Help..."
        Me.MenuProgramHelp.Visible = False
        '
        'MenuOpenDocDirectory
        '
        Me.MenuOpenDocDirectory.Name = "MenuOpenDocDirectory"
        Me.MenuOpenDocDirectory.Size = New System.Drawing.Size(226, 22)
        Me.MenuOpenDocDirectory.Text = "Open Doc Directory..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(223, 6)
        '
        'MenuLicense
        '
        Me.MenuLicense.Name = "MenuLicense"
        Me.MenuLicense.Size = New System.Drawing.Size(226, 22)
        Me.MenuLicense.Text = "License..."
        '
        'MenuRegistration
        '
        Me.MenuRegistration.Name = "MenuRegistration"
        Me.MenuRegistration.Size = New System.Drawing.Size(226, 22)
        Me.MenuRegistration.Text = "Registration..."
        '
        'SearchForUpdatesToolStripMenuItem
        '
        Me.SearchForUpdatesToolStripMenuItem.Name = "SearchForUpdatesToolStripMenuItem"
        Me.SearchForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.SearchForUpdatesToolStripMenuItem.Text = "Search for Updates..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(223, 6)
        '
        'MenuInternal
        '
        Me.MenuInternal.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTest, Me.MenuTest2, Me.ToolStripMenuItem5, Me.Test3ToolStripMenuItem})
        Me.MenuInternal.Name = "MenuInternal"
        Me.MenuInternal.Size = New System.Drawing.Size(59, 20)
        Me.MenuInternal.Text = "Internal"
        '
        'MenuTest
        '
        Me.MenuTest.Name = "MenuTest"
        Me.MenuTest.Size = New System.Drawing.Size(100, 22)
        Me.MenuTest.Text = "Test"
        '
        'MenuTest2
        '
        Me.MenuTest2.Name = "MenuTest2"
        Me.MenuTest2.Size = New System.Drawing.Size(100, 22)
        Me.MenuTest2.Text = "Test2"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(97, 6)
        '
        'Test3ToolStripMenuItem
        '
        Me.Test3ToolStripMenuItem.Name = "Test3ToolStripMenuItem"
        Me.Test3ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.Test3ToolStripMenuItem.Text = "Test3"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetDisplaySettingsToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(182, 26)
        '
        'ResetDisplaySettingsToolStripMenuItem
        '
        Me.ResetDisplaySettingsToolStripMenuItem.Name = "ResetDisplaySettingsToolStripMenuItem"
        Me.ResetDisplaySettingsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.ResetDisplaySettingsToolStripMenuItem.ShowShortcutKeys = False
        Me.ResetDisplaySettingsToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.ResetDisplaySettingsToolStripMenuItem.Text = "Reset Display Settings"
        '
        'MenuOpen
        '
        Me.MenuOpen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOpenLanrabexFile, Me.ToolStripSeparator1, Me.MenuOpenVposDump})
        Me.MenuOpen.Image = CType(resources.GetObject("MenuOpen.Image"), System.Drawing.Image)
        Me.MenuOpen.MergeIndex = 1
        Me.MenuOpen.Name = "MenuOpen"
        Me.MenuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.MenuOpen.Size = New System.Drawing.Size(237, 22)
        Me.MenuOpen.Text = "Open"
        '
        'MenuOpenLanrabexFile
        '
        Me.MenuOpenLanrabexFile.Name = "MenuOpenLanrabexFile"
        Me.MenuOpenLanrabexFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.MenuOpenLanrabexFile.Size = New System.Drawing.Size(248, 22)
        Me.MenuOpenLanrabexFile.Text = "Open Lanrabex-Export file..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(245, 6)
        '
        'MenuOpenVposDump
        '
        Me.MenuOpenVposDump.Name = "MenuOpenVposDump"
        Me.MenuOpenVposDump.Size = New System.Drawing.Size(248, 22)
        Me.MenuOpenVposDump.Text = "Open VPOS-Dump file..."
        '
        'MenuImportClipboard
        '
        Me.MenuImportClipboard.Image = CType(resources.GetObject("MenuImportClipboard.Image"), System.Drawing.Image)
        Me.MenuImportClipboard.MergeIndex = 2
        Me.MenuImportClipboard.Name = "MenuImportClipboard"
        Me.MenuImportClipboard.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.MenuImportClipboard.Size = New System.Drawing.Size(237, 22)
        Me.MenuImportClipboard.Text = "Import from Clipboard"
        '
        'MenuJournalDocumentation
        '
        Me.MenuJournalDocumentation.Image = My.Resources.document_16
        Me.MenuJournalDocumentation.Name = "MenuJournalDocumentation"
        Me.MenuJournalDocumentation.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MenuJournalDocumentation.Size = New System.Drawing.Size(226, 22)
        Me.MenuJournalDocumentation.Text = "Journal Documentation..."
        '
        'MenuAbout
        '
        Me.MenuAbout.Image = CType(resources.GetObject("MenuAbout.Image"), System.Drawing.Image)
        Me.MenuAbout.Name = "MenuAbout"
        Me.MenuAbout.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.MenuAbout.Size = New System.Drawing.Size(226, 22)
        Me.MenuAbout.Text = "About"
        '
        'TipsAndTricksToolStripMenuItem
        '
        Me.TipsAndTricksToolStripMenuItem.Name = "TipsAndTricksToolStripMenuItem"
        Me.TipsAndTricksToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.TipsAndTricksToolStripMenuItem.Text = "Tips and Tricks..."
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(874, 557)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "JIM"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents MenuStrip As MenuStrip
    Friend WithEvents MenuFile As ToolStripMenuItem
    Friend WithEvents MenuOpen As ToolStripMenuItem
    Friend WithEvents MenuOpenLanrabexFile As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents MenuOpenVposDump As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents MenuImportClipboard As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents MenuExit As ToolStripMenuItem
    Friend WithEvents MenuTools As ToolStripMenuItem
    Friend WithEvents MenuHelp As ToolStripMenuItem
    Friend WithEvents MenuAbout As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents MenuLicense As ToolStripMenuItem
    Friend WithEvents MenuInternal As ToolStripMenuItem
    Friend WithEvents MenuTest As ToolStripMenuItem
    Friend WithEvents MenuTest2 As ToolStripMenuItem
    Friend WithEvents MenuWindows As ToolStripMenuItem
    Friend WithEvents MenuCascade As ToolStripMenuItem
    Friend WithEvents MenuTitleVertical As ToolStripMenuItem
    Friend WithEvents MenuTitleHorizontal As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents MenuCloseAll As ToolStripMenuItem
    Friend WithEvents MenuEdit As ToolStripMenuItem
    Friend WithEvents MenuView As ToolStripMenuItem
    Friend WithEvents frmMainStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ArrangeIconsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuOptions As ToolStripMenuItem
    Friend WithEvents MenuJournalDocumentation As ToolStripMenuItem
    Friend WithEvents MenuProgramHelp As ToolStripMenuItem
    Friend WithEvents MenuRegistration As ToolStripMenuItem
    Friend WithEvents MenuWorksheet As ToolStripMenuItem
    Friend WithEvents MenuChangeCurrentVPP As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents ReportsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuSQLiteQuery As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents MenuJournalWindow As ToolStripMenuItem
    Friend WithEvents MenuOpenDocDirectory As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents Test3ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ResetDisplaySettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchForUpdatesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripSeparator
    Friend WithEvents TipsAndTricksToolStripMenuItem As ToolStripMenuItem
End Class
