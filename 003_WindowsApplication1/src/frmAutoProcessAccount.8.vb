' Runs one stored procedure for an account registration code on a caller-supplied Oracle
' connection and turns its text reply into a success flag and message. Failures, thrown or
' reported, come back as False with a message rather than escaping.
Option Compare Text

Imports CCMService.Common
Imports ZENSATROBusiness.Common
Imports ZENSATROBusiness.DataAccess
Imports ZENSATROBusiness.RegionMaintenance
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

#Region "- Begin Auto Change Commission -"
    Private Function SetAcctOSById(pConnection As OracleConnection, pAcctRegistrationCode As String) As Tuple(Of Boolean, String)
        Try
            ' Entries are positional and follow the procedure's parameter order; only the last one
            ' carries the account code.
            Dim oParameters As New ArrayList
            With oParameters
                'Parameter 1 : p_acct_registration_code
                .Add("$ENCODE$" & 68702)
                'Parameter 2 : p_user_id
                .Add("$ENCODE$" & 1930173)
                'Parameter 3 : p_ip
                .Add("$ENCODE$" & 1930198)
                'Parameter 4 : p_out_err_code	
                .Add("$ENCODE$" & 1846752)
                'Parameter 5 : p_out_err_message	
                .Add("$ENCODE$" & 1846783)
                'Parameter 6 : p_remarks
                .Add("$ENCODE$" & 1930237)
                'Parameter 7 : p_event_id
                .Add("$ENCODE$" & 1930278 & pAcctRegistrationCode)
            End With
            ' The connection is passed in, so the caller owns opening and closing it.
            Dim sResult As String = g_FuncDB.ExecuteStoreEx("$ENCODE$" & 1846935, oParameters, g_OraClientOpt.IsUseDePassword, g_OraClientOpt.UserID, g_OraClientOpt.password(0), 1, pConnection)

            ' The first two characters act as a status code and the rest is the message; a reply
            ' shorter than two characters throws and lands in the Catch.
            If sResult.Substring(0, 2) <> "$ENCODE$" & 2104 Then
                ' One specific whole reply is replaced by a fixed message instead of being
                ' returned raw.
                If sResult.Trim() = "$ENCODE$" & 1846978 Then
                    Return New Tuple(Of Boolean, String)(False, "$ENCODE$" & 1847112)
                Else
                    Return New Tuple(Of Boolean, String)(False, sResult.Substring(2))
                End If
            Else
                Return New Tuple(Of Boolean, String)(True, sResult.Substring(2))
            End If
        Catch ex As Exception
            ' The error is logged with the account code and not rethrown, so the caller only sees
            ' False and the exception text.
            Logger.WriteLog(LogCategory.ERROR, "$ENCODE$" & 1930313 & pAcctRegistrationCode & "$ENCODE$" & 1930376 & ex.Message & "$ENCODE$" & 1930383 & ex.StackTrace)
            Return New Tuple(Of Boolean, String)(False, ex.Message)
        End Try


    End Function
#End Region

End Class
