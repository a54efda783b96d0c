' Opens an Oracle connection for the form from stored credentials and reports the outcome as a
' text message. btConnectOtoritas_Click acts only while the shared gConnectionOpen8 connection is
' closed. It encrypts the clientlevel user name and password, then passes them, the first
' ServerProd entry and an empty field name to LD_Connect8. LD_Connect8 decrypts both values,
' replaces gConnectionOpen8 with a new OracleConnection and opens it, returning True or False with
' a matching text in its ByRef message.
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Windows.Forms
Imports DevExpress.XtraEditors.XtraForm
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Views.BandedGrid


Partial Public Class frmLDClientImport
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Carry the encrypted credentials and the last connection text from the click routine into
    ''' LD_Connect8; each attempt made while the connection is closed overwrites them.
    ''' </summary>
    Private v_usernameConnCrypt As String
    Private v_passConnCrypt As String
    Private v_errMsgConn As String

    ''' <summary>
    ''' Every exit path assigns p_ErrorMessage. pcFieldname goes as the second argument to both
    ''' Decrypt calls.
    ''' </summary>
    Public Function LD_Connect8(ByVal p_UserName As String, _
                                ByVal p_Password As String, _
                                ByVal p_DataString As String, _
                                ByRef p_ErrorMessage As String, _
                                ByVal pcFieldname As String) As Boolean

        Try
            Dim lcUname As String
            Dim lcPasswd As String

            lcUname = CommonCryptoEngine.Decrypt(p_UserName, pcFieldname)
            lcPasswd = CommonCryptoEngine.Decrypt(p_Password, pcFieldname)

            ' With data string X, user u and password p this yields "Data Source=X;user
            ' id=u;password=p"; the trailing empty string adds nothing.
            Dim Constring As String = "Data Source=" & _
                        p_DataString & ";user id=" & _
                        lcUname & ";password=" & _
                        lcPasswd & ""

            ' A newly constructed connection starts Closed, so the state check below always leads
            ' to Open, and an open failure jumps to the catch blocks.
            gConnectionOpen8 = New OracleConnection(Constring)

            If gConnectionOpen8.State = ConnectionState.Closed Then
                gConnectionOpen8.Open()
            End If

            p_ErrorMessage = "Koneksi berhasil."

            LD_Connect8 = True

            Exit Function

        Catch oraEx As OracleException
            ' Only Oracle errors are logged; the general catch below does not call Logger.
            Logger.WriteLog(LogCategory.Error, oraEx.Message)
            ' The message is reset to the failure prefix, then one detail chosen by the error
            ' number is appended with no separator. For example, number 1017 gives the prefix
            ' followed directly by the user and password mismatch text.
            p_ErrorMessage = "Koneksi gagal."

            With oraEx
                If .Number = 19 Then
                    p_ErrorMessage += "Jangan jalankan aplikasi dengan berapa shift" & _
                                    "Gunakan shift terakhir" & _
                                    Chr(13) & _
                                    vbCrLf & _
                                    "Number of LISENCE is over"
                ElseIf .Number = 1005 Then
                    p_ErrorMessage += "Jangan Gunakan Password Kosong"
                ' Numbers 1014, 1090, 12154 and 12203 all append the same two-line server text,
                ' split by Chr(13) followed by vbCrLf.
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage += "SERVER TIDAK DITEMUKAN" & _
                                    Chr(13) & _
                                    vbCrLf & _
                                    "PERIKSA KEMBALI KONEKSI JARINGAN"
                ElseIf .Number = 1017 Then
                    p_ErrorMessage += "Nama User dan Password Tidak Cocok"
                ElseIf .Number = 1033 Then
                    p_ErrorMessage += "Server sedang maintenance. Silahkan coba beberapa saat lagi"
                ElseIf .Number = 1045 Then
                    p_ErrorMessage += "Kurangnya Hak Akses Read/Execute"
                ElseIf .Number = 1925 Then
                    p_ErrorMessage += "tidak dapat membuat roles dengan password, lincense is expire"
                ElseIf .Number = 12154 Then
                    p_ErrorMessage += "SERVER TIDAK DITEMUKAN" & _
                                    Chr(13) & _
                                    vbCrLf & _
                                    "PERIKSA KEMBALI KONEKSI JARINGAN"
                ElseIf .Number = 12203 Then
                    p_ErrorMessage += "SERVER TIDAK DITEMUKAN" & _
                                    Chr(13) & _
                                    vbCrLf & _
                                    "PERIKSA KEMBALI KONEKSI JARINGAN"
                ElseIf .Number = 28000 Then
                    p_ErrorMessage += "AKUN TERKUNCI, MOHON HUBUGI ADMINISTRATOR untuk membuka kunci"
                ElseIf .Number = 28001 Then
                    p_ErrorMessage += "password kadaluarsa, Segera ganti password anda"
                ' Number 28002 and any unmatched number append the driver's own message instead of
                ' a fixed text.
                ElseIf .Number = 28002 Then
                    p_ErrorMessage += .Message
                Else
                    p_ErrorMessage += .Message
                End If
            End With

            LD_Connect8 = False

            Exit Function
        Catch ex As Exception
            ' Reflection supplies the name of the running method, which here is LD_Connect8.
            p_ErrorMessage = "Koneksi gagal." & Chr(13) & _
                             ex.Message & Chr(13) & _
                             "Program Name : " & System.Reflection.MethodBase.GetCurrentMethod().Name

            LD_Connect8 = False

            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' If gConnectionOpen8 is already open, nothing is attempted and no message is shown.
    ''' </summary>
    Private Function btConnectOtoritas_Click()
        Try
            If gConnectionOpen8.State = ConnectionState.Closed Then
                ' The credentials are encrypted with CryptingEngine here but decrypted inside
                ' LD_Connect8 with CommonCryptoEngine and an empty field name, so a login works
                ' only if those two calls reverse each other.
                v_usernameConnCrypt = CryptingEngine.Encrypt(clientlevel.LDUsername)
                v_passConnCrypt = CryptingEngine.Encrypt(clientlevel.LDPassword)

                'Connecting to Oracle
                If LD_Connect8(v_usernameConnCrypt, _
                               v_passConnCrypt, _
                               clientlevel.ServerProd(0), v_errMsgConn, "") = False Then

                    ' LD_Connect8 reports its failures through v_errMsgConn rather than throwing,
                    ' so this box shows the mapped failure text.
                    MsgBox(v_errMsgConn)
                End If
            End If
        Catch ex As Exception
            ' Catches exceptions thrown outside LD_Connect8's own handling, such as those from the
            ' state check or the encryption calls.
            MsgBox(ex.Message)
        End Try
    End Function

End Class
