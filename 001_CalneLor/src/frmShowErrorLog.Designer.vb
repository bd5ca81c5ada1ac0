<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowErrorLog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowErrorLog))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSendMail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuPostInMSTeams = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuEditSourceText = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tabConErrorLog = New System.Windows.Forms.TabControl()
        Me.tabErrorLog = New System.Windows.Forms.TabPage()
        Me.rTxtErrors = New System.Windows.Forms.RichTextBox()
        Me.tabWarnings = New System.Windows.Forms.TabPage()
        Me.rTxtWarnings = New System.Windows.Forms.RichTextBox()
        Me.tabStackTrace = New System.Windows.Forms.TabPage()
        Me.rTxtStackTrace = New System.Windows.Forms.RichTextBox()
        Me.MenuStrip1.SuspendLayout()
        Me.tabConErrorLog.SuspendLayout()
        Me.tabErrorLog.SuspendLayout()
        Me.tabWarnings.SuspendLayout()
        Me.tabStackTrace.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEdit, Me.TestToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(514, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuEdit
        '
        Me.MenuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSendMail, Me.ToolStripMenuItem1, Me.MenuPostInMSTeams, Me.ToolStripMenuItem2, Me.MenuEditSourceText})
        Me.MenuEdit.Name = "MenuEdit"
        Me.MenuEdit.Size = New System.Drawing.Size(39, 20)
        Me.MenuEdit.Text = "Edit"
        '
        'MenuSendMail
        '
        Me.MenuSendMail.Image = My.Resources.Resources.message_32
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
        'MenuPostInMSTeams
        '
        Me.MenuPostInMSTeams.Name = "MenuPostInMSTeams"
        Me.MenuPostInMSTeams.Size = New System.Drawing.Size(211, 22)
        Me.MenuPostInMSTeams.Text = "Post in MS-Teams"
        Me.MenuPostInMSTeams.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(208, 6)
        Me.ToolStripMenuItem2.Visible = False
        '
        'MenuEditSourceText
        '
        Me.MenuEditSourceText.Name = "MenuEditSourceText"
        Me.MenuEditSourceText.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.MenuEditSourceText.Size = New System.Drawing.Size(211, 22)
        Me.MenuEditSourceText.Text = "Edit Source Text..."
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.TestToolStripMenuItem.Text = "Test"
        Me.TestToolStripMenuItem.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 340)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(514, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tabConErrorLog
        '
        Me.tabConErrorLog.Controls.Add(Me.tabErrorLog)
        Me.tabConErrorLog.Controls.Add(Me.tabWarnings)
        Me.tabConErrorLog.Controls.Add(Me.tabStackTrace)
        Me.tabConErrorLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabConErrorLog.Location = New System.Drawing.Point(0, 24)
        Me.tabConErrorLog.Name = "tabConErrorLog"
        Me.tabConErrorLog.SelectedIndex = 0
        Me.tabConErrorLog.Size = New System.Drawing.Size(514, 316)
        Me.tabConErrorLog.TabIndex = 3
        '
        'tabErrorLog
        '
        Me.tabErrorLog.Controls.Add(Me.rTxtErrors)
        Me.tabErrorLog.Location = New System.Drawing.Point(4, 22)
        Me.tabErrorLog.Name = "tabErrorLog"
        Me.tabErrorLog.Padding = New System.Windows.Forms.Padding(3)
        Me.tabErrorLog.Size = New System.Drawing.Size(506, 290)
        Me.tabErrorLog.TabIndex = 0
        Me.tabErrorLog.Text = "Error Log"
        Me.tabErrorLog.UseVisualStyleBackColor = True
        '
        'rTxtErrors
        '
        Me.rTxtErrors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rTxtErrors.Location = New System.Drawing.Point(3, 3)
        Me.rTxtErrors.Name = "rTxtErrors"
        Me.rTxtErrors.Size = New System.Drawing.Size(500, 284)
        Me.rTxtErrors.TabIndex = 3
        Me.rTxtErrors.Text = ""
        '
        'tabWarnings
        '
        Me.tabWarnings.Controls.Add(Me.rTxtWarnings)
        Me.tabWarnings.Location = New System.Drawing.Point(4, 22)
        Me.tabWarnings.Name = "tabWarnings"
        Me.tabWarnings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabWarnings.Size = New System.Drawing.Size(506, 290)
        Me.tabWarnings.TabIndex = 1
        Me.tabWarnings.Text = "Warnings"
        Me.tabWarnings.UseVisualStyleBackColor = True
        '
        'rTxtWarnings
        '
        Me.rTxtWarnings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rTxtWarnings.Location = New System.Drawing.Point(3, 3)
        Me.rTxtWarnings.Name = "rTxtWarnings"
        Me.rTxtWarnings.Size = New System.Drawing.Size(500, 284)
        Me.rTxtWarnings.TabIndex = 0
        Me.rTxtWarnings.Text = ""
        '
        'tabStackTrace
        '
        Me.tabStackTrace.Controls.Add(Me.rTxtStackTrace)
        Me.tabStackTrace.Location = New System.Drawing.Point(4, 22)
        Me.tabStackTrace.Name = "tabStackTrace"
        Me.tabStackTrace.Size = New System.Drawing.Size(506, 290)
        Me.tabStackTrace.TabIndex = 2
        Me.tabStackTrace.Text = "Stack Trace"
        Me.tabStackTrace.UseVisualStyleBackColor = True
        '
        'rTxtStackTrace
        '
        Me.rTxtStackTrace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rTxtStackTrace.Location = New System.Drawing.Point(0, 0)
        Me.rTxtStackTrace.Name = "rTxtStackTrace"
        Me.rTxtStackTrace.Size = New System.Drawing.Size(506, 290)
        Me.rTxtStackTrace.TabIndex = 4
        Me.rTxtStackTrace.Text = ""
        '
        'frmShowErrorLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 362)
        Me.Controls.Add(Me.tabConErrorLog)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmShowErrorLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Error Log"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tabConErrorLog.ResumeLayout(False)
        Me.tabErrorLog.ResumeLayout(False)
        Me.tabWarnings.ResumeLayout(False)
        Me.tabStackTrace.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents MenuEdit As ToolStripMenuItem
    Friend WithEvents MenuSendMail As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents MenuEditSourceText As ToolStripMenuItem
    Friend WithEvents TestToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents tabConErrorLog As TabControl
    Friend WithEvents tabErrorLog As TabPage
    Friend WithEvents tabWarnings As TabPage
    Friend WithEvents rTxtErrors As RichTextBox
    Friend WithEvents rTxtWarnings As RichTextBox
    Friend WithEvents tabStackTrace As TabPage
    Friend WithEvents rTxtStackTrace As RichTextBox
    Friend WithEvents MenuPostInMSTeams As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
End Class
