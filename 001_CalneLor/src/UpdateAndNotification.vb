''' <summary>
''' Checks for an update by reading the product version of the setup file at the download location
''' and comparing it with the running executable's; any difference, older or newer, counts as an
''' update. FrmMainShowUpdateInfo is raised in Finally, so listeners get the result after either
''' Return and after an exception, which leaves isServerAvailable False and puts the exception text
''' in messageText.
''' </summary>
Public Class UpdateAndNotification


    Public Event FrmMainShowNotification(sender As Object, msg As MsgNotification)
    Public Event FrmMainShowUpdateInfo(sender As Object, updateInfo As MsgUpdateInfo)

    Public Sub GetUpdateInfo()
        Dim msgUpdateInfo As MsgUpdateInfo = New MsgUpdateInfo
        msgUpdateInfo.isServerAvailable = False
        msgUpdateInfo.isUpdateAvailable = False
        Try


            msgUpdateInfo.newFileVersion = Trim(FileVersionInfo.GetVersionInfo(msgUpdateInfo.downloadFileAndPath).ProductVersion)
            msgUpdateInfo.curentFileVersion = FileVersionInfo.GetVersionInfo(System.Windows.Forms.Application.ExecutablePath).ProductVersion
            msgUpdateInfo.isServerAvailable = True
            If msgUpdateInfo.newFileVersion <> msgUpdateInfo.curentFileVersion Then
                msgUpdateInfo.isUpdateAvailable = True
                Return
            Else
                msgUpdateInfo.isUpdateAvailable = False
                Return
            End If

        Catch ex As Exception
            msgUpdateInfo.messageText = ex.ToString()
        Finally
            RaiseEvent FrmMainShowUpdateInfo(Me, msgUpdateInfo)
        End Try
    End Sub

End Class
