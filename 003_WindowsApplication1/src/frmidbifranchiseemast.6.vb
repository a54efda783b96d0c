' Drives a franchise master maintenance form: it fills the region, branch, city and state lookups
' from the lookup tables, loads the branch master rows for display, and checks required fields
' when focus leaves them. When FC_General_Encrypt_Decript is set, each query gets a random salt
' comment and is encrypted before it is sent. FC_StrFormTag selects the mode: in two tag values
' the focus checks run and keyboard navigation is off, and in any other value it is the reverse.
' Option Compare Text makes these tag comparisons case-insensitive.
Option Compare Text

Imports System.Security.Cryptography
Imports DevExpress.XtraEditors
Imports CCMServices
Imports CCMService.Common
Imports CCMService.Common.CommonEnumerations
Imports CCMService.Entity

Partial Public Class frmidbifranchiseemast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Form mode tag. Both the focus validators and the KeyDown navigation compare it against the
    ''' same two A.B values.
    ''' </summary>
    Dim FC_StrFormTag As String
    ''' <summary>
    ''' While True, the LostFocus validators do nothing, so fields can change focus without raising
    ''' error prompts.
    ''' </summary>
    Dim Flag_En_Disable_Event As Boolean

    ''' <summary>
    ''' Returns a value in [0, 1) from a cryptographic generator rather than from VB's Rnd.
    ''' </summary>
    Private Function FC_Secure_Rnd() As Single
        Dim Bytes(3) As Byte
        Using Rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            Rng.GetBytes(Bytes)
        End Using
        ' Dropping the low 8 bits leaves a 24-bit integer from 0 to 16777215, and dividing by 2^24
        ' scales it below 1. All 0xFF bytes give 16777215 / 16777216 ≈ 0.99999994, which still
        ' fits exactly in a Single.
        Return CSng((BitConverter.ToUInt32(Bytes, 0) >> 8) / 16777216.0)
    End Function

    ''' <summary>
    ''' Each block builds one query that returns "CODE - NAME" strings, salts and encrypts it if
    ''' needed, and loads it into its lookup through AddValueToLookupDynamic. Only the last Flag
    ''' result is kept.
    ''' </summary>
    Private Sub FC_Populate_Combo()
        Dim StrSQL As String = ""
        StrSQL = StrSQL & Chr(13) & " select(REGION_CODE  ||' - '|| REGION_NAME)REGION_CODE from CCM_LK_REGION_MAST WHERE STATUS='O' order by REGION_CODE"
        ' The trailing Chr(13) line makes the salt's "--" comment start on its own line, so it
        ' cannot comment out the query text above it.
        StrSQL = StrSQL & Chr(13) & " "
        If FC_General_Encrypt_Decript Then
            ' A fresh salt per query makes identical SQL produce different text before EncryptSql
            ' runs.
            FC_Sql_Salt = CStr(FC_Secure_Rnd())
            StrSQL = StrSQL & " --" & FC_Sql_Salt
            Logger.WriteLog(LogCategory.INT1, StrSQL)
            StrSQL = CommonCryptoEngine.EncryptSql(StrSQL, "ENCRYPTION_KEY_PLACEHOLDER") ''Encrypted
            Logger.WriteLog(LogCategory.INT1, StrSQL)
        End If
        ' Passes the same encrypt flag so the callee knows whether StrSQL is ciphertext.
        Dim Flag As String = AddValueToLookupDynamic(leRegionCode, StrSQL, DB_User, DB_Password, ConBr(0), Nothing, FC_General_Encrypt_Decript)
        StrSQL = ""
        StrSQL = StrSQL & Chr(13) & " select(BRANCH_CODE  ||' - '|| BRANCH_NAME)BRANCH_CODE from CCM_LK_BRANCH_MAST WHERE STATUS='O' order by BRANCH_CODE"
        StrSQL = StrSQL & Chr(13) & " "
        If FC_General_Encrypt_Decript Then
            FC_Sql_Salt = CStr(FC_Secure_Rnd())
            StrSQL = StrSQL & " --" & FC_Sql_Salt
            Logger.WriteLog(LogCategory.INT1, StrSQL)
            StrSQL = CommonCryptoEngine.EncryptSql(StrSQL, "ENCRYPTION_KEY_PLACEHOLDER") ''Encrypted
            Logger.WriteLog(LogCategory.INT1, StrSQL)
        End If
        Flag = AddValueToLookupDynamic(leBranchCode, StrSQL, DB_User, DB_Password, ConBr(0), Nothing, FC_General_Encrypt_Decript)
        StrSQL = ""
        StrSQL = StrSQL & Chr(13) & " select (CITY_CODE  ||' - '|| CITY_NAME) CITY_CODE from CCM_LK_CITY_MAST WHERE STATUS='O' order by CITY_CODE"
        StrSQL = StrSQL & Chr(13) & " "
        If FC_General_Encrypt_Decript Then
            FC_Sql_Salt = CStr(FC_Secure_Rnd())
            StrSQL = StrSQL & " --" & FC_Sql_Salt
            Logger.WriteLog(LogCategory.INT1, StrSQL)
            StrSQL = CommonCryptoEngine.EncryptSql(StrSQL, "ENCRYPTION_KEY_PLACEHOLDER") ''Encrypted
            Logger.WriteLog(LogCategory.INT1, StrSQL)
        End If
        Flag = AddValueToLookupDynamic(leCityMast, StrSQL, DB_User, DB_Password, ConBr(0), Nothing, FC_General_Encrypt_Decript)
        StrSQL = ""
        ' Unlike the other three lookups, states are filtered on CD_IMD_NR_RBI and have no ORDER
        ' BY, so row order is whatever the database returns.
        StrSQL = StrSQL & Chr(13) & " select (CD_STATE_CODE  ||' - '|| CD_STATE_NAME) CD_STATE_CODE from CCM_LK_STATE_MAST Where CD_IMD_NR_RBI='1' AND CD_STATE_NAME IS NOT  NULL "
        StrSQL = StrSQL & Chr(13) & " "
        If FC_General_Encrypt_Decript Then
            FC_Sql_Salt = CStr(FC_Secure_Rnd())
            StrSQL = StrSQL & " --" & FC_Sql_Salt
            Logger.WriteLog(LogCategory.INT1, StrSQL)
            StrSQL = CommonCryptoEngine.EncryptSql(StrSQL, "ENCRYPTION_KEY_PLACEHOLDER") ''Encrypted
            Logger.WriteLog(LogCategory.INT1, StrSQL)
        End If
        Flag = AddValueToLookupDynamic(leStateMast, StrSQL, DB_User, DB_Password, ConBr(0), Nothing, FC_General_Encrypt_Decript)
    End Sub

    ''' <summary>
    ''' Copies a column from the currently selected region row into the name box, then disables the
    ''' box so it cannot be edited by hand.
    ''' </summary>
    Private Sub ctxtRegionName_GotFocus(sender As Object, e As EventArgs)
        ctxtRegionName.Text = leRegionCode.GetColumnValue(A.B("B.m#v"))
        ctxtRegionName.Enabled = False
    End Sub

    Private Sub ctxtBranchName_GotFocus(sender As Object, e As EventArgs)
        ctxtBranchName.Text = leBranchCode.GetColumnValue(A.B("B.E+v"))
        ctxtBranchName.Enabled = False
    End Sub

    ''' <summary>
    ''' In the two validating modes, a blank region code shows an error box and pulls focus back to
    ''' the lookup.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(sender As Object, e As EventArgs)
        If Not Flag_En_Disable_Event Then
            ' Text is trimmed first, so a value of only spaces counts as blank.
            If leRegionCode.Text.Trim() = "" And (FC_StrFormTag = A.B("B.H#v") Or FC_StrFormTag = A.B("B.f#v")) Then
                Dim res As DialogResult = XtraMessageBox.Show(A.B("B.w'v"), A.B("B.&'v") & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim FcFn As Boolean = leRegionCode.Focus
                Exit Sub
            End If
        End If
    End Sub

    Private Sub leBranchCode_LostFocus(sender As Object, e As EventArgs)
        If Not Flag_En_Disable_Event Then
            If leBranchCode.Text.Trim() = "" And (FC_StrFormTag = A.B("B.H#v") Or FC_StrFormTag = A.B("B.f#v")) Then
                Dim res As DialogResult = XtraMessageBox.Show(A.B("B.4om"), A.B("B.&'v") & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                leBranchCode.Focus()
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rejects the pin code in the validating modes whenever Vb_Like_Validation_L returns True for
    ''' its text, then refocuses the box.
    ''' </summary>
    Private Sub ctxtPinCode_LostFocus(sender As Object, e As EventArgs)
        If Not Flag_En_Disable_Event Then
            If FC_StrFormTag = A.B("B.H#v") Or FC_StrFormTag = A.B("B.f#v") Then
                If Vb_Like_Validation_L(ctxtPinCode.Text) = True Then
                    Dim res As DialogResult = XtraMessageBox.Show(A.B("B.D4m"), A.B("B.&'v") & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim FcFn As Boolean = ctxtPinCode.Focus
                    Exit Sub
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs when Event_Filling_Data is raised. It loads every branch master row and hands them to
    ''' FC_BindDataToForm. Any exception is reported through ShowExceptionMsg and is not thrown
    ''' further.
    ''' </summary>
    Private Sub FC_Filling_Data() Handles Me.Event_Filling_Data
        Try

            Dim DtFun_Temp As DataTable
            Dim StrSQL As String = "", StrFunctionCode As String = ""

            StrSQL = ""
            ' The ordered inner query is wrapped in SELECT * so the result keeps branch-code
            ' order.
            StrSQL = StrSQL & Chr(13) & " SELECT * FROM("
            StrSQL = StrSQL & Chr(13) & " SELECT BRANCH_CODE,REGION_CODE,BRANCH_NAME,ADDRESS1,"
            StrSQL = StrSQL & Chr(13) & " RBI_CODE,CITY_CODE,CITY_NAME,CREATION_DATE,STATUS,STATUS_CHNG_DATE,"
            StrSQL = StrSQL & Chr(13) & " PIN_CODE, REGION_NAME, STATE_CODE, STATE_NAME  "
            StrSQL = StrSQL & Chr(13) & " FROM CCM_LK_BRANCH_MAST ORDER BY BRANCH_CODE)    "
            StrSQL = StrSQL & Chr(13) & " "
            If FC_General_Encrypt_Decript Then
                FC_Sql_Salt = CStr(FC_Secure_Rnd())
                StrSQL = StrSQL & " --" & FC_Sql_Salt
                Logger.WriteLog(LogCategory.INT1, StrSQL)
                StrSQL = CommonCryptoEngine.EncryptSql(StrSQL, "ENCRYPTION_KEY_PLACEHOLDER") ''Encrypted
                Logger.WriteLog(LogCategory.INT1, StrSQL)
            End If

            'Execute The sql
            DtFun_Temp = ReturnDataTable_Lk(StrSQL, FC_General_Encrypt_Decript)
            ' A Nothing or empty table leaves the form's current contents unchanged.
            If DtFun_Temp IsNot Nothing Then
                If DtFun_Temp.Rows.Count > 0 Then
                    FC_BindDataToForm(DtFun_Temp, Me, True, Nothing, Nothing, False, True, False)
                End If
            End If
        Catch ex As Exception
            Call ShowExceptionMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When maximized, this form pushes frmMenu's logo panel, picture and motto label to the back.
    ''' The Minimized and Normal branch changes nothing.
    ''' </summary>
    Private Sub frmidbifranchiseemast_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If WindowState = FormWindowState.Maximized Then
            With frmMenu
                .PicApexLogo.SendToBack()
                .PnlCntrApexlogo.SendToBack()
                .lblapexMoto.SendToBack()
            End With
        ElseIf WindowState = FormWindowState.Minimized Or WindowState = FormWindowState.Normal Then
            With frmMenu
            End With
        End If
    End Sub

    Private Sub frmidbifranchiseemast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Keys P and N step the navigator to the previous or next record, but only outside the two
        ' validating modes.
        If FC_StrFormTag <> A.B("B.H#v") And FC_StrFormTag <> A.B("B.f#v") Then
            If e.KeyCode = Keys.P Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Prev)
            ElseIf e.KeyCode = Keys.N Then
                DNFillDisplay.Buttons.DoClick(DNFillDisplay.Buttons.Next)
            ElseIf e.KeyCode = Keys.F1 Then
                ' Opens the help file at StartupPath plus HelpOpenOrNot, using the form's Tag as
                ' the topic id.
                Help.ShowHelp(Me, Application.StartupPath & HelpOpenOrNot, HelpNavigator.TopicId, Me.Tag)
            End If
        End If
    End Sub
End Class
