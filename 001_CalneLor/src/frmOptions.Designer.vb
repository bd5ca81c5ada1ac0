<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLoadOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSaveOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.optGeneral = New System.Windows.Forms.TabPage()
        Me.chkIndexFileForComplexSearch = New System.Windows.Forms.CheckBox()
        Me.chkCreateSqLiteDb = New System.Windows.Forms.CheckBox()
        Me.lblDefaultCellStyleFormat = New System.Windows.Forms.Label()
        Me.txtDefaultCellStyleFormat = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkCreateHeaderInExportFile = New System.Windows.Forms.CheckBox()
        Me.chkVppGetUniformatData = New System.Windows.Forms.CheckBox()
        Me.txtVppLanguageId = New System.Windows.Forms.TextBox()
        Me.txtVppHardwareType = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtVppSize = New System.Windows.Forms.TextBox()
        Me.lblVppHardwareType = New System.Windows.Forms.Label()
        Me.lblVppLanguageId = New System.Windows.Forms.Label()
        Me.btnDefaultGeneral = New System.Windows.Forms.Button()
        Me.optFileLocations = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnViews = New System.Windows.Forms.Button()
        Me.txtViews = New System.Windows.Forms.TextBox()
        Me.lblUserDefined = New System.Windows.Forms.Label()
        Me.btnUserDefined = New System.Windows.Forms.Button()
        Me.txtUserDefined = New System.Windows.Forms.TextBox()
        Me.btnDefaultFileLocations = New System.Windows.Forms.Button()
        Me.lblDoc = New System.Windows.Forms.Label()
        Me.btnDoc = New System.Windows.Forms.Button()
        Me.txtDoc = New System.Windows.Forms.TextBox()
        Me.btnVpp = New System.Windows.Forms.Button()
        Me.lblVpp = New System.Windows.Forms.Label()
        Me.txtVpp = New System.Windows.Forms.TextBox()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.btnFilter = New System.Windows.Forms.Button()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.lblJournal = New System.Windows.Forms.Label()
        Me.btnJournal = New System.Windows.Forms.Button()
        Me.txtJournal = New System.Windows.Forms.TextBox()
        Me.optView = New System.Windows.Forms.TabPage()
        Me.chkAutoMarkInColor = New System.Windows.Forms.CheckBox()
        Me.chkUseCustomColors = New System.Windows.Forms.CheckBox()
        Me.btnRowColors = New System.Windows.Forms.Button()
        Me.chkSaveColumnsProperties = New System.Windows.Forms.CheckBox()
        Me.btnResetColumnsProperties = New System.Windows.Forms.Button()
        Me.chkDefPosOfModalWin = New System.Windows.Forms.CheckBox()
        Me.chkOpenCldWinMax = New System.Windows.Forms.CheckBox()
        Me.btnVisibleColumnsInvert = New System.Windows.Forms.Button()
        Me.btnVisibleColumnsUnselectAll = New System.Windows.Forms.Button()
        Me.btnVisibleColumnsSelectAll = New System.Windows.Forms.Button()
        Me.lblVisibleColumns = New System.Windows.Forms.Label()
        Me.chkBoxVisibleColumns = New System.Windows.Forms.CheckedListBox()
        Me.optViewNewWindow = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonPleaseAskFor = New System.Windows.Forms.RadioButton()
        Me.RadioButtonMdiChild = New System.Windows.Forms.RadioButton()
        Me.RadioButtonNormalWindow = New System.Windows.Forms.RadioButton()
        Me.optUserDefinedColumn = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtUserDefinedColumnInfoText = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dropDownListUserDefinedColumnValue = New System.Windows.Forms.ComboBox()
        Me.txtUserDefinedColumnField = New System.Windows.Forms.TextBox()
        Me.txtUserDefinedColumnRecord = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.optInternals = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkPlayElevatorMusic = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chkShowColorTime = New System.Windows.Forms.CheckBox()
        Me.txtSoundFile = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.optGeneral.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.optFileLocations.SuspendLayout()
        Me.optView.SuspendLayout()
        Me.optViewNewWindow.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.optUserDefinedColumn.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.optInternals.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(589, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuLoadOptions, Me.ToolStripMenuItem1, Me.MenuSaveOptions})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(37, 20)
        Me.MenuFile.Text = "File"
        '
        'MenuLoadOptions
        '
        Me.MenuLoadOptions.Name = "MenuLoadOptions"
        Me.MenuLoadOptions.Size = New System.Drawing.Size(154, 22)
        Me.MenuLoadOptions.Text = "Load Options..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(151, 6)
        '
        'MenuSaveOptions
        '
        Me.MenuSaveOptions.Name = "MenuSaveOptions"
        Me.MenuSaveOptions.Size = New System.Drawing.Size(154, 22)
        Me.MenuSaveOptions.Text = "Save Options..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 348)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(589, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.optGeneral)
        Me.TabControl1.Controls.Add(Me.optFileLocations)
        Me.TabControl1.Controls.Add(Me.optView)
        Me.TabControl1.Controls.Add(Me.optViewNewWindow)
        Me.TabControl1.Controls.Add(Me.optUserDefinedColumn)
        Me.TabControl1.Controls.Add(Me.optInternals)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(589, 324)
        Me.TabControl1.TabIndex = 1
        '
        'optGeneral
        '
        Me.optGeneral.Controls.Add(Me.chkIndexFileForComplexSearch)
        Me.optGeneral.Controls.Add(Me.chkCreateSqLiteDb)
        Me.optGeneral.Controls.Add(Me.lblDefaultCellStyleFormat)
        Me.optGeneral.Controls.Add(Me.txtDefaultCellStyleFormat)
        Me.optGeneral.Controls.Add(Me.GroupBox1)
        Me.optGeneral.Controls.Add(Me.btnDefaultGeneral)
        Me.optGeneral.Location = New System.Drawing.Point(4, 22)
        Me.optGeneral.Name = "optGeneral"
        Me.optGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.optGeneral.Size = New System.Drawing.Size(581, 298)
        Me.optGeneral.TabIndex = 0
        Me.optGeneral.Text = "General"
        Me.optGeneral.UseVisualStyleBackColor = True
        '
        'chkIndexFileForComplexSearch
        '
        Me.chkIndexFileForComplexSearch.AutoSize = True
        Me.chkIndexFileForComplexSearch.Location = New System.Drawing.Point(210, 220)
        Me.chkIndexFileForComplexSearch.Name = "chkIndexFileForComplexSearch"
        Me.chkIndexFileForComplexSearch.Size = New System.Drawing.Size(230, 17)
        Me.chkIndexFileForComplexSearch.TabIndex = 22
        Me.chkIndexFileForComplexSearch.Text = "Index file when opening for complex search"
        Me.chkIndexFileForComplexSearch.UseVisualStyleBackColor = True
        '
        'chkCreateSqLiteDb
        '
        Me.chkCreateSqLiteDb.AutoSize = True
        Me.chkCreateSqLiteDb.Location = New System.Drawing.Point(210, 197)
        Me.chkCreateSqLiteDb.Name = "chkCreateSqLiteDb"
        Me.chkCreateSqLiteDb.Size = New System.Drawing.Size(141, 17)
        Me.chkCreateSqLiteDb.TabIndex = 21
        Me.chkCreateSqLiteDb.Text = "Create SQLite Database"
        Me.chkCreateSqLiteDb.UseVisualStyleBackColor = True
        '
        'lblDefaultCellStyleFormat
        '
        Me.lblDefaultCellStyleFormat.AutoSize = True
        Me.lblDefaultCellStyleFormat.Location = New System.Drawing.Point(14, 181)
        Me.lblDefaultCellStyleFormat.Name = "lblDefaultCellStyleFormat"
        Me.lblDefaultCellStyleFormat.Size = New System.Drawing.Size(93, 13)
        Me.lblDefaultCellStyleFormat.TabIndex = 21
        Me.lblDefaultCellStyleFormat.Text = "Data/Time Format"
        '
        'txtDefaultCellStyleFormat
        '
        Me.txtDefaultCellStyleFormat.Location = New System.Drawing.Point(17, 197)
        Me.txtDefaultCellStyleFormat.Name = "txtDefaultCellStyleFormat"
        Me.txtDefaultCellStyleFormat.Size = New System.Drawing.Size(132, 20)
        Me.txtDefaultCellStyleFormat.TabIndex = 20
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkCreateHeaderInExportFile)
        Me.GroupBox1.Controls.Add(Me.chkVppGetUniformatData)
        Me.GroupBox1.Controls.Add(Me.txtVppLanguageId)
        Me.GroupBox1.Controls.Add(Me.txtVppHardwareType)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtVppSize)
        Me.GroupBox1.Controls.Add(Me.lblVppHardwareType)
        Me.GroupBox1.Controls.Add(Me.lblVppLanguageId)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(565, 127)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "VPP Init.-Parameter"
        '
        'chkCreateHeaderInExportFile
        '
        Me.chkCreateHeaderInExportFile.AutoSize = True
        Me.chkCreateHeaderInExportFile.Location = New System.Drawing.Point(9, 95)
        Me.chkCreateHeaderInExportFile.Name = "chkCreateHeaderInExportFile"
        Me.chkCreateHeaderInExportFile.Size = New System.Drawing.Size(158, 17)
        Me.chkCreateHeaderInExportFile.TabIndex = 15
        Me.chkCreateHeaderInExportFile.Text = "Create Header in Export File"
        Me.chkCreateHeaderInExportFile.UseVisualStyleBackColor = True
        '
        'chkVppGetUniformatData
        '
        Me.chkVppGetUniformatData.AutoSize = True
        Me.chkVppGetUniformatData.Location = New System.Drawing.Point(9, 72)
        Me.chkVppGetUniformatData.Name = "chkVppGetUniformatData"
        Me.chkVppGetUniformatData.Size = New System.Drawing.Size(205, 17)
        Me.chkVppGetUniformatData.TabIndex = 14
        Me.chkVppGetUniformatData.Text = "Read VPOS-Table: GetUniformatData"
        Me.chkVppGetUniformatData.UseVisualStyleBackColor = True
        '
        'txtVppLanguageId
        '
        Me.txtVppLanguageId.Location = New System.Drawing.Point(272, 36)
        Me.txtVppLanguageId.Name = "txtVppLanguageId"
        Me.txtVppLanguageId.Size = New System.Drawing.Size(90, 20)
        Me.txtVppLanguageId.TabIndex = 12
        '
        'txtVppHardwareType
        '
        Me.txtVppHardwareType.Location = New System.Drawing.Point(89, 36)
        Me.txtVppHardwareType.Name = "txtVppHardwareType"
        Me.txtVppHardwareType.Size = New System.Drawing.Size(90, 20)
        Me.txtVppHardwareType.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(388, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Size (MB)"
        '
        'txtVppSize
        '
        Me.txtVppSize.Location = New System.Drawing.Point(446, 36)
        Me.txtVppSize.Name = "txtVppSize"
        Me.txtVppSize.Size = New System.Drawing.Size(90, 20)
        Me.txtVppSize.TabIndex = 13
        '
        'lblVppHardwareType
        '
        Me.lblVppHardwareType.AutoSize = True
        Me.lblVppHardwareType.Location = New System.Drawing.Point(6, 39)
        Me.lblVppHardwareType.Name = "lblVppHardwareType"
        Me.lblVppHardwareType.Size = New System.Drawing.Size(77, 13)
        Me.lblVppHardwareType.TabIndex = 41
        Me.lblVppHardwareType.Text = "HardwareType"
        '
        'lblVppLanguageId
        '
        Me.lblVppLanguageId.AutoSize = True
        Me.lblVppLanguageId.Location = New System.Drawing.Point(199, 39)
        Me.lblVppLanguageId.Name = "lblVppLanguageId"
        Me.lblVppLanguageId.Size = New System.Drawing.Size(67, 13)
        Me.lblVppLanguageId.TabIndex = 39
        Me.lblVppLanguageId.Text = "Language Id"
        '
        'btnDefaultGeneral
        '
        Me.btnDefaultGeneral.Location = New System.Drawing.Point(483, 267)
        Me.btnDefaultGeneral.Name = "btnDefaultGeneral"
        Me.btnDefaultGeneral.Size = New System.Drawing.Size(90, 25)
        Me.btnDefaultGeneral.TabIndex = 23
        Me.btnDefaultGeneral.Text = "Default"
        Me.btnDefaultGeneral.UseVisualStyleBackColor = True
        '
        'optFileLocations
        '
        Me.optFileLocations.Controls.Add(Me.Label6)
        Me.optFileLocations.Controls.Add(Me.btnViews)
        Me.optFileLocations.Controls.Add(Me.txtViews)
        Me.optFileLocations.Controls.Add(Me.lblUserDefined)
        Me.optFileLocations.Controls.Add(Me.btnUserDefined)
        Me.optFileLocations.Controls.Add(Me.txtUserDefined)
        Me.optFileLocations.Controls.Add(Me.btnDefaultFileLocations)
        Me.optFileLocations.Controls.Add(Me.lblDoc)
        Me.optFileLocations.Controls.Add(Me.btnDoc)
        Me.optFileLocations.Controls.Add(Me.txtDoc)
        Me.optFileLocations.Controls.Add(Me.btnVpp)
        Me.optFileLocations.Controls.Add(Me.lblVpp)
        Me.optFileLocations.Controls.Add(Me.txtVpp)
        Me.optFileLocations.Controls.Add(Me.lblFilter)
        Me.optFileLocations.Controls.Add(Me.btnFilter)
        Me.optFileLocations.Controls.Add(Me.txtFilter)
        Me.optFileLocations.Controls.Add(Me.lblJournal)
        Me.optFileLocations.Controls.Add(Me.btnJournal)
        Me.optFileLocations.Controls.Add(Me.txtJournal)
        Me.optFileLocations.Location = New System.Drawing.Point(4, 22)
        Me.optFileLocations.Name = "optFileLocations"
        Me.optFileLocations.Padding = New System.Windows.Forms.Padding(3)
        Me.optFileLocations.Size = New System.Drawing.Size(581, 298)
        Me.optFileLocations.TabIndex = 1
        Me.optFileLocations.Text = "File Locations"
        Me.optFileLocations.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "Views"
        '
        'btnViews
        '
        Me.btnViews.Location = New System.Drawing.Point(525, 92)
        Me.btnViews.Name = "btnViews"
        Me.btnViews.Size = New System.Drawing.Size(30, 20)
        Me.btnViews.TabIndex = 26
        Me.btnViews.Text = "..."
        Me.btnViews.UseVisualStyleBackColor = True
        '
        'txtViews
        '
        Me.txtViews.Location = New System.Drawing.Point(142, 93)
        Me.txtViews.Name = "txtViews"
        Me.txtViews.Size = New System.Drawing.Size(368, 20)
        Me.txtViews.TabIndex = 25
        '
        'lblUserDefined
        '
        Me.lblUserDefined.AutoSize = True
        Me.lblUserDefined.Location = New System.Drawing.Point(9, 208)
        Me.lblUserDefined.Name = "lblUserDefined"
        Me.lblUserDefined.Size = New System.Drawing.Size(67, 13)
        Me.lblUserDefined.TabIndex = 30
        Me.lblUserDefined.Text = "User defined"
        '
        'btnUserDefined
        '
        Me.btnUserDefined.Location = New System.Drawing.Point(525, 200)
        Me.btnUserDefined.Name = "btnUserDefined"
        Me.btnUserDefined.Size = New System.Drawing.Size(30, 20)
        Me.btnUserDefined.TabIndex = 32
        Me.btnUserDefined.Text = "..."
        Me.btnUserDefined.UseVisualStyleBackColor = True
        '
        'txtUserDefined
        '
        Me.txtUserDefined.Location = New System.Drawing.Point(142, 201)
        Me.txtUserDefined.Name = "txtUserDefined"
        Me.txtUserDefined.Size = New System.Drawing.Size(368, 20)
        Me.txtUserDefined.TabIndex = 31
        '
        'btnDefaultFileLocations
        '
        Me.btnDefaultFileLocations.Location = New System.Drawing.Point(483, 267)
        Me.btnDefaultFileLocations.Name = "btnDefaultFileLocations"
        Me.btnDefaultFileLocations.Size = New System.Drawing.Size(90, 25)
        Me.btnDefaultFileLocations.TabIndex = 99
        Me.btnDefaultFileLocations.Text = "Default"
        Me.btnDefaultFileLocations.UseVisualStyleBackColor = True
        '
        'lblDoc
        '
        Me.lblDoc.AutoSize = True
        Me.lblDoc.Location = New System.Drawing.Point(9, 172)
        Me.lblDoc.Name = "lblDoc"
        Me.lblDoc.Size = New System.Drawing.Size(79, 13)
        Me.lblDoc.TabIndex = 13
        Me.lblDoc.Text = "Documentation"
        '
        'btnDoc
        '
        Me.btnDoc.Location = New System.Drawing.Point(525, 164)
        Me.btnDoc.Name = "btnDoc"
        Me.btnDoc.Size = New System.Drawing.Size(30, 20)
        Me.btnDoc.TabIndex = 30
        Me.btnDoc.Text = "..."
        Me.btnDoc.UseVisualStyleBackColor = True
        '
        'txtDoc
        '
        Me.txtDoc.Location = New System.Drawing.Point(142, 165)
        Me.txtDoc.Name = "txtDoc"
        Me.txtDoc.Size = New System.Drawing.Size(368, 20)
        Me.txtDoc.TabIndex = 29
        '
        'btnVpp
        '
        Me.btnVpp.Location = New System.Drawing.Point(525, 128)
        Me.btnVpp.Name = "btnVpp"
        Me.btnVpp.Size = New System.Drawing.Size(30, 20)
        Me.btnVpp.TabIndex = 28
        Me.btnVpp.Text = "..."
        Me.btnVpp.UseVisualStyleBackColor = True
        '
        'lblVpp
        '
        Me.lblVpp.AutoSize = True
        Me.lblVpp.Location = New System.Drawing.Point(8, 136)
        Me.lblVpp.Name = "lblVpp"
        Me.lblVpp.Size = New System.Drawing.Size(28, 13)
        Me.lblVpp.TabIndex = 9
        Me.lblVpp.Text = "VPP"
        '
        'txtVpp
        '
        Me.txtVpp.Location = New System.Drawing.Point(142, 129)
        Me.txtVpp.Name = "txtVpp"
        Me.txtVpp.Size = New System.Drawing.Size(368, 20)
        Me.txtVpp.TabIndex = 27
        '
        'lblFilter
        '
        Me.lblFilter.AutoSize = True
        Me.lblFilter.Location = New System.Drawing.Point(9, 63)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(29, 13)
        Me.lblFilter.TabIndex = 7
        Me.lblFilter.Text = "Filter"
        '
        'btnFilter
        '
        Me.btnFilter.Location = New System.Drawing.Point(525, 56)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(30, 20)
        Me.btnFilter.TabIndex = 24
        Me.btnFilter.Text = "..."
        Me.btnFilter.UseVisualStyleBackColor = True
        '
        'txtFilter
        '
        Me.txtFilter.Location = New System.Drawing.Point(142, 57)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(368, 20)
        Me.txtFilter.TabIndex = 23
        '
        'lblJournal
        '
        Me.lblJournal.AutoSize = True
        Me.lblJournal.Location = New System.Drawing.Point(8, 24)
        Me.lblJournal.Name = "lblJournal"
        Me.lblJournal.Size = New System.Drawing.Size(41, 13)
        Me.lblJournal.TabIndex = 4
        Me.lblJournal.Text = "Journal"
        '
        'btnJournal
        '
        Me.btnJournal.Location = New System.Drawing.Point(525, 21)
        Me.btnJournal.Name = "btnJournal"
        Me.btnJournal.Size = New System.Drawing.Size(30, 20)
        Me.btnJournal.TabIndex = 22
        Me.btnJournal.Text = "..."
        Me.btnJournal.UseVisualStyleBackColor = True
        '
        'txtJournal
        '
        Me.txtJournal.Location = New System.Drawing.Point(142, 21)
        Me.txtJournal.Name = "txtJournal"
        Me.txtJournal.Size = New System.Drawing.Size(368, 20)
        Me.txtJournal.TabIndex = 21
        '
        'optView
        '
        Me.optView.Controls.Add(Me.chkAutoMarkInColor)
        Me.optView.Controls.Add(Me.chkUseCustomColors)
        Me.optView.Controls.Add(Me.btnRowColors)
        Me.optView.Controls.Add(Me.chkSaveColumnsProperties)
        Me.optView.Controls.Add(Me.btnResetColumnsProperties)
        Me.optView.Controls.Add(Me.chkDefPosOfModalWin)
        Me.optView.Controls.Add(Me.chkOpenCldWinMax)
        Me.optView.Controls.Add(Me.btnVisibleColumnsInvert)
        Me.optView.Controls.Add(Me.btnVisibleColumnsUnselectAll)
        Me.optView.Controls.Add(Me.btnVisibleColumnsSelectAll)
        Me.optView.Controls.Add(Me.lblVisibleColumns)
        Me.optView.Controls.Add(Me.chkBoxVisibleColumns)
        Me.optView.Location = New System.Drawing.Point(4, 22)
        Me.optView.Name = "optView"
        Me.optView.Size = New System.Drawing.Size(581, 298)
        Me.optView.TabIndex = 2
        Me.optView.Text = "View"
        Me.optView.UseVisualStyleBackColor = True
        '
        'chkAutoMarkInColor
        '
        Me.chkAutoMarkInColor.AutoSize = True
        Me.chkAutoMarkInColor.Location = New System.Drawing.Point(416, 199)
        Me.chkAutoMarkInColor.Name = "chkAutoMarkInColor"
        Me.chkAutoMarkInColor.Size = New System.Drawing.Size(151, 17)
        Me.chkAutoMarkInColor.TabIndex = 11
        Me.chkAutoMarkInColor.Text = "Automatically mark in color"
        Me.chkAutoMarkInColor.UseVisualStyleBackColor = True
        '
        'chkUseCustomColors
        '
        Me.chkUseCustomColors.AutoSize = True
        Me.chkUseCustomColors.Location = New System.Drawing.Point(416, 176)
        Me.chkUseCustomColors.Name = "chkUseCustomColors"
        Me.chkUseCustomColors.Size = New System.Drawing.Size(115, 17)
        Me.chkUseCustomColors.TabIndex = 10
        Me.chkUseCustomColors.Text = "Use Custom Colors"
        Me.chkUseCustomColors.UseVisualStyleBackColor = True
        '
        'btnRowColors
        '
        Me.btnRowColors.Location = New System.Drawing.Point(416, 136)
        Me.btnRowColors.Name = "btnRowColors"
        Me.btnRowColors.Size = New System.Drawing.Size(135, 24)
        Me.btnRowColors.TabIndex = 9
        Me.btnRowColors.Text = "Row Colors..."
        Me.btnRowColors.UseVisualStyleBackColor = True
        '
        'chkSaveColumnsProperties
        '
        Me.chkSaveColumnsProperties.AutoSize = True
        Me.chkSaveColumnsProperties.Location = New System.Drawing.Point(400, 81)
        Me.chkSaveColumnsProperties.Name = "chkSaveColumnsProperties"
        Me.chkSaveColumnsProperties.Size = New System.Drawing.Size(144, 17)
        Me.chkSaveColumnsProperties.TabIndex = 8
        Me.chkSaveColumnsProperties.Text = "Save Columns Properties"
        Me.chkSaveColumnsProperties.UseVisualStyleBackColor = True
        '
        'btnResetColumnsProperties
        '
        Me.btnResetColumnsProperties.Location = New System.Drawing.Point(400, 42)
        Me.btnResetColumnsProperties.Name = "btnResetColumnsProperties"
        Me.btnResetColumnsProperties.Size = New System.Drawing.Size(151, 24)
        Me.btnResetColumnsProperties.TabIndex = 7
        Me.btnResetColumnsProperties.Text = "Reset Columns Properties"
        Me.btnResetColumnsProperties.UseVisualStyleBackColor = True
        '
        'chkDefPosOfModalWin
        '
        Me.chkDefPosOfModalWin.AutoSize = True
        Me.chkDefPosOfModalWin.Location = New System.Drawing.Point(361, 269)
        Me.chkDefPosOfModalWin.Name = "chkDefPosOfModalWin"
        Me.chkDefPosOfModalWin.Size = New System.Drawing.Size(212, 17)
        Me.chkDefPosOfModalWin.TabIndex = 6
        Me.chkDefPosOfModalWin.Text = "Save default position of modal windows"
        Me.chkDefPosOfModalWin.UseVisualStyleBackColor = True
        '
        'chkOpenCldWinMax
        '
        Me.chkOpenCldWinMax.AutoSize = True
        Me.chkOpenCldWinMax.Location = New System.Drawing.Point(361, 246)
        Me.chkOpenCldWinMax.Name = "chkOpenCldWinMax"
        Me.chkOpenCldWinMax.Size = New System.Drawing.Size(172, 17)
        Me.chkOpenCldWinMax.TabIndex = 5
        Me.chkOpenCldWinMax.Text = "Open child windows maximized"
        Me.chkOpenCldWinMax.UseVisualStyleBackColor = True
        '
        'btnVisibleColumnsInvert
        '
        Me.btnVisibleColumnsInvert.Location = New System.Drawing.Point(229, 104)
        Me.btnVisibleColumnsInvert.Name = "btnVisibleColumnsInvert"
        Me.btnVisibleColumnsInvert.Size = New System.Drawing.Size(90, 25)
        Me.btnVisibleColumnsInvert.TabIndex = 4
        Me.btnVisibleColumnsInvert.Text = "Invert"
        Me.btnVisibleColumnsInvert.UseVisualStyleBackColor = True
        '
        'btnVisibleColumnsUnselectAll
        '
        Me.btnVisibleColumnsUnselectAll.Location = New System.Drawing.Point(229, 73)
        Me.btnVisibleColumnsUnselectAll.Name = "btnVisibleColumnsUnselectAll"
        Me.btnVisibleColumnsUnselectAll.Size = New System.Drawing.Size(90, 25)
        Me.btnVisibleColumnsUnselectAll.TabIndex = 3
        Me.btnVisibleColumnsUnselectAll.Text = "Unselect All"
        Me.btnVisibleColumnsUnselectAll.UseVisualStyleBackColor = True
        '
        'btnVisibleColumnsSelectAll
        '
        Me.btnVisibleColumnsSelectAll.Location = New System.Drawing.Point(229, 42)
        Me.btnVisibleColumnsSelectAll.Name = "btnVisibleColumnsSelectAll"
        Me.btnVisibleColumnsSelectAll.Size = New System.Drawing.Size(90, 25)
        Me.btnVisibleColumnsSelectAll.TabIndex = 2
        Me.btnVisibleColumnsSelectAll.Text = "Select All"
        Me.btnVisibleColumnsSelectAll.UseVisualStyleBackColor = True
        '
        'lblVisibleColumns
        '
        Me.lblVisibleColumns.AutoSize = True
        Me.lblVisibleColumns.Location = New System.Drawing.Point(8, 26)
        Me.lblVisibleColumns.Name = "lblVisibleColumns"
        Me.lblVisibleColumns.Size = New System.Drawing.Size(80, 13)
        Me.lblVisibleColumns.TabIndex = 1
        Me.lblVisibleColumns.Text = "Visible Columns"
        '
        'chkBoxVisibleColumns
        '
        Me.chkBoxVisibleColumns.FormattingEnabled = True
        Me.chkBoxVisibleColumns.Location = New System.Drawing.Point(8, 42)
        Me.chkBoxVisibleColumns.Name = "chkBoxVisibleColumns"
        Me.chkBoxVisibleColumns.Size = New System.Drawing.Size(215, 244)
        Me.chkBoxVisibleColumns.TabIndex = 0
        '
        'optViewNewWindow
        '
        Me.optViewNewWindow.Controls.Add(Me.GroupBox2)
        Me.optViewNewWindow.Location = New System.Drawing.Point(4, 22)
        Me.optViewNewWindow.Name = "optViewNewWindow"
        Me.optViewNewWindow.Size = New System.Drawing.Size(581, 298)
        Me.optViewNewWindow.TabIndex = 3
        Me.optViewNewWindow.Text = "New Jornal Window"
        Me.optViewNewWindow.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButtonPleaseAskFor)
        Me.GroupBox2.Controls.Add(Me.RadioButtonMdiChild)
        Me.GroupBox2.Controls.Add(Me.RadioButtonNormalWindow)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(256, 121)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Open new Journal Window as"
        '
        'RadioButtonPleaseAskFor
        '
        Me.RadioButtonPleaseAskFor.AutoSize = True
        Me.RadioButtonPleaseAskFor.Location = New System.Drawing.Point(26, 79)
        Me.RadioButtonPleaseAskFor.Name = "RadioButtonPleaseAskFor"
        Me.RadioButtonPleaseAskFor.Size = New System.Drawing.Size(92, 17)
        Me.RadioButtonPleaseAskFor.TabIndex = 2
        Me.RadioButtonPleaseAskFor.TabStop = True
        Me.RadioButtonPleaseAskFor.Text = "Please ask for"
        Me.RadioButtonPleaseAskFor.UseVisualStyleBackColor = True
        '
        'RadioButtonMdiChild
        '
        Me.RadioButtonMdiChild.AutoSize = True
        Me.RadioButtonMdiChild.Location = New System.Drawing.Point(26, 56)
        Me.RadioButtonMdiChild.Name = "RadioButtonMdiChild"
        Me.RadioButtonMdiChild.Size = New System.Drawing.Size(68, 17)
        Me.RadioButtonMdiChild.TabIndex = 1
        Me.RadioButtonMdiChild.TabStop = True
        Me.RadioButtonMdiChild.Text = "Mdi Child"
        Me.RadioButtonMdiChild.UseVisualStyleBackColor = True
        '
        'RadioButtonNormalWindow
        '
        Me.RadioButtonNormalWindow.AutoSize = True
        Me.RadioButtonNormalWindow.Location = New System.Drawing.Point(26, 33)
        Me.RadioButtonNormalWindow.Name = "RadioButtonNormalWindow"
        Me.RadioButtonNormalWindow.Size = New System.Drawing.Size(100, 17)
        Me.RadioButtonNormalWindow.TabIndex = 0
        Me.RadioButtonNormalWindow.TabStop = True
        Me.RadioButtonNormalWindow.Text = "Normal Window"
        Me.RadioButtonNormalWindow.UseVisualStyleBackColor = True
        '
        'optUserDefinedColumn
        '
        Me.optUserDefinedColumn.Controls.Add(Me.GroupBox3)
        Me.optUserDefinedColumn.Location = New System.Drawing.Point(4, 22)
        Me.optUserDefinedColumn.Name = "optUserDefinedColumn"
        Me.optUserDefinedColumn.Size = New System.Drawing.Size(581, 298)
        Me.optUserDefinedColumn.TabIndex = 4
        Me.optUserDefinedColumn.Text = "User defined column"
        Me.optUserDefinedColumn.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtUserDefinedColumnInfoText)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.dropDownListUserDefinedColumnValue)
        Me.GroupBox3.Controls.Add(Me.txtUserDefinedColumnField)
        Me.GroupBox3.Controls.Add(Me.txtUserDefinedColumnRecord)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(228, 256)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "User defined column"
        '
        'txtUserDefinedColumnInfoText
        '
        Me.txtUserDefinedColumnInfoText.Location = New System.Drawing.Point(9, 214)
        Me.txtUserDefinedColumnInfoText.Name = "txtUserDefinedColumnInfoText"
        Me.txtUserDefinedColumnInfoText.Size = New System.Drawing.Size(152, 20)
        Me.txtUserDefinedColumnInfoText.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 198)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Infotext"
        '
        'dropDownListUserDefinedColumnValue
        '
        Me.dropDownListUserDefinedColumnValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dropDownListUserDefinedColumnValue.FormattingEnabled = True
        Me.dropDownListUserDefinedColumnValue.Location = New System.Drawing.Point(6, 153)
        Me.dropDownListUserDefinedColumnValue.Name = "dropDownListUserDefinedColumnValue"
        Me.dropDownListUserDefinedColumnValue.Size = New System.Drawing.Size(152, 21)
        Me.dropDownListUserDefinedColumnValue.TabIndex = 5
        '
        'txtUserDefinedColumnField
        '
        Me.txtUserDefinedColumnField.Location = New System.Drawing.Point(6, 98)
        Me.txtUserDefinedColumnField.Name = "txtUserDefinedColumnField"
        Me.txtUserDefinedColumnField.Size = New System.Drawing.Size(152, 20)
        Me.txtUserDefinedColumnField.TabIndex = 4
        '
        'txtUserDefinedColumnRecord
        '
        Me.txtUserDefinedColumnRecord.Location = New System.Drawing.Point(6, 46)
        Me.txtUserDefinedColumnRecord.Name = "txtUserDefinedColumnRecord"
        Me.txtUserDefinedColumnRecord.Size = New System.Drawing.Size(152, 20)
        Me.txtUserDefinedColumnRecord.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Value"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Field"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Record"
        '
        'optInternals
        '
        Me.optInternals.Controls.Add(Me.GroupBox5)
        Me.optInternals.Controls.Add(Me.PictureBox1)
        Me.optInternals.Controls.Add(Me.GroupBox4)
        Me.optInternals.Location = New System.Drawing.Point(4, 22)
        Me.optInternals.Name = "optInternals"
        Me.optInternals.Size = New System.Drawing.Size(581, 298)
        Me.optInternals.TabIndex = 5
        Me.optInternals.Text = "Internals"
        Me.optInternals.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.txtSoundFile)
        Me.GroupBox5.Controls.Add(Me.chkPlayElevatorMusic)
        Me.GroupBox5.Location = New System.Drawing.Point(314, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(259, 117)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Sound"
        Me.GroupBox5.Visible = False
        '
        'chkPlayElevatorMusic
        '
        Me.chkPlayElevatorMusic.AutoSize = True
        Me.chkPlayElevatorMusic.Location = New System.Drawing.Point(6, 29)
        Me.chkPlayElevatorMusic.Name = "chkPlayElevatorMusic"
        Me.chkPlayElevatorMusic.Size = New System.Drawing.Size(119, 17)
        Me.chkPlayElevatorMusic.TabIndex = 0
        Me.chkPlayElevatorMusic.Text = "Play Elevator-Music"
        Me.chkPlayElevatorMusic.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(455, 215)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(118, 80)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkShowColorTime)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(300, 117)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Performance / Times"
        '
        'chkShowColorTime
        '
        Me.chkShowColorTime.AutoSize = True
        Me.chkShowColorTime.Location = New System.Drawing.Point(6, 29)
        Me.chkShowColorTime.Name = "chkShowColorTime"
        Me.chkShowColorTime.Size = New System.Drawing.Size(106, 17)
        Me.chkShowColorTime.TabIndex = 0
        Me.chkShowColorTime.Text = "Show Color Time"
        Me.chkShowColorTime.UseVisualStyleBackColor = True
        '
        'txtSoundFile
        '
        Me.txtSoundFile.Location = New System.Drawing.Point(6, 79)
        Me.txtSoundFile.Name = "txtSoundFile"
        Me.txtSoundFile.Size = New System.Drawing.Size(247, 20)
        Me.txtSoundFile.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Sound-File"
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 370)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.optGeneral.ResumeLayout(False)
        Me.optGeneral.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.optFileLocations.ResumeLayout(False)
        Me.optFileLocations.PerformLayout()
        Me.optView.ResumeLayout(False)
        Me.optView.PerformLayout()
        Me.optViewNewWindow.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.optUserDefinedColumn.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.optInternals.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents optGeneral As System.Windows.Forms.TabPage
    Friend WithEvents optFileLocations As System.Windows.Forms.TabPage
    Friend WithEvents btnDefaultGeneral As System.Windows.Forms.Button
    Friend WithEvents MenuLoadOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSaveOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblDoc As System.Windows.Forms.Label
    Friend WithEvents btnDoc As System.Windows.Forms.Button
    Friend WithEvents txtDoc As System.Windows.Forms.TextBox
    Friend WithEvents btnVpp As System.Windows.Forms.Button
    Friend WithEvents lblVpp As System.Windows.Forms.Label
    Friend WithEvents txtVpp As System.Windows.Forms.TextBox
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents btnFilter As System.Windows.Forms.Button
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents lblJournal As System.Windows.Forms.Label
    Friend WithEvents btnJournal As System.Windows.Forms.Button
    Friend WithEvents txtJournal As System.Windows.Forms.TextBox
    Friend WithEvents btnDefaultFileLocations As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtVppSize As System.Windows.Forms.TextBox
    Friend WithEvents lblVppHardwareType As System.Windows.Forms.Label
    Friend WithEvents lblVppLanguageId As System.Windows.Forms.Label
    Friend WithEvents txtVppHardwareType As System.Windows.Forms.TextBox
    Friend WithEvents txtVppLanguageId As System.Windows.Forms.TextBox
    Friend WithEvents chkVppGetUniformatData As System.Windows.Forms.CheckBox
    Friend WithEvents optView As System.Windows.Forms.TabPage
    Friend WithEvents chkBoxVisibleColumns As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblVisibleColumns As System.Windows.Forms.Label
    Friend WithEvents btnVisibleColumnsSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnVisibleColumnsInvert As System.Windows.Forms.Button
    Friend WithEvents btnVisibleColumnsUnselectAll As System.Windows.Forms.Button
    Friend WithEvents chkDefPosOfModalWin As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpenCldWinMax As System.Windows.Forms.CheckBox
    Friend WithEvents lblDefaultCellStyleFormat As System.Windows.Forms.Label
    Friend WithEvents txtDefaultCellStyleFormat As System.Windows.Forms.TextBox
    Friend WithEvents btnResetColumnsProperties As System.Windows.Forms.Button
    Friend WithEvents chkSaveColumnsProperties As System.Windows.Forms.CheckBox
    Friend WithEvents btnRowColors As System.Windows.Forms.Button
    Friend WithEvents chkUseCustomColors As System.Windows.Forms.CheckBox
    Friend WithEvents lblUserDefined As System.Windows.Forms.Label
    Friend WithEvents btnUserDefined As System.Windows.Forms.Button
    Friend WithEvents txtUserDefined As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoMarkInColor As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreateSqLiteDb As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndexFileForComplexSearch As System.Windows.Forms.CheckBox
    Friend WithEvents optViewNewWindow As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents RadioButtonPleaseAskFor As RadioButton
    Friend WithEvents RadioButtonMdiChild As RadioButton
    Friend WithEvents RadioButtonNormalWindow As RadioButton
    Friend WithEvents optUserDefinedColumn As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents dropDownListUserDefinedColumnValue As ComboBox
    Friend WithEvents txtUserDefinedColumnField As TextBox
    Friend WithEvents txtUserDefinedColumnRecord As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents optInternals As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowColorTime As System.Windows.Forms.CheckBox
    Friend WithEvents txtUserDefinedColumnInfoText As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnViews As System.Windows.Forms.Button
    Friend WithEvents txtViews As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkCreateHeaderInExportFile As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPlayElevatorMusic As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSoundFile As System.Windows.Forms.TextBox
End Class
