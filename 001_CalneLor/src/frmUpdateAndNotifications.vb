Public Class frmUpdateAndNotifications

    Dim myUpdateInfo As New MsgUpdateInfo

    Public Sub New(updateInfo As MsgUpdateInfo)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        myUpdateInfo = updateInfo
    End Sub


    Private Sub frmUpdateAndNotifications_Load(sender As Object, e As EventArgs) Handles Me.Load


        Me.FormBorderStyle = FormBorderStyle.None
        RichTextBox1.BorderStyle = BorderStyle.None
        RichTextBox1.ReadOnly = True

        ToolStrip1.BackColor = Color.FromArgb(0, 140, 88)
        ToolStrip1.ForeColor = Color.White

        ToolStrip2.MinimumSize = New Size(0, 30)
        ToolStrip2.BackColor = Color.FromArgb(0, 140, 88)
        ToolStrip2.ForeColor = Color.White

    End Sub

    Private Sub frmUpdateAndNotifications_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.TopMost = True  'damit wird die MesssageBox selbst in der TaskLeiste angezeigt
        RichTextBox1.ShowSelectionMargin = True
        CheckBox1.Select()
    End Sub

    Private Sub ToolStrip2_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip2.ItemClicked
        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub ToolStripButtonCancel_Click_1(sender As Object, e As EventArgs) Handles ToolStripButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButtonUpdate_Click(sender As Object, e As EventArgs) Handles ToolStripButtonUpdate.Click

        Try
            Process.Start(myUpdateInfo.downloadFileAndPath)

        Catch ex As Exception
            ' Without a started update the program stays open.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        Application.Exit()
        ' Under Mono a modal loop keeps the process alive after Exit; once every form is closed it ends here.
        If Application.OpenForms.Count = 0 Then End
    End Sub
End Class
