' Shows text in a rich text box and offers actions on it: creating an Outlook plain-text mail
' draft from it, or copying the stored line start number to the clipboard and opening the stored
' file through globals.OpenDocument. Callers set LineStartNo and FileName before the edit menu is
' used. The window's bounds are written to My.Settings on close and read back on Shown when the
' option to save modal window positions is on. A test menu, visible only under a debugger, shows
' the tray balloon.
Imports Microsoft.Office.Interop

Public Class frmShowTextInfos

    Private m_LineStartNo As String
    Private m_FileName As String
    ''' <summary>
    ''' Holds the draft made by the most recent send-mail click; each click replaces it with a new
    ''' item.
    ''' </summary>
    Private WithEvents EItem As Outlook.MailItem

    Public Property LineStartNo() As String
        Get
            Return m_LineStartNo
        End Get
        Set(ByVal value As String)
            m_LineStartNo = value
        End Set
    End Property

    Public Property FileName() As String
        Get
            Return m_FileName
        End Get
        Set(ByVal value As String)
            m_FileName = value
        End Set
    End Property

    Private Sub frmShowTextInfos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        NotifyIcon1.Text = Application.ProductName

        ' Outside a debugger the test menu stays hidden, so the balloon cannot be triggered from
        ' here.
        If System.Diagnostics.Debugger.IsAttached = True Then
            TestToolStripMenuItem.Visible = True
        Else
            TestToolStripMenuItem.Visible = False
        End If
    End Sub

    Private Sub Notify()

        NotifyIcon1.BalloonTipText = "The e-mail has been send successfully."
        NotifyIcon1.BalloonTipTitle = "Thank you For your help!"
        NotifyIcon1.ShowBalloonTip(10000)

    End Sub

    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestToolStripMenuItem.Click
        Notify()
    End Sub

    Private Sub frmShowTextInfos_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        NotifyIcon1.Dispose()

        SaveSettings()
    End Sub

    Private Sub frmShowTextInfos_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = ChrW(System.Windows.Forms.Keys.Escape) Then
            Me.Close()
            e.Handled = True
        End If

    End Sub

    Private Sub MenuSendMail_Click(sender As System.Object, e As System.EventArgs) Handles MenuSendMail.Click
        Dim objOutlook As New Outlook.Application
        Dim objNameSpace As Outlook.NameSpace
        Dim objFolder As Outlook.MAPIFolder

        objNameSpace = objOutlook.GetNamespace("MAPI")
        objFolder = objNameSpace.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderSentMail)
        ' The draft is added to the Sent Mail folder of the default MAPI store and only displayed,
        ' so the user sends it from Outlook.
        Me.EItem = objFolder.Items.Add(Outlook.OlItemType.olMailItem)

        EItem.BodyFormat = Outlook.OlBodyFormat.olFormatPlain

        EItem.Subject = "JIM - " + Me.Text
        ' += appends the box's plain text after any body the new item already has.
        EItem.Body += RichTextBox1.Text

        EItem.Display()
    End Sub

    Private Sub MenuEditSourceText_Click(sender As System.Object, e As System.EventArgs) Handles MenuEditSourceText.Click

        'copy line start no
        If Not m_LineStartNo = Nothing Then
            Clipboard.Clear()
            Clipboard.SetText(m_LineStartNo)
        End If

        globals.OpenDocument(m_FileName)

    End Sub

    Public Sub SaveSettings()

        'Save the size and position of the dialog to the settings
        My.Settings.frmTextInfoLeft = Me.Left
        My.Settings.frmTextInfoTop = Me.Top
        My.Settings.frmTextInfoWidth = Me.Width
        My.Settings.frmTextInfoHeight = Me.Height

        My.Settings.Save()
    End Sub

    Private Sub LoadSettings()

        If My.Settings.frmOptionsSaveDefPosOfModalWin = True Then
            Me.WindowState = FormWindowState.Normal

            ' -1 marks a stored coordinate as unset and keeps the current one, while width and
            ' height are always applied.
            If Not My.Settings.frmTextInfoLeft = -1 Then Me.Left = My.Settings.frmTextInfoLeft
            If Not My.Settings.frmTextInfoTop = -1 Then Me.Top = My.Settings.frmTextInfoTop
            Me.Width = My.Settings.frmTextInfoWidth
            Me.Height = My.Settings.frmTextInfoHeight
        End If

    End Sub

    Private Sub frmShowTextInfos_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        LoadSettings()
    End Sub
End Class
