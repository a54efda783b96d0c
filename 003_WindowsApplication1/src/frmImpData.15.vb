' Fills an import batch lookup and opens Oracle connections for the import form. Ticking chkCheck
' also ticks the "Check Controls" bar item; in GET mode it loads batch numbers from an import
' response into a lookup. Each open_connectionN wrapper acts only when its global connection is
' closed: it encrypts the stored username and password into the shared un and pw fields and calls
' the matching LD_ConnectN, which decrypts them, opens a new unpooled Oracle connection and
' returns an error text through errmess. Option Compare Text makes every string comparison here
' case-insensitive, including the "Check Controls" and "GET" tests.
Option Compare Text

Imports TORVEDOR.clsImportExport
Imports CCMService.Common

Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mode flag tested against "GET" in chkCheck_CheckedChanged; because comparison is textual,
    ''' "get" or "Get" also selects that branch.
    ''' </summary>
    Private pc_type As String
    ''' <summary>
    ''' Source of the import response string that getBatchNoDataSF turns into the batch lookup's
    ''' data source.
    ''' </summary>
    Private vgImportExport As TORVEDOR.clsImportExport
    ''' <summary>
    ''' Shared scratch fields for every connection wrapper: un and pw hold the encrypted
    ''' credentials, and errmess receives the ByRef error text from the LD_Connect call that was
    ''' made last.
    ''' </summary>
    Private un, pw, errmess As String

    ''' <summary>
    ''' Acts only when the box becomes checked; unchecking leaves the bar items and the batch lookup
    ''' unchanged.
    ''' </summary>
    Private Sub chkCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheck.CheckedChanged
        Dim dsxml As String
        If chkCheck.Checked = True Then

            ' Items are walked as Object, so Caption and Checked are resolved late bound at run
            ' time.
            For Each bi As Object In BarManagerImpdata.Items
                ' Items with an empty caption are skipped before the "Check Controls" test.
                If Not (bi.Caption.ToString = "") Then
                    If bi.Caption = "Check Controls" Then
                        bi.Checked = True
                    End If
                End If
            Next
            ' Reset so a failed or skipped fetch does not leave an earlier response in dsxml.
            dsxml = ""
            ' Batch numbers are loaded only in GET mode; in any other mode only the bar item is
            ' ticked.
            If pc_type = "GET" Then
                chkCheck.Visible = True
                lbldate.Text = "From Import Batch No"
                lebatchno.Visible = True
                With lebatchno
                    ' Fetches the import response for pro_code, the ledpcode text and gUsercode.
                    ' The 1 and the blank argument are passed as they stand.
                    dsxml = vgImportExport.getImportcdslResponse(pro_code, 1, ledpcode.Text, "", gUsercode)
                    .Properties.DataSource = getBatchNoDataSF(dsxml, gUsercode)
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With AutoComplete search and no drop-down, the user types a batch number and
                    ' the editor completes it from the data source without showing a popup list.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.ShowPopupShadow = False
                    ' The column is added only on the first load, so checking the box again does
                    ' not stack duplicate "Import Batch No" columns.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("import_batchno", 20, "Import Batch No"))
                    End If
                    ' Display and value both use import_batchno, so the editor's value is the
                    ' batch number exactly as shown.
                    .Properties.DisplayMember = "import_batchno"
                    .Properties.ValueMember = "import_batchno"
                End With

            End If
        End If
    End Sub

    ''' <summary>
    ''' Reconnects gConnectionOpen1 with the stored username and password against gConstr(0). Errors
    ''' are shown in a message box rather than thrown to the caller.
    ''' </summary>
    Private Function open_connection1()
        Try
            ' State 0 is ConnectionState.Closed, so an open connection is left alone. If
            ' gConnectionOpen1 is Nothing, reading State throws, and the Catch below shows that
            ' message.
            If gConnectionOpen1.State = 0 Then 'Check connection 'Closed
                ' The credentials are encrypted here only to be decrypted again in LD_Connect1, so
                ' the CryptingEngine and CommonCryptoEngine calls must round-trip for the field
                ' name passed.
                un = CryptingEngine.Encrypt(username)
                pw = CryptingEngine.Encrypt(password)
                If Not LD_Connect1(un, pw, gConstr(0), errmess, "") Then
                    MsgBox(errmess)
                End If
            End If
        Catch ex As Exception
            Dim ret As MsgBoxResult = MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns True and sets p_ErrorMessage to gsMsg_Success once a new connection opens. On
    ''' failure it returns False with a message built from the exception. The global
    ''' gConnectionOpen1 is replaced by the new connection object before Open is tried.
    ''' </summary>
    Public Function LD_Connect1(ByVal p_UserName As String, ByVal p_Password As String, ByVal p_DataString As String, ByRef p_ErrorMessage As String, ByVal pcFieldname As String) As Boolean
        Try
            p_UserName = CommonCryptoEngine.Decrypt(p_UserName, pcFieldname)
            p_Password = CommonCryptoEngine.Decrypt(p_Password, pcFieldname)

            Dim strCon As String
            ' Pooling=false makes every Open create a fresh physical session, and Connection
            ' Timeout=300 allows up to 300 seconds for it.
            strCon = "Data Source=" & p_DataString & ";Persist Security Info=False; User ID= " & p_UserName & ";Connection Timeout=300;Password=" & p_Password & "; Pooling=false"

            gConnectionOpen1 = New Oracle.ManagedDataAccess.Client.OracleConnection(strCon)
            ' A newly constructed connection starts Closed, so Open runs on every call that
            ' reaches this line.
            If gConnectionOpen1.State = ConnectionState.Closed Then 'Check connection 'Closed
                gConnectionOpen1.Open() 'Open connection
            End If
            p_ErrorMessage = gsMsg_Success
            LD_Connect1 = True
        Catch ex As Oracle.ManagedDataAccess.Client.OracleException
            Logger.WriteLog(LogCategory.Framework, ex.Message)
            p_ErrorMessage = gsMsg_Invalid
            With ex
                ' Each listed error number appends its matching message constant. For example,
                ' Number 1017 yields gsMsg_Invalid followed by gsMsg_InvalLogin. Number 28002 and
                ' any unlisted number append the exception's own Message instead.
                If .Number = 19 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_SrvNotAvail
                ElseIf .Number = 1005 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_MandUsern
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_InsufPriv
                ElseIf .Number = 1017 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_InvalLogin
                ElseIf .Number = 1033 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_InitLogon
                ElseIf .Number = 1045 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_ConnectPriv
                ElseIf .Number = 1925 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_CreateRole
                ElseIf .Number = 12154 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_SrvNotFound
                ElseIf .Number = 12203 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_TCPNotAvail
                ElseIf .Number = 28000 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_AcctLocked
                ElseIf .Number = 28001 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_Expired
                ElseIf .Number = 28002 Then
                    p_ErrorMessage = p_ErrorMessage & .Message
                Else
                    p_ErrorMessage = p_ErrorMessage & .Message
                End If
            End With
            LD_Connect1 = False
        Catch ex As Exception
            p_ErrorMessage = gsMsg_ErrorInFunction & ex.Message & " Function : " & System.Reflection.MethodBase.GetCurrentMethod().Name
            LD_Connect1 = False
        End Try
    End Function

    ''' <summary>
    ''' Same reconnect pattern as open_connection1, applied to gConnectionOpen2 through LD_Connect2
    ''' with the same credentials and gConstr(0).
    ''' </summary>
    Private Function open_connection2()
        Try
            If gConnectionOpen2.State = 0 Then 'Check connection 'Closed
                un = CryptingEngine.Encrypt(username)
                pw = CryptingEngine.Encrypt(password)
                If Not LD_Connect2(un, pw, gConstr(0), errmess, "") Then
                    Dim ret As MsgBoxResult = MsgBox(errmess)
                End If
            End If
        Catch ex As Exception
            Dim ret As MsgBoxResult = MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same steps as LD_Connect1, but the result is stored in gConnectionOpen2, and "LD_Connect2"
    ''' is the method name used in the generic error text.
    ''' </summary>
    Public Function LD_Connect2(ByVal p_UserName As String, ByVal p_Password As String, ByVal p_DataString As String, ByRef p_ErrorMessage As String, ByVal pcFieldname As String) As Boolean
        Try
            p_UserName = CommonCryptoEngine.Decrypt(p_UserName, pcFieldname)
            p_Password = CommonCryptoEngine.Decrypt(p_Password, pcFieldname)

            Dim strCon As String
            strCon = "Data Source=" & p_DataString & ";Persist Security Info=False; User ID= " & p_UserName & ";Connection Timeout=300;Password=" & p_Password & "; Pooling=false"

            ' Replaces whatever gConnectionOpen2 held before, so callers that kept the previous
            ' object do not see the new session.
            gConnectionOpen2 = New Oracle.ManagedDataAccess.Client.OracleConnection(strCon)
            If gConnectionOpen2.State = ConnectionState.Closed Then 'Check connection 'Closed
                gConnectionOpen2.Open() 'Open connection
            End If
            p_ErrorMessage = gsMsg_Success
            LD_Connect2 = True
        Catch ex As Oracle.ManagedDataAccess.Client.OracleException
            Logger.WriteLog(LogCategory.Framework, ex.Message)
            p_ErrorMessage = gsMsg_Invalid
            With ex
                If .Number = 19 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_SrvNotAvail
                ElseIf .Number = 1005 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_MandUsern
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_InsufPriv
                ElseIf .Number = 1017 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_InvalLogin
                ElseIf .Number = 1033 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_InitLogon
                ElseIf .Number = 1045 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_ConnectPriv
                ElseIf .Number = 1925 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_CreateRole
                ElseIf .Number = 12154 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_SrvNotFound
                ElseIf .Number = 12203 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_TCPNotAvail
                ElseIf .Number = 28000 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_AcctLocked
                ElseIf .Number = 28001 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_Expired
                ElseIf .Number = 28002 Then
                    p_ErrorMessage = p_ErrorMessage & .Message
                Else
                    p_ErrorMessage = p_ErrorMessage & .Message
                End If
            End With
            LD_Connect2 = False
        Catch ex As Exception
            ' Non-Oracle errors skip the logger and report the method name LD_Connect2 in the
            ' message.
            p_ErrorMessage = gsMsg_ErrorInFunction & ex.Message & " Function : " & System.Reflection.MethodBase.GetCurrentMethod().Name
            LD_Connect2 = False
        End Try
    End Function
    ''' <summary>
    ''' Same reconnect pattern as open_connection1, applied to gConnectionOpen3 through LD_Connect3.
    ''' </summary>
    Private Function open_connection3()
        Try
            If gConnectionOpen3.State = 0 Then 'Check connection 'Closed
                un = CryptingEngine.Encrypt(username)
                pw = CryptingEngine.Encrypt(password)
                If Not LD_Connect3(un, pw, gConstr(0), errmess, "") Then
                    MsgBox(errmess)
                End If
            End If
        Catch ex As Exception
            Dim ret As MsgBoxResult = MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same steps as LD_Connect1, storing the new connection in gConnectionOpen3, with error
    ''' numbers mapped to the same message constants.
    ''' </summary>
    Public Function LD_Connect3(ByVal p_UserName As String, ByVal p_Password As String, ByVal p_DataString As String, ByRef p_ErrorMessage As String, ByVal pcFieldname As String) As Boolean
        Try
            p_UserName = CommonCryptoEngine.Decrypt(p_UserName, pcFieldname)
            p_Password = CommonCryptoEngine.Decrypt(p_Password, pcFieldname)

            Dim strCon As String
            strCon = "Data Source=" & p_DataString & ";Persist Security Info=False; User ID= " & p_UserName & ";Connection Timeout=300;Password=" & p_Password & "; Pooling=false"

            gConnectionOpen3 = New Oracle.ManagedDataAccess.Client.OracleConnection(strCon)
            If gConnectionOpen3.State = ConnectionState.Closed Then 'Check connection 'Closed
                gConnectionOpen3.Open() 'Open connection
            End If
            p_ErrorMessage = gsMsg_Success
            LD_Connect3 = True
        Catch ex As Oracle.ManagedDataAccess.Client.OracleException
            ' The log entry holds only the exception message, not the error number used for the
            ' mapping below.
            Logger.WriteLog(LogCategory.Framework, ex.Message)
            p_ErrorMessage = gsMsg_Invalid
            With ex
                If .Number = 19 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_SrvNotAvail
                ElseIf .Number = 1005 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_MandUsern
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_InsufPriv
                ElseIf .Number = 1017 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_InvalLogin
                ElseIf .Number = 1033 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_InitLogon
                ElseIf .Number = 1045 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_ConnectPriv
                ElseIf .Number = 1925 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_CreateRole
                ElseIf .Number = 12154 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_SrvNotFound
                ElseIf .Number = 12203 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_TCPNotAvail
                ElseIf .Number = 28000 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_AcctLocked
                ElseIf .Number = 28001 Then
                    p_ErrorMessage = p_ErrorMessage & gsMsg_Expired
                ElseIf .Number = 28002 Then
                    p_ErrorMessage = p_ErrorMessage & .Message
                Else
                    p_ErrorMessage = p_ErrorMessage & .Message
                End If
            End With
            LD_Connect3 = False
        Catch ex As Exception
            ' The method name in this text is LD_Connect3, which tells reports from this
            ' connection apart from the other two.
            p_ErrorMessage = gsMsg_ErrorInFunction & ex.Message & " Function : " & System.Reflection.MethodBase.GetCurrentMethod().Name
            LD_Connect3 = False
        End Try
    End Function

    ''' <summary>
    ''' Same reconnect pattern, applied to gConnectionOpen4 through LD_Connect4 with the shared
    ''' credentials and gConstr(0).
    ''' </summary>
    Private Function open_connection4()
        Try
            ' Only a closed connection (State 0) is reopened, and a Nothing connection ends in the
            ' Catch message box.
            If gConnectionOpen4.State = 0 Then 'Check connection 'Closed
                un = CryptingEngine.Encrypt(username)
                pw = CryptingEngine.Encrypt(password)
                If Not LD_Connect4(un, pw, gConstr(0), errmess, "") Then
                    MsgBox(errmess)
                End If
            End If
        Catch ex As Exception
            Dim ret As MsgBoxResult = MsgBox(ex.Message)
        End Try
    End Function
End Class
