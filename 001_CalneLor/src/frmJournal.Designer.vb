<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJournal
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuEditSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNewWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSourceText = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuResetFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuErrorLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSaveView = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLoadView = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuReports = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuTransactions = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOperators = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDepartments = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuPlus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuAmounts = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuPluComparison = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuRawData = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonColorGrid = New System.Windows.Forms.ToolStripButton()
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
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuEdit
        '
        Me.MenuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.MenuEditSource, Me.MenuNewWindow})
        Me.MenuEdit.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.MenuEdit.Name = "MenuEdit"
        Me.MenuEdit.Size = New System.Drawing.Size(59, 20)
        Me.MenuEdit.Text = "Edit"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(279, 6)
        '
        'MenuEditSource
        '
        Me.MenuEditSource.Name = "MenuEditSource"
        Me.MenuEditSource.Size = New System.Drawing.Size(282, 22)
        Me.MenuEditSource.Text = "Edit Source Text..."
        '
        'MenuNewWindow
        '
        Me.MenuNewWindow.Name = "MenuNewWindow"
        Me.MenuNewWindow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.MenuNewWindow.Size = New System.Drawing.Size(282, 22)
        Me.MenuNewWindow.Text = "New Journal Window from Selection..."
        '
        'MenuView
        '
        Me.MenuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuDetails, Me.MenuSourceText, Me.ToolStripMenuItem2, Me.MenuFilter, Me.MenuResetFilter, Me.ToolStripMenuItem3, Me.MenuErrorLog, Me.ToolStripMenuItem4, Me.MenuSaveView, Me.MenuLoadView})
        Me.MenuView.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.MenuView.Name = "MenuView"
        Me.MenuView.Size = New System.Drawing.Size(59, 20)
        Me.MenuView.Text = "View"
        '
        'MenuDetails
        '
        Me.MenuDetails.Name = "MenuDetails"
        Me.MenuDetails.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.MenuDetails.Size = New System.Drawing.Size(282, 22)
        Me.MenuDetails.Text = "Details..."
        '
        'MenuSourceText
        '
        Me.MenuSourceText.Name = "MenuSourceText"
        Me.MenuSourceText.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.MenuSourceText.Size = New System.Drawing.Size(282, 22)
        Me.MenuSourceText.Text = "Source Text..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(279, 6)
        '
        'MenuFilter
        '
        Me.MenuFilter.Name = "MenuFilter"
        Me.MenuFilter.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.MenuFilter.Size = New System.Drawing.Size(282, 22)
        Me.MenuFilter.Text = "Advanced Filter..."
        '
        'MenuResetFilter
        '
        Me.MenuResetFilter.Name = "MenuResetFilter"
        Me.MenuResetFilter.Size = New System.Drawing.Size(282, 22)
        Me.MenuResetFilter.Text = "Reset Filter"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(279, 6)
        '
        'MenuErrorLog
        '
        Me.MenuErrorLog.Name = "MenuErrorLog"
        Me.MenuErrorLog.Size = New System.Drawing.Size(282, 22)
        Me.MenuErrorLog.Text = "Error Log..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(279, 6)
        '
        'MenuSaveView
        '
        Me.MenuSaveView.Name = "MenuSaveView"
        Me.MenuSaveView.Size = New System.Drawing.Size(282, 22)
        Me.MenuSaveView.Text = "Save View..."
        '
        'MenuLoadView
        '
        Me.MenuLoadView.Name = "MenuLoadView"
        Me.MenuLoadView.Size = New System.Drawing.Size(282, 22)
        Me.MenuLoadView.Text = "Load View..."
        '
        'MenuReports
        '
        Me.MenuReports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuTransactions, Me.MenuOperators, Me.MenuDepartments, Me.MenuPlus, Me.ToolStripMenuItem5, Me.MenuAmounts, Me.ToolStripMenuItem6, Me.MenuPluComparison, Me.MenuRawData})
        Me.MenuReports.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.MenuReports.Name = "MenuReports"
        Me.MenuReports.Size = New System.Drawing.Size(59, 20)
        Me.MenuReports.Text = "Reports"
        '
        'MenuTransactions
        '
        Me.MenuTransactions.Name = "MenuTransactions"
        Me.MenuTransactions.Size = New System.Drawing.Size(282, 22)
        Me.MenuTransactions.Text = "Transactions"
        '
        'MenuOperators
        '
        Me.MenuOperators.Name = "MenuOperators"
        Me.MenuOperators.Size = New System.Drawing.Size(282, 22)
        Me.MenuOperators.Text = "Operators"
        '
        'MenuDepartments
        '
        Me.MenuDepartments.Name = "MenuDepartments"
        Me.MenuDepartments.Size = New System.Drawing.Size(282, 22)
        Me.MenuDepartments.Text = "Departments"
        '
        'MenuPlus
        '
        Me.MenuPlus.Name = "MenuPlus"
        Me.MenuPlus.Size = New System.Drawing.Size(282, 22)
        Me.MenuPlus.Text = "Plus"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(279, 6)
        '
        'MenuAmounts
        '
        Me.MenuAmounts.Name = "MenuAmounts"
        Me.MenuAmounts.Size = New System.Drawing.Size(282, 22)
        Me.MenuAmounts.Text = "Amounts"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(279, 6)
        '
        'MenuPluComparison
        '
        Me.MenuPluComparison.Name = "MenuPluComparison"
        Me.MenuPluComparison.Size = New System.Drawing.Size(282, 22)
        Me.MenuPluComparison.Text = "Plu comparison"
        '
        'MenuRawData
        '
        Me.MenuRawData.Name = "MenuRawData"
        Me.MenuRawData.Size = New System.Drawing.Size(282, 22)
        Me.MenuRawData.Text = "Raw Journal Data"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 539)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Visible = False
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
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(984, 490)
        Me.DataGridView1.TabIndex = 2
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonColorGrid})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonColorGrid
        '
        Me.ToolStripButtonColorGrid.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonColorGrid.Name = "ToolStripButtonColorGrid"
        Me.ToolStripButtonColorGrid.Size = New System.Drawing.Size(67, 22)
        Me.ToolStripButtonColorGrid.Text = "Color Grid"
        '
        'frmJournal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmJournal"
        Me.Text = "frmJournal"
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
    Friend WithEvents MenuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuEditSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNewWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSourceText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuResetFilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuErrorLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuSaveView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuLoadView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuReports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTransactions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOperators As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuDepartments As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPlus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuAmounts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuPluComparison As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuRawData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonColorGrid As System.Windows.Forms.ToolStripButton
End Class
