<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowJournalDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowJournalDetails))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSendMail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuEditSourceText = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabDetails = New System.Windows.Forms.TabPage()
        Me.DataGridViewDetails = New System.Windows.Forms.DataGridView()
        Me.TabDetailsRaw = New System.Windows.Forms.TabPage()
        Me.DataGridViewDetailsRaw = New System.Windows.Forms.DataGridView()
        Me.TabSource = New System.Windows.Forms.TabPage()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.TabSourceDoc = New System.Windows.Forms.TabPage()
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonColorGrid = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripAutoResizeColumns = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripAutoResizeRows = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExcelExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripShowDiff = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTxtMaxLenSource = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTxtMaxLenRecord = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTxtMaxLenField = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTxtMaxLenValue = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtnRefreshSourceDocumentation = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JournalDocumentationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenDocDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabDetails.SuspendLayout()
        CType(Me.DataGridViewDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDetailsRaw.SuspendLayout()
        CType(Me.DataGridViewDetailsRaw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSource.SuspendLayout()
        Me.TabSourceDoc.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 479)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSendMail, Me.ToolStripMenuItem1, Me.MenuEditSourceText})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'MenuSendMail
        '
        Me.MenuSendMail.Image = My.Resources.message_32
        Me.MenuSendMail.Name = "MenuSendMail"
        Me.MenuSendMail.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.MenuSendMail.Size = New System.Drawing.Size(211, 22)
        Me.MenuSendMail.Text = "Send Mail..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(208, 6)
        '
        'MenuEditSourceText
        '
        Me.MenuEditSourceText.Name = "MenuEditSourceText"
        Me.MenuEditSourceText.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.MenuEditSourceText.Size = New System.Drawing.Size(211, 22)
        Me.MenuEditSourceText.Text = "Edit Source Text..."
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabDetails)
        Me.TabControl1.Controls.Add(Me.TabDetailsRaw)
        Me.TabControl1.Controls.Add(Me.TabSource)
        Me.TabControl1.Controls.Add(Me.TabSourceDoc)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 49)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 430)
        Me.TabControl1.TabIndex = 4
        '
        'TabDetails
        '
        Me.TabDetails.Controls.Add(Me.DataGridViewDetails)
        Me.TabDetails.Location = New System.Drawing.Point(4, 22)
        Me.TabDetails.Name = "TabDetails"
        Me.TabDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDetails.Size = New System.Drawing.Size(776, 404)
        Me.TabDetails.TabIndex = 0
        Me.TabDetails.Text = "Details"
        Me.TabDetails.UseVisualStyleBackColor = True
        '
        'DataGridViewDetails
        '
        Me.DataGridViewDetails.AllowUserToAddRows = False
        Me.DataGridViewDetails.AllowUserToDeleteRows = False
        Me.DataGridViewDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDetails.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewDetails.Name = "DataGridViewDetails"
        Me.DataGridViewDetails.ReadOnly = True
        Me.DataGridViewDetails.Size = New System.Drawing.Size(770, 398)
        Me.DataGridViewDetails.TabIndex = 0
        '
        'TabDetailsRaw
        '
        Me.TabDetailsRaw.Controls.Add(Me.DataGridViewDetailsRaw)
        Me.TabDetailsRaw.Location = New System.Drawing.Point(4, 22)
        Me.TabDetailsRaw.Name = "TabDetailsRaw"
        Me.TabDetailsRaw.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDetailsRaw.Size = New System.Drawing.Size(776, 404)
        Me.TabDetailsRaw.TabIndex = 1
        Me.TabDetailsRaw.Text = "Details raw"
        Me.TabDetailsRaw.UseVisualStyleBackColor = True
        '
        'DataGridViewDetailsRaw
        '
        Me.DataGridViewDetailsRaw.AllowUserToAddRows = False
        Me.DataGridViewDetailsRaw.AllowUserToDeleteRows = False
        Me.DataGridViewDetailsRaw.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDetailsRaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDetailsRaw.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewDetailsRaw.Name = "DataGridViewDetailsRaw"
        Me.DataGridViewDetailsRaw.ReadOnly = True
        Me.DataGridViewDetailsRaw.Size = New System.Drawing.Size(770, 398)
        Me.DataGridViewDetailsRaw.TabIndex = 1
        '
        'TabSource
        '
        Me.TabSource.Controls.Add(Me.RichTextBox1)
        Me.TabSource.Location = New System.Drawing.Point(4, 22)
        Me.TabSource.Name = "TabSource"
        Me.TabSource.Size = New System.Drawing.Size(776, 404)
        Me.TabSource.TabIndex = 2
        Me.TabSource.Text = "Source"
        Me.TabSource.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(776, 404)
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Text = ""
        '
        'TabSourceDoc
        '
        Me.TabSourceDoc.Controls.Add(Me.RichTextBox2)
        Me.TabSourceDoc.Location = New System.Drawing.Point(4, 22)
        Me.TabSourceDoc.Name = "TabSourceDoc"
        Me.TabSourceDoc.Size = New System.Drawing.Size(776, 404)
        Me.TabSourceDoc.TabIndex = 3
        Me.TabSourceDoc.Text = "Source documentation"
        Me.TabSourceDoc.UseVisualStyleBackColor = True
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox2.Location = New System.Drawing.Point(0, 0)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(776, 404)
        Me.RichTextBox2.TabIndex = 2
        Me.RichTextBox2.Text = ""
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonColorGrid, Me.ToolStripSeparator1, Me.ToolStripAutoResizeColumns, Me.ToolStripAutoResizeRows, Me.ToolStripSeparator2, Me.ToolStripExcelExport, Me.ToolStripSeparator3, Me.ToolStripShowDiff, Me.ToolStripSeparator4, Me.ToolStripLabel1, Me.ToolStripTxtMaxLenSource, Me.ToolStripSeparator5, Me.ToolStripLabel2, Me.ToolStripTxtMaxLenRecord, Me.ToolStripSeparator6, Me.ToolStripLabel3, Me.ToolStripTxtMaxLenField, Me.ToolStripSeparator7, Me.ToolStripLabel4, Me.ToolStripTxtMaxLenValue, Me.ToolStripSeparator8, Me.ToolStripBtnRefreshSourceDocumentation})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonColorGrid
        '
        Me.ToolStripButtonColorGrid.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonColorGrid.Image = CType(resources.GetObject("ToolStripButtonColorGrid.Image"), System.Drawing.Image)
        Me.ToolStripButtonColorGrid.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonColorGrid.Name = "ToolStripButtonColorGrid"
        Me.ToolStripButtonColorGrid.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonColorGrid.Text = "Color Grid"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripAutoResizeColumns
        '
        Me.ToolStripAutoResizeColumns.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripAutoResizeColumns.Image = CType(resources.GetObject("ToolStripAutoResizeColumns.Image"), System.Drawing.Image)
        Me.ToolStripAutoResizeColumns.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripAutoResizeColumns.Name = "ToolStripAutoResizeColumns"
        Me.ToolStripAutoResizeColumns.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripAutoResizeColumns.Text = "Auto Resize Columns"
        '
        'ToolStripAutoResizeRows
        '
        Me.ToolStripAutoResizeRows.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripAutoResizeRows.Image = CType(resources.GetObject("ToolStripAutoResizeRows.Image"), System.Drawing.Image)
        Me.ToolStripAutoResizeRows.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripAutoResizeRows.Name = "ToolStripAutoResizeRows"
        Me.ToolStripAutoResizeRows.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripAutoResizeRows.Text = "Auto Resize Rows"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripExcelExport
        '
        Me.ToolStripExcelExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripExcelExport.Image = CType(resources.GetObject("ToolStripExcelExport.Image"), System.Drawing.Image)
        Me.ToolStripExcelExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExcelExport.Name = "ToolStripExcelExport"
        Me.ToolStripExcelExport.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripExcelExport.Text = "Excel Export"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripShowDiff
        '
        Me.ToolStripShowDiff.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripShowDiff.Image = CType(resources.GetObject("ToolStripShowDiff.Image"), System.Drawing.Image)
        Me.ToolStripShowDiff.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripShowDiff.Name = "ToolStripShowDiff"
        Me.ToolStripShowDiff.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripShowDiff.Text = "Show Diff"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(65, 22)
        Me.ToolStripLabel1.Text = "Source Len"
        '
        'ToolStripTxtMaxLenSource
        '
        Me.ToolStripTxtMaxLenSource.Name = "ToolStripTxtMaxLenSource"
        Me.ToolStripTxtMaxLenSource.Size = New System.Drawing.Size(50, 25)
        Me.ToolStripTxtMaxLenSource.Text = "50"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripLabel2.Text = "Record Len"
        '
        'ToolStripTxtMaxLenRecord
        '
        Me.ToolStripTxtMaxLenRecord.Name = "ToolStripTxtMaxLenRecord"
        Me.ToolStripTxtMaxLenRecord.Size = New System.Drawing.Size(50, 25)
        Me.ToolStripTxtMaxLenRecord.Text = "100"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(54, 22)
        Me.ToolStripLabel3.Text = "Field Len"
        '
        'ToolStripTxtMaxLenField
        '
        Me.ToolStripTxtMaxLenField.Name = "ToolStripTxtMaxLenField"
        Me.ToolStripTxtMaxLenField.Size = New System.Drawing.Size(50, 25)
        Me.ToolStripTxtMaxLenField.Text = "100"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(57, 22)
        Me.ToolStripLabel4.Text = "Value Len"
        '
        'ToolStripTxtMaxLenValue
        '
        Me.ToolStripTxtMaxLenValue.Name = "ToolStripTxtMaxLenValue"
        Me.ToolStripTxtMaxLenValue.Size = New System.Drawing.Size(50, 25)
        Me.ToolStripTxtMaxLenValue.Text = "1500"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripBtnRefreshSourceDocumentation
        '
        Me.ToolStripBtnRefreshSourceDocumentation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtnRefreshSourceDocumentation.Image = CType(resources.GetObject("ToolStripBtnRefreshSourceDocumentation.Image"), System.Drawing.Image)
        Me.ToolStripBtnRefreshSourceDocumentation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnRefreshSourceDocumentation.Name = "ToolStripBtnRefreshSourceDocumentation"
        Me.ToolStripBtnRefreshSourceDocumentation.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripBtnRefreshSourceDocumentation.Text = "Refresh source documentation"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JournalDocumentationToolStripMenuItem, Me.OpenDocDirectoryToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'JournalDocumentationToolStripMenuItem
        '
        Me.JournalDocumentationToolStripMenuItem.Image = My.Resources.document_16
        Me.JournalDocumentationToolStripMenuItem.Name = "JournalDocumentationToolStripMenuItem"
        Me.JournalDocumentationToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.JournalDocumentationToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.JournalDocumentationToolStripMenuItem.Text = "Journal Documentation..."
        '
        'OpenDocDirectoryToolStripMenuItem
        '
        Me.OpenDocDirectoryToolStripMenuItem.Name = "OpenDocDirectoryToolStripMenuItem"
        Me.OpenDocDirectoryToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.OpenDocDirectoryToolStripMenuItem.Text = "Open Doc Directory..."
        '
        'frmShowJournalDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 501)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmShowJournalDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmShowJournalDetails"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabDetails.ResumeLayout(False)
        CType(Me.DataGridViewDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDetailsRaw.ResumeLayout(False)
        CType(Me.DataGridViewDetailsRaw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSource.ResumeLayout(False)
        Me.TabSourceDoc.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabDetails As TabPage
    Friend WithEvents DataGridViewDetails As DataGridView
    Friend WithEvents TabDetailsRaw As TabPage
    Friend WithEvents TabSource As TabPage
    Friend WithEvents DataGridViewDetailsRaw As DataGridView
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButtonColorGrid As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripAutoResizeColumns As ToolStripButton
    Friend WithEvents ToolStripAutoResizeRows As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripExcelExport As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripShowDiff As ToolStripButton
    Friend WithEvents EditToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuSendMail As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents MenuEditSourceText As ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents TabSourceDoc As TabPage
    Friend WithEvents RichTextBox2 As RichTextBox
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents ToolStripTxtMaxLenSource As ToolStripTextBox
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents ToolStripTxtMaxLenRecord As ToolStripTextBox
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents ToolStripTxtMaxLenField As ToolStripTextBox
    Friend WithEvents ToolStripBtnRefreshSourceDocumentation As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As ToolStripLabel
    Friend WithEvents ToolStripTxtMaxLenValue As ToolStripTextBox
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents JournalDocumentationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenDocDirectoryToolStripMenuItem As ToolStripMenuItem
End Class
