''' <summary>
''' Shows the stored license key and a validity date built by appending the fixed suffix .12.31 to
''' GlobalLicenseDate; the form closes through the OK button or the Escape key handler.
''' </summary>
Public Class frmLicenseInfo

    Private Sub frmLicenseInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtLicenseKey.Text = My.Settings.frmMainLicenseId
        txtLicenseValid.Text = GlobalLicenseDate & ".12.31"
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub frmLicenseInfo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

End Class
