' Opens the form's Oracle connections three through seven, each through a pair of methods. A
' GL_OpenConnection method checks whether its shared connection reports Closed. If so, it encrypts
' the logged-in user name and password and passes them to the matching LD_Connect method;
' GL_OpenConnection2 uses LD_Connect3 for the third connection. That method decrypts the
' credentials, builds a connection string, replaces the shared connection object, opens it, and
' reports the outcome as True or False plus a ByRef message. The GL methods keep credentials and
' message in the form's fields and show any failure in a message box rather than returning it.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ServiceModel
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports DevExpress.DXperience.Demos
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpreadsheet.API.Native

Partial Public Class frmLDClientImport
    Inherits XtraForm

    ''' <summary>
    ''' Encrypted login user name, overwritten by every GL_OpenConnection method just before its
    ''' LD_Connect call, so it only reflects the latest reconnect attempt.
    ''' </summary>
    Private pcUsername As String
    Private pcPassword As String
    ''' <summary>
    ''' Filled ByRef by the LD_Connect methods with either the Success text or a failure text; the
    ''' GL methods show it only when the call returns False.
    ''' </summary>
    Private errmsg As String

    ''' <summary>
    ''' Reconnects through LD_Connect3 when gConnectionOpen3 is Closed. Failures are shown in a
    ''' message box rather than passed to the caller.
    ''' </summary>
    Private Function GL_OpenConnection2() As Object

        Try
            ' Only Closed triggers a reconnect, so an Open or Broken connection is left as it is.
            ' If gConnectionOpen3 is Nothing, reading State throws and the Catch below shows the
            ' message.
            If gConnectionOpen3.State = ConnectionState.Closed Then
                pcUsername = CryptingEngine.Encrypt(GV_LoginUser)
                pcPassword = CryptingEngine.Encrypt(GV_LoginPassword)
                ' GV_Database(0), the first entry, is used as the data source.
                If LD_Connect3(pcUsername, pcPassword, GV_Database(0), errmsg, "") = False Then
                    MsgBox(errmsg)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Decrypts the user name and password with pcFieldname, builds a connection string from them
    ''' and p_DataString, stores a new OracleConnection in gConnectionOpen4 and opens it. Returns
    ''' True with p_ErrorMessage set to Success. On failure it returns False with p_ErrorMessage
    ''' rebuilt from scratch, so any text the caller passed in is discarded either way.
    ''' </summary>
    Public Function LD_Connect4(ByVal p_UserName As String, ByVal p_Password As String, ByVal p_DataString As String, ByRef p_ErrorMessage As String, ByVal pcFieldname As String) As Boolean

        Try

            ' Build the connection
            p_UserName = CommonCryptoEngine.Decrypt(p_UserName, pcFieldname)
            p_Password = CommonCryptoEngine.Decrypt(p_Password, pcFieldname)

            Dim pcConnectString As String

            ' No separator is added after the password, so any separator before the pooling
            ' settings has to come from CCMConstants.OraclePooling4 itself.
            pcConnectString = "Data Source=" & p_DataString & _
                                ";User Id=" & p_UserName & _
                                ";pwd=" & p_Password & _
                                CCMConstants.OraclePooling4

            ' The shared object is replaced before Open runs, so a failed Open leaves
            ' gConnectionOpen4 holding the new, unopened connection. The next GL_OpenConnection4
            ' call will see it as Closed and retry.
            gConnectionOpen4 = New OracleConnection(pcConnectString)

            'OPEN DATABASE
            If gConnectionOpen4.State = ConnectionState.Closed Then
                gConnectionOpen4.Open()
            End If

            p_ErrorMessage = CCMConstants.Success
            LD_Connect4 = True

        Catch ex As OracleException

            ' Oracle failures are logged before the message is composed; the general Exception
            ' branch below does not log.
            Logger.WriteLog(LogCategory.RunTimeError, ex.Message)

            ' Starts the message with the Failed text, and exactly one branch below appends a
            ' detail. For Number 1017 the result is Failed followed by invalidIDPassword.
            p_ErrorMessage = CCMConstants.Failed

            With ex

                If .Number = 19 Then
                    p_ErrorMessage += CCMConstants.serverStopService
                ElseIf .Number = 1005 Then
                    p_ErrorMessage += CCMConstants.nullPassword
                ' Numbers 1014, 1090, 1033 and 12203 all append the same serverStartService text.
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage += CCMConstants.serverStartService
                ElseIf .Number = 1017 Then
                    p_ErrorMessage += CCMConstants.invalidIDPassword
                ElseIf .Number = 1033 Then
                    p_ErrorMessage += CCMConstants.serverStartService
                ElseIf .Number = 1045 Then
                    p_ErrorMessage += CCMConstants.notAllowConnect
                ElseIf .Number = 1925 Then
                    p_ErrorMessage += CCMConstants.invalidName
                ElseIf .Number = 12154 Then
                    p_ErrorMessage += CCMConstants.invalidDBName
                ElseIf .Number = 12203 Then
                    p_ErrorMessage += CCMConstants.serverStartService
                ElseIf .Number = 28000 Then
                    p_ErrorMessage += CCMConstants.accountLocked
                ElseIf .Number = 28001 Then
                    p_ErrorMessage += CCMConstants.pwdExpired
                ElseIf .Number = 28002 Then
                    ' Numbers without a mapped constant, 28002 included, append the driver's own
                    ' message instead.
                    p_ErrorMessage += .Message
                Else
                    p_ErrorMessage += .Message
                End If

            End With

            LD_Connect4 = False

        Catch ex As Exception

            ' Non-Oracle failures land here, including any exception thrown from decryption, which
            ' happens before gConnectionOpen4 is touched. Reflection supplies this method's name,
            ' so the text reads OtherError, the exception message, a line break, then LD_Connect4.
            p_ErrorMessage = CCMConstants.OtherError & ex.Message & vbCrLf & System.Reflection.MethodBase.GetCurrentMethod().Name
            LD_Connect4 = False

        End Try

    End Function

    ''' <summary>
    ''' Reconnects gConnectionOpen4 only when it reports Closed. The logged-in credentials go
    ''' through CryptingEngine.Encrypt, then to LD_Connect4 with an empty field name, which
    ''' LD_Connect4 hands to CommonCryptoEngine.Decrypt. Failures are shown in a message box, not
    ''' passed to the caller.
    ''' </summary>
    Private Function GL_OpenConnection4() As Object

        Try
            If gConnectionOpen4.State = ConnectionState.Closed Then
                pcUsername = CryptingEngine.Encrypt(GV_LoginUser)
                pcPassword = CryptingEngine.Encrypt(GV_LoginPassword)
                ' Uses the first GV_Database entry as the data source; errmsg is set on success
                ' too, but is shown only on failure.
                If LD_Connect4(pcUsername, pcPassword, GV_Database(0), errmsg, "") = False Then
                    MsgBox(errmsg)
                End If
            End If

        Catch ex As Exception
            ' A Nothing gConnectionOpen4 makes the State read above throw, and that exception is
            ' shown here.
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Same steps as LD_Connect4 but builds and opens gConnectionOpen5, with the same pooling
    ''' constant and the same error-number mapping. A change to the mapping in one LD_Connect method
    ''' has to be repeated in the others to keep messages consistent.
    ''' </summary>
    Public Function LD_Connect5(ByVal p_UserName As String, ByVal p_Password As String, ByVal p_DataString As String, ByRef p_ErrorMessage As String, ByVal pcFieldname As String) As Boolean

        Try

            ' Build the connection
            p_UserName = CommonCryptoEngine.Decrypt(p_UserName, pcFieldname)
            p_Password = CommonCryptoEngine.Decrypt(p_Password, pcFieldname)

            Dim pcConnectString As String

            pcConnectString = "Data Source=" & p_DataString & _
                                ";User Id=" & p_UserName & _
                                ";pwd=" & p_Password & _
                                CCMConstants.OraclePooling4

            ' Replaced before Open, so a failed open still leaves a new Closed connection in
            ' gConnectionOpen5 for the next GL_OpenConnection5 check.
            gConnectionOpen5 = New OracleConnection(pcConnectString)

            'OPEN DATABASE
            If gConnectionOpen5.State = ConnectionState.Closed Then
                gConnectionOpen5.Open()
            End If

            p_ErrorMessage = CCMConstants.Success
            LD_Connect5 = True

        Catch ex As OracleException

            Logger.WriteLog(LogCategory.RunTimeError, ex.Message)

            ' Failed text plus one detail chosen by Number, matching the LD_Connect4 mapping.
            p_ErrorMessage = CCMConstants.Failed

            With ex

                If .Number = 19 Then
                    p_ErrorMessage += CCMConstants.serverStopService
                ElseIf .Number = 1005 Then
                    p_ErrorMessage += CCMConstants.nullPassword
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage += CCMConstants.serverStartService
                ElseIf .Number = 1017 Then
                    p_ErrorMessage += CCMConstants.invalidIDPassword
                ElseIf .Number = 1033 Then
                    p_ErrorMessage += CCMConstants.serverStartService
                ElseIf .Number = 1045 Then
                    p_ErrorMessage += CCMConstants.notAllowConnect
                ElseIf .Number = 1925 Then
                    p_ErrorMessage += CCMConstants.invalidName
                ElseIf .Number = 12154 Then
                    p_ErrorMessage += CCMConstants.invalidDBName
                ElseIf .Number = 12203 Then
                    p_ErrorMessage += CCMConstants.serverStartService
                ElseIf .Number = 28000 Then
                    p_ErrorMessage += CCMConstants.accountLocked
                ElseIf .Number = 28001 Then
                    p_ErrorMessage += CCMConstants.pwdExpired
                ElseIf .Number = 28002 Then
                    p_ErrorMessage += .Message
                Else
                    p_ErrorMessage += .Message
                End If

            End With

            LD_Connect5 = False

        Catch ex As Exception

            ' Reflection yields LD_Connect5 here, so the message names this method rather than its
            ' caller.
            p_ErrorMessage = CCMConstants.OtherError & ex.Message & vbCrLf & System.Reflection.MethodBase.GetCurrentMethod().Name
            LD_Connect5 = False

        End Try

    End Function

    ''' <summary>
    ''' Reconnects gConnectionOpen5 through LD_Connect5 when it reports Closed, with the same
    ''' encrypt-then-decrypt credential path and message-box reporting as GL_OpenConnection4.
    ''' </summary>
    Private Function GL_OpenConnection5() As Object

        Try
            If gConnectionOpen5.State = ConnectionState.Closed Then
                pcUsername = CryptingEngine.Encrypt(GV_LoginUser)
                pcPassword = CryptingEngine.Encrypt(GV_LoginPassword)
                If LD_Connect5(pcUsername, pcPassword, GV_Database(0), errmsg, "") = False Then
                    ' The message box only informs the user; nothing that follows depends on which
                    ' button is pressed.
                    Dim msgResult As MsgBoxResult = MsgBox(errmsg)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Same steps as LD_Connect4, but it replaces and opens gConnectionOpen6. It also uses
    ''' OraclePooling4 and reports through the same Success and Failed texts.
    ''' </summary>
    Public Function LD_Connect6(ByVal p_UserName As String, ByVal p_Password As String, ByVal p_DataString As String, ByRef p_ErrorMessage As String, ByVal pcFieldname As String) As Boolean

        Try

            ' Build the connection
            p_UserName = CommonCryptoEngine.Decrypt(p_UserName, pcFieldname)
            p_Password = CommonCryptoEngine.Decrypt(p_Password, pcFieldname)

            Dim pcConnectString As String

            pcConnectString = "Data Source=" & p_DataString & _
                                ";User Id=" & p_UserName & _
                                ";pwd=" & p_Password & _
                                CCMConstants.OraclePooling4

            ' Assigned before Open, so gConnectionOpen6 holds the new connection even when opening
            ' fails.
            gConnectionOpen6 = New OracleConnection(pcConnectString)

            'OPEN DATABASE
            If gConnectionOpen6.State = ConnectionState.Closed Then
                gConnectionOpen6.Open()
            End If

            p_ErrorMessage = CCMConstants.Success
            LD_Connect6 = True

        Catch ex As OracleException

            Logger.WriteLog(LogCategory.RunTimeError, ex.Message)

            ' Failed text plus one detail chosen by Number. 1014, 1090, 1033 and 12203 share
            ' serverStartService, and unmapped numbers add the driver message.
            p_ErrorMessage = CCMConstants.Failed

            With ex

                If .Number = 19 Then
                    p_ErrorMessage += CCMConstants.serverStopService
                ElseIf .Number = 1005 Then
                    p_ErrorMessage += CCMConstants.nullPassword
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage += CCMConstants.serverStartService
                ElseIf .Number = 1017 Then
                    p_ErrorMessage += CCMConstants.invalidIDPassword
                ElseIf .Number = 1033 Then
                    p_ErrorMessage += CCMConstants.serverStartService
                ElseIf .Number = 1045 Then
                    p_ErrorMessage += CCMConstants.notAllowConnect
                ElseIf .Number = 1925 Then
                    p_ErrorMessage += CCMConstants.invalidName
                ElseIf .Number = 12154 Then
                    p_ErrorMessage += CCMConstants.invalidDBName
                ElseIf .Number = 12203 Then
                    p_ErrorMessage += CCMConstants.serverStartService
                ElseIf .Number = 28000 Then
                    p_ErrorMessage += CCMConstants.accountLocked
                ElseIf .Number = 28001 Then
                    p_ErrorMessage += CCMConstants.pwdExpired
                ElseIf .Number = 28002 Then
                    p_ErrorMessage += .Message
                Else
                    p_ErrorMessage += .Message
                End If

            End With

            LD_Connect6 = False

        Catch ex As Exception

            ' Non-Oracle failures are reported with the method name LD_Connect6 appended and are
            ' not logged.
            p_ErrorMessage = CCMConstants.OtherError & ex.Message & vbCrLf & System.Reflection.MethodBase.GetCurrentMethod().Name
            LD_Connect6 = False

        End Try

    End Function

    ''' <summary>
    ''' Reconnects gConnectionOpen6 through LD_Connect6 only when it reports Closed, showing any
    ''' failure text in a message box.
    ''' </summary>
    Private Function GL_OpenConnection6() As Object

        Try
            If gConnectionOpen6.State = ConnectionState.Closed Then
                pcUsername = CryptingEngine.Encrypt(GV_LoginUser)
                pcPassword = CryptingEngine.Encrypt(GV_LoginPassword)
                If LD_Connect6(pcUsername, pcPassword, GV_Database(0), errmsg, "") = False Then
                    MsgBox(errmsg)
                End If
            End If

        Catch ex As Exception
            ' Any exception before or inside the LD_Connect6 call that escapes its own handling,
            ' such as a Nothing connection, is shown here.
            Dim msgResult As MsgBoxResult = MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Same steps as LD_Connect4 for gConnectionOpen7: decrypt, build the string with
    ''' OraclePooling4, replace the shared object, open, and report through p_ErrorMessage.
    ''' </summary>
    Public Function LD_Connect7(ByVal p_UserName As String, ByVal p_Password As String, ByVal p_DataString As String, ByRef p_ErrorMessage As String, ByVal pcFieldname As String) As Boolean

        Try

            ' Build the connection
            p_UserName = CommonCryptoEngine.Decrypt(p_UserName, pcFieldname)
            p_Password = CommonCryptoEngine.Decrypt(p_Password, pcFieldname)

            Dim pcConnectString As String

            pcConnectString = "Data Source=" & p_DataString & _
                                ";User Id=" & p_UserName & _
                                ";pwd=" & p_Password & _
                                CCMConstants.OraclePooling4

            ' Assigned before Open, so a failed open leaves a new Closed connection in
            ' gConnectionOpen7, which GL_OpenConnection7 will retry.
            gConnectionOpen7 = New OracleConnection(pcConnectString)

            'OPEN DATABASE
            If gConnectionOpen7.State = ConnectionState.Closed Then
                gConnectionOpen7.Open()
            End If

            p_ErrorMessage = CCMConstants.Success
            LD_Connect7 = True

        Catch ex As OracleException

            Logger.WriteLog(LogCategory.RunTimeError, ex.Message)

            ' Failed text plus one detail chosen by Number. For example, 12154 yields Failed
            ' followed by invalidDBName.
            p_ErrorMessage = CCMConstants.Failed

            With ex

                If .Number = 19 Then
                    p_ErrorMessage += CCMConstants.serverStopService
                ElseIf .Number = 1005 Then
                    p_ErrorMessage += CCMConstants.nullPassword
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage += CCMConstants.serverStartService
                ElseIf .Number = 1017 Then
                    p_ErrorMessage += CCMConstants.invalidIDPassword
                ElseIf .Number = 1033 Then
                    p_ErrorMessage += CCMConstants.serverStartService
                ElseIf .Number = 1045 Then
                    p_ErrorMessage += CCMConstants.notAllowConnect
                ElseIf .Number = 1925 Then
                    p_ErrorMessage += CCMConstants.invalidName
                ElseIf .Number = 12154 Then
                    p_ErrorMessage += CCMConstants.invalidDBName
                ElseIf .Number = 12203 Then
                    p_ErrorMessage += CCMConstants.serverStartService
                ElseIf .Number = 28000 Then
                    p_ErrorMessage += CCMConstants.accountLocked
                ElseIf .Number = 28001 Then
                    p_ErrorMessage += CCMConstants.pwdExpired
                ElseIf .Number = 28002 Then
                    p_ErrorMessage += .Message
                Else
                    p_ErrorMessage += .Message
                End If

            End With

            LD_Connect7 = False

        Catch ex As Exception

            ' Non-Oracle failures end with the name LD_Connect7 taken from reflection and are not
            ' logged.
            p_ErrorMessage = CCMConstants.OtherError & ex.Message & vbCrLf & System.Reflection.MethodBase.GetCurrentMethod().Name
            LD_Connect7 = False

        End Try

    End Function

    ''' <summary>
    ''' Reconnects gConnectionOpen7 through LD_Connect7 only when it reports Closed; the shared
    ''' pcUsername, pcPassword and errmsg fields are overwritten each time.
    ''' </summary>
    Private Function GL_OpenConnection7() As Object

        Try
            If gConnectionOpen7.State = ConnectionState.Closed Then
                pcUsername = CryptingEngine.Encrypt(GV_LoginUser)
                pcPassword = CryptingEngine.Encrypt(GV_LoginPassword)
                ' The first GV_Database entry is the data source, and the empty field name is
                ' forwarded to decryption inside LD_Connect7.
                If LD_Connect7(pcUsername, pcPassword, GV_Database(0), errmsg, "") = False Then
                    Dim msgResult As MsgBoxResult = MsgBox(errmsg)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

End Class
