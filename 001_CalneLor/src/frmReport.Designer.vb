<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReport))
    Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
    Me.MenuEdit = New System.Windows.Forms.ToolStripMenuItem()
    Me.MenuExcelExport = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
    Me.MenuStatusText = New System.Windows.Forms.ToolStripMenuItem()
    Me.MenuEditSource = New System.Windows.Forms.ToolStripMenuItem()
    Me.MenuView = New System.Windows.Forms.ToolStripMenuItem()
    Me.MenuReports = New System.Windows.Forms.ToolStripMenuItem()
    Me.MenuTransactions = New System.Windows.Forms.ToolStripMenuItem()
    Me.MenuOperators = New System.Windows.Forms.ToolStripMenuItem()
    Me.MenuDepartments = New System.Windows.Forms.ToolStripMenuItem()
    Me.MenuPlus = New System.Windows.Forms.ToolStripMenuItem()
    Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
    Me.MenuAmounts = New System.Windows.Forms.ToolStripMenuItem()
    Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
    Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.DataGridView1 = New System.Windows.Forms.DataGridView()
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
    Me.ToolStripPinStatus = New System.Windows.Forms.ToolStripButton()
    Me.MenuStrip1.SuspendLayout()
    Me.StatusStrip1.SuspendLayout()
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ToolStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'MenuStrip1
    '
    Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEdit, Me.MenuView, Me.MenuReports})
    Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
    Me.MenuStrip1.Name = "MenuStrip1"
    Me.MenuStrip1.Size = New System.Drawing.Size(734, 24)
    Me.MenuStrip1.TabIndex = 0
    Me.MenuStrip1.Text = "MenuStrip1"
    '
    'MenuEdit
    '
    Me.MenuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuExcelExport, Me.ToolStripMenuItem1, Me.MenuStatusText, Me.MenuEditSource})
    Me.MenuEdit.MergeAction = System.Windows.Forms.MergeAction.Replace
    Me.MenuEdit.Name = "MenuEdit"
    Me.MenuEdit.Size = New System.Drawing.Size(39, 20)
    Me.MenuEdit.Text = "Edit"
    '
    'MenuExcelExport
    '
    Me.MenuExcelExport.Image = CType(resources.GetObject("MenuExcelExport.Image"), System.Drawing.Image)
    Me.MenuExcelExport.Name = "MenuExcelExport"
    Me.MenuExcelExport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
    Me.MenuExcelExport.Size = New System.Drawing.Size(211, 22)
    Me.MenuExcelExport.Text = "Excel Export..."
    '
    'ToolStripMenuItem1
    '
    Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
    Me.ToolStripMenuItem1.Size = New System.Drawing.Size(208, 6)
    '
    'MenuStatusText
    '
    Me.MenuStatusText.Name = "MenuStatusText"
    Me.MenuStatusText.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
    Me.MenuStatusText.Size = New System.Drawing.Size(211, 22)
    Me.MenuStatusText.Text = "Status Text..."
    '
    'MenuEditSource
    '
    Me.MenuEditSource.Name = "MenuEditSource"
    Me.MenuEditSource.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
    Me.MenuEditSource.Size = New System.Drawing.Size(211, 22)
    Me.MenuEditSource.Text = "Edit Source Text..."
    '
    'MenuView
    '
    Me.MenuView.Enabled = False
    Me.MenuView.MergeAction = System.Windows.Forms.MergeAction.Replace
    Me.MenuView.Name = "MenuView"
    Me.MenuView.Size = New System.Drawing.Size(44, 20)
    Me.MenuView.Text = "View"
    '
    'MenuReports
    '
    Me.MenuReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTransactions, Me.MenuOperators, Me.MenuDepartments, Me.MenuPlus, Me.ToolStripMenuItem2, Me.MenuAmounts})
    Me.MenuReports.Enabled = False
    Me.MenuReports.MergeAction = System.Windows.Forms.MergeAction.Replace
    Me.MenuReports.Name = "MenuReports"
    Me.MenuReports.Size = New System.Drawing.Size(59, 20)
    Me.MenuReports.Text = "Reports"
    '
    'MenuTransactions
    '
    Me.MenuTransactions.Name = "MenuTransactions"
    Me.MenuTransactions.Size = New System.Drawing.Size(180, 22)
    Me.MenuTransactions.Text = "Transactions"
    '
    'MenuOperators
    '
    Me.MenuOperators.Name = "MenuOperators"
    Me.MenuOperators.Size = New System.Drawing.Size(180, 22)
    Me.MenuOperators.Text = "Operators"
    '
    'MenuDepartments
    '
    Me.MenuDepartments.Name = "MenuDepartments"
    Me.MenuDepartments.Size = New System.Drawing.Size(180, 22)
    Me.MenuDepartments.Text = "Departments"
    '
    'MenuPlus
    '
    Me.MenuPlus.Name = "MenuPlus"
    Me.MenuPlus.Size = New System.Drawing.Size(180, 22)
    Me.MenuPlus.Text = "Plus"
    '
    'ToolStripMenuItem2
    '
    Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
    Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 6)
    '
    'MenuAmounts
    '
    Me.MenuAmounts.Name = "MenuAmounts"
    Me.MenuAmounts.Size = New System.Drawing.Size(180, 22)
    Me.MenuAmounts.Text = "Amounts"
    '
    'StatusStrip1
    '
    Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
    Me.StatusStrip1.Location = New System.Drawing.Point(0, 439)
    Me.StatusStrip1.Name = "StatusStrip1"
    Me.StatusStrip1.Size = New System.Drawing.Size(734, 22)
    Me.StatusStrip1.TabIndex = 1
    Me.StatusStrip1.Text = "StatusStrip1"
    '
    'ToolStripStatusLabel1
    '
    Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
    Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(119, 17)
    Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
    Me.ToolStripStatusLabel1.Visible = False
    '
    'DataGridView1
    '
    Me.DataGridView1.AllowUserToAddRows = False
    Me.DataGridView1.AllowUserToDeleteRows = False
    Me.DataGridView1.AllowUserToOrderColumns = True
    Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.DataGridView1.Location = New System.Drawing.Point(0, 49)
    Me.DataGridView1.Name = "DataGridView1"
    Me.DataGridView1.ReadOnly = True
    Me.DataGridView1.Size = New System.Drawing.Size(734, 390)
    Me.DataGridView1.TabIndex = 2
    '
    'ToolStrip1
    '
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonColorGrid, Me.ToolStripSeparator1, Me.ToolStripAutoResizeColumns, Me.ToolStripAutoResizeRows, Me.ToolStripSeparator2, Me.ToolStripExcelExport, Me.ToolStripSeparator3, Me.ToolStripShowDiff, Me.ToolStripSeparator4, Me.ToolStripPinStatus})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Size = New System.Drawing.Size(734, 25)
    Me.ToolStrip1.TabIndex = 3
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
    'ToolStripPinStatus
    '
    Me.ToolStripPinStatus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolStripPinStatus.Image = My.Resources.Resources.icons8_stecknadel_162
    Me.ToolStripPinStatus.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripPinStatus.Name = "ToolStripPinStatus"
    Me.ToolStripPinStatus.Size = New System.Drawing.Size(23, 22)
    Me.ToolStripPinStatus.Tag = "Mdi"
    Me.ToolStripPinStatus.Text = "Pin / Unpin"
    '
    'frmReport
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(734, 461)
    Me.Controls.Add(Me.DataGridView1)
    Me.Controls.Add(Me.ToolStrip1)
    Me.Controls.Add(Me.StatusStrip1)
    Me.Controls.Add(Me.MenuStrip1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MainMenuStrip = Me.MenuStrip1
    Me.Name = "frmReport"
    Me.Text = "frmReport"
    Me.MenuStrip1.ResumeLayout(False)
    Me.MenuStrip1.PerformLayout()
    Me.StatusStrip1.ResumeLayout(False)
    Me.StatusStrip1.PerformLayout()
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
  Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
  Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
  Friend WithEvents MenuEdit As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents MenuExcelExport As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents MenuStatusText As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents MenuEditSource As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents MenuReports As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents MenuTransactions As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents MenuOperators As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents MenuDepartments As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents MenuPlus As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents MenuAmounts As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents ToolStripButtonColorGrid As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripAutoResizeColumns As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripAutoResizeRows As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripExcelExport As System.Windows.Forms.ToolStripButton
  Friend WithEvents MenuView As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripShowDiff As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripPinStatus As System.Windows.Forms.ToolStripButton
End Class
