<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFilter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFilter))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuLoadFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuSaveFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MsFilterHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenFilterDirectoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripColumn = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripExpression = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripOperator = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuBtnFilter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuBtnReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuEdit, Me.MenuFilter, Me.MenuReset, Me.MenuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(459, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuLoadFilter, Me.ToolStripMenuItem1, Me.MenuSaveFilter})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.Size = New System.Drawing.Size(37, 20)
        Me.MenuFile.Text = "File"
        '
        'MenuLoadFilter
        '
        Me.MenuLoadFilter.Name = "MenuLoadFilter"
        Me.MenuLoadFilter.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.MenuLoadFilter.Size = New System.Drawing.Size(183, 22)
        Me.MenuLoadFilter.Text = "Load Filter..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(180, 6)
        '
        'MenuSaveFilter
        '
        Me.MenuSaveFilter.Name = "MenuSaveFilter"
        Me.MenuSaveFilter.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.MenuSaveFilter.Size = New System.Drawing.Size(183, 22)
        Me.MenuSaveFilter.Text = "Save Filter..."
        '
        'MenuEdit
        '
        Me.MenuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuClear})
        Me.MenuEdit.Name = "MenuEdit"
        Me.MenuEdit.Size = New System.Drawing.Size(39, 20)
        Me.MenuEdit.Text = "Edit"
        '
        'MenuClear
        '
        Me.MenuClear.Name = "MenuClear"
        Me.MenuClear.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.MenuClear.Size = New System.Drawing.Size(139, 22)
        Me.MenuClear.Text = "Clear"
        '
        'MenuFilter
        '
        Me.MenuFilter.Image = Global.CalneLor.My.Resources.Resources.icons8_play_32_1_
        Me.MenuFilter.Name = "MenuFilter"
        Me.MenuFilter.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.MenuFilter.Size = New System.Drawing.Size(61, 20)
        Me.MenuFilter.Text = "Filter"
        Me.MenuFilter.Visible = False
        '
        'MenuReset
        '
        Me.MenuReset.Image = Global.CalneLor.My.Resources.Resources.icons8_delete_32
        Me.MenuReset.Name = "MenuReset"
        Me.MenuReset.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.MenuReset.Size = New System.Drawing.Size(63, 20)
        Me.MenuReset.Text = "Reset"
        Me.MenuReset.Visible = False
        '
        'MenuHelp
        '
        Me.MenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MsFilterHelp, Me.ToolStripMenuItem2, Me.OpenFilterDirectoryToolStripMenuItem})
        Me.MenuHelp.Name = "MenuHelp"
        Me.MenuHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MenuHelp.Size = New System.Drawing.Size(44, 20)
        Me.MenuHelp.Text = "Help"
        '
        'MsFilterHelp
        '
        Me.MsFilterHelp.Name = "MsFilterHelp"
        Me.MsFilterHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MsFilterHelp.Size = New System.Drawing.Size(192, 22)
        Me.MsFilterHelp.Text = "MS Filter Help..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(189, 6)
        '
        'OpenFilterDirectoryToolStripMenuItem
        '
        Me.OpenFilterDirectoryToolStripMenuItem.Name = "OpenFilterDirectoryToolStripMenuItem"
        Me.OpenFilterDirectoryToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.OpenFilterDirectoryToolStripMenuItem.Text = "Open Filter Directory..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 259)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(459, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBox1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 49)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(459, 210)
        Me.RichTextBox1.TabIndex = 2
        Me.RichTextBox1.Text = ""
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripColumn, Me.ToolStripExpression, Me.ToolStripOperator, Me.ToolStripSeparator2, Me.MenuBtnFilter, Me.ToolStripSeparator1, Me.MenuBtnReset, Me.ToolStripSeparator3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(459, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripColumn
        '
        Me.ToolStripColumn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripColumn.Image = CType(resources.GetObject("ToolStripColumn.Image"), System.Drawing.Image)
        Me.ToolStripColumn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripColumn.Name = "ToolStripColumn"
        Me.ToolStripColumn.Size = New System.Drawing.Size(63, 22)
        Me.ToolStripColumn.Text = "Column"
        '
        'ToolStripExpression
        '
        Me.ToolStripExpression.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripExpression.Image = CType(resources.GetObject("ToolStripExpression.Image"), System.Drawing.Image)
        Me.ToolStripExpression.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExpression.Name = "ToolStripExpression"
        Me.ToolStripExpression.Size = New System.Drawing.Size(76, 22)
        Me.ToolStripExpression.Text = "Expression"
        '
        'ToolStripOperator
        '
        Me.ToolStripOperator.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripOperator.Image = CType(resources.GetObject("ToolStripOperator.Image"), System.Drawing.Image)
        Me.ToolStripOperator.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripOperator.Name = "ToolStripOperator"
        Me.ToolStripOperator.Size = New System.Drawing.Size(67, 22)
        Me.ToolStripOperator.Text = "Operator"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'MenuBtnFilter
        '
        Me.MenuBtnFilter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MenuBtnFilter.Image = Global.CalneLor.My.Resources.Resources.icons8_play_32_1_
        Me.MenuBtnFilter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuBtnFilter.Name = "MenuBtnFilter"
        Me.MenuBtnFilter.Size = New System.Drawing.Size(23, 22)
        Me.MenuBtnFilter.Text = "Filter"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'MenuBtnReset
        '
        Me.MenuBtnReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MenuBtnReset.Image = Global.CalneLor.My.Resources.Resources.icons8_delete_32
        Me.MenuBtnReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MenuBtnReset.Name = "MenuBtnReset"
        Me.MenuBtnReset.Size = New System.Drawing.Size(23, 22)
        Me.MenuBtnReset.Text = "Reset"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'frmFilter
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 281)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmFilter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advanced Filter"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents MenuFile As ToolStripMenuItem
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents MenuFilter As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripExpression As ToolStripDropDownButton
    Friend WithEvents ToolStripColumn As ToolStripDropDownButton
    Friend WithEvents MenuReset As ToolStripMenuItem
    Friend WithEvents ToolStripOperator As ToolStripDropDownButton
    Friend WithEvents MenuLoadFilter As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents MenuSaveFilter As ToolStripMenuItem
    Friend WithEvents MenuHelp As ToolStripMenuItem
    Friend WithEvents MenuBtnFilter As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents MenuBtnReset As ToolStripButton
    Friend WithEvents MenuEdit As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents MenuClear As ToolStripMenuItem
    Friend WithEvents MsFilterHelp As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents OpenFilterDirectoryToolStripMenuItem As ToolStripMenuItem

End Class
