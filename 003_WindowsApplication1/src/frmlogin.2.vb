' Saves and restores the last login's user name, login type, firm name and service address as an
' XML file in the application's base folder, so the login form can be prefilled. WriteFileUsername
' serializes the current values; ReadFileUsername, if the file exists, loads them back into the
' controls and the shared logged-in user.
Imports CCMService.Entity
Imports System.Xml.Serialization
Imports System.ServiceModel.Description
Imports System.IO

Partial Public Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Write User name to file"
    Private Sub WriteFileUsername()
        Dim ulog1 As LoggedInfo = New LoggedInfo
        Dim xMLOperation As XMLOperation = New XMLOperation()
        'Write file to the program bin\debug or exe-path location
        Dim strFilePath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, GCON_LOGGEDINFO)
        Try
            With ulog1
                .UserName = clsGeneralModule.UserLoggedIn
                .LoginType = CtrlUCLoginType.LoginType
                .Firmname = CStr(leldfirmname.EditValue)
                .ServiceUrl = CtrlUCLoginType.ServiceUri
            End With

            xMLOperation.CreateFile(Of LoggedInfo)(ulog1, strFilePath)

        Catch ex As Exception
            ' Write errors are shown to the user and not rethrown.
            clsGeneralModule.ShowErrorMessage(ex, Me)
        Finally
            ulog1 = Nothing
            xMLOperation = Nothing
        End Try
    End Sub
#End Region
#Region "Read users name from file"
    Private Sub ReadFileUsername()


        Dim ulog1 As LoggedInfo = New LoggedInfo
        Dim xMLOperation As XMLOperation = New XMLOperation()
        ' This must match the path built in WriteFileUsername so the saved file is found.
        Dim strFilePath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, GCON_LOGGEDINFO)
        ' There is no Catch here, so read errors reach the caller.
        Try

            If xMLOperation.CheckFileExists(strFilePath) Then
                xMLOperation.ReadFile(Of LoggedInfo)(ulog1, strFilePath)

                ctxtUser.Text = ulog1.UserName
                clsGeneralModule.UserLoggedIn = ulog1.UserName
                CtrlUCLoginType.LoginType = ulog1.LoginType
                leldfirmname.EditValue = ulog1.Firmname
                CtrlUCLoginType.ServiceUri = ulog1.ServiceUrl

            End If
        Finally
            ' The firm selector and its label are hidden in every case, including when no file
            ' exists or the read fails.
            leldfirmname.Visible = False
            lblFirm.Visible = False
            ulog1 = Nothing
            xMLOperation = Nothing
        End Try
    End Sub
#End Region
End Class
