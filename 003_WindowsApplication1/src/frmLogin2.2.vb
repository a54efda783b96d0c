' Remembers the last login and checks login input for the form. SaveLoginInfo writes
' globaclass.UserConId and the control's login type to login.xml in the application folder, and
' LoadLoginInfo reads them back into the user box, globaclass and the control. Option Compare Text
' makes the string "=" tests here case-insensitive.
Option Compare Text
Imports System.IO
Partial Public Class frmLogin2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Errors while writing the file are shown to the user and not rethrown, so a failed save never
    ''' stops the caller.
    ''' </summary>
    Private Sub SaveLoginInfo()
        ' create file 
        Dim objfilelogin As New LoggedInfo
        Dim objxml As New XMLOperation
        Dim textFilepath As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "login.xml") ' file complete path

        Try
            objfilelogin.UserName = globaclass.UserConId
            ' The login type is stored as an integer, and LoadLoginInfo assigns that number
            ' straight back to Ctrl_LoginType.LoginType.
            objfilelogin.LoginType = CType(Ctrl_LoginType.LoginType, Integer)
            objxml.CreateFile(objfilelogin, textFilepath)

        Catch ex As Exception
            MsgErrorCustome(ex, Me)
        Finally
            objfilelogin = Nothing
            objxml = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when login.xml is absent, so on a first run the fields keep their defaults.
    ''' </summary>
    Private Sub LoadLoginInfo()
        'Read file 
        Dim objfilelogin As New LoggedInfo
        Dim objxml As New XMLOperation
        Dim textFilepath As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "login.xml") ' file complete path
        ' There is no Catch here, so a read error reaches the caller after the Finally block runs.
        Try
            If objxml.CheckFileExists(textFilepath) Then
                objxml.ReadFile(objfilelogin, textFilepath)
                Me.ctxtUser.Text = objfilelogin.UserName

                globaclass.UserConId = objfilelogin.UserName
                Ctrl_LoginType.LoginType = objfilelogin.LoginType

            End If
        Finally
            objfilelogin = Nothing
            objxml = Nothing
        End Try
    End Sub

    Private Sub CheckDevMode()
        Try
            ' A blank DevMode ends the whole application at once.
            If globaclass.DevMode.Trim = "" Then
                End
            Else
            End If
        Catch ex As Exception

            Dim rs2 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, String.Format("{0}:{1}", "", Erl), MessageBoxButtons.OK)
        End Try


    End Sub

    ''' <summary>
    ''' Checks run in order (user, password, login type); the first failure shows a tooltip on that
    ''' control and returns False.
    ''' </summary>
    Private Function ValidateInput() As Boolean
        'Check User was add or not 
        If ctxtUser.Text = "" Then
            DevTooltip.ShowToolTip(ctxtUser, "Please Input User Name!", SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        If cTxtPassword.Text = "" Then
            DevTooltip.ShowToolTip(cTxtPassword, "Please Input Password!", SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If
        ' Item2 is the pass flag and Item1 is the message shown when it fails.
        Dim validateTupple = Ctrl_LoginType.ValidateLoginType
        If validateTupple.Item2 = False Then
            DevTooltip.ShowToolTip(Ctrl_LoginType, validateTupple.Item1, SystemIcons.Information.ToBitmap(), DevExpress.Utils.ToolTipLocation.LeftCenter, True)
            Return False
        End If

        Return True
    End Function

    Private Function CheckDevelopmentLogin() As Boolean
        Try
            If String.IsNullOrEmpty(globaclass.DevMode.Trim) Then Return False

            ' Non-development users, and any exception, fall out of the function with its default
            ' False.
            If globaclass.UserType = globaclass.enumUserType.Development Then

                'Development Only
                If Not Directory.Exists(globaclass.DevMode) Then Return False
                Dim prevDate As String = String.Empty
                Dim currDate As String = String.Empty
                ' The file is read from the application folder that SaveLoginInfo writes to.
                Dim fct As New FileInfo(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "login.xml"))

                ' "HH" is the 24-hour clock, so 14:05:09 gives "140509" for the time part.
                prevDate = fct.LastWriteTime.ToString("yyyyMMddHHmmss")
                currDate = DateTime.Now.ToString("yyyyMMddHHmmss")

                ' Both stamps are read as 14-digit numbers, so any later time gives True; from
                ' ...135959 to ...140000 the difference is 4041, not 1.
                Return If(CLng(currDate) - CLng(prevDate) > 0, True, False)

            End If


        Catch ex As Exception

            Dim diaRet As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, ex.Message, "", MessageBoxButtons.OK)
        End Try
    End Function
End Class
