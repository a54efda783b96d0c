' Handles the toolbar actions of a NACH registration entry form: starting a new record, picking an
' existing one to modify, preparing a record for saving, checking required fields and closing. Add
' and Modify both build SQL text. For the ORA database type they append a random session value,
' encrypt the text, then run it or hand it to a browse dialog. Add fills default dates and the
' first utility and sponsor bank pair, while Modify passes the chosen row's return string to
' masterLoad. Toolbar buttons are switched by their Tag text, and Option Compare Text makes every
' = string test in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmNachRegistrationEntry
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Toolbar helper and common-function helper; MnuClose sets both to Nothing, so no handler here
    ''' can run usefully after a confirmed close.
    ''' </summary>
    Private LD_Tran As LDToolBar
    Private LDFunction As LDcommonFunctions
    Private c_CloseNow As Boolean
    Private b_confirmclose As Boolean
    ''' <summary>
    ''' Reset to an empty string by both Add and Save-Copy-New before they change the form's state.
    ''' </summary>
    Private FormCallLogic As String
    Private updateTable As DataTable

    Private Sub MnuADD_Click() Handles MnuADD.ItemClick
        Try
            Dim strQuery As String = String.Empty
            Dim strErrMsg As String = String.Empty
            ' Controls are cleared before the defaults below are written, so the dates, status and
            ' codes are not wiped by the clear.
            LDFunction.LD_ClearControls(Me)
            FormCallLogic = ""
            LD_ReadOnly_new(Me, False)
            LD_Tran.LD_EnableDisableToolBar(brMainMenu, "")
            ' Tag tests are case-insensitive here, so a tag written as "hout" is also disabled.
            For Each Item In brMainMenu.Items
                If Item.Tag = "HOUT" Then
                    Item.Enabled = False
                End If
            Next

            ddpstartdate.DateTime = Date.Today
            ddpenddate.DateTime = Date.Today
            dModdate.Properties.ReadOnly = True
            ' Uses the culture's short date format, without the time part.
            dModdate.Text = DateTime.Today.ToShortDateString()
            Me.ctxtUCC.Focus()
            ' The status text must match "1 - Active" exactly, spaces included, because
            ' MnuSaveCopyNew_Click compares against this same text.
            Me.CboStatus.Text = "1 - Active"

            strQuery = ""
            strQuery = "SELECT     U.UTILITY_CODE, U.UTILITY_DESC, B.SPONSER_BANK_CODE    FROM VACCMSERV_LD_MASTER_UTILITY_BK_LINK B  INNER JOIN CCMSERV_LD_MASTER_UTILITY U ON U.UTILITY_SERIAL_NO = B.UTILITY_SERIAL_NO"
            If GblDBType = "ORA" Then
                ' Four random bytes become a UInt32; shifting right by 8 keeps 24 bits (0 to
                ' 16777215), and dividing by 16777216 gives a value in [0, 1). Example: 0x80000000
                ' >> 8 = 8388608, and 8388608 / 16777216 = 0.5, stored as "0.5".
                Dim keyBytes(3) As Byte
                Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                    rng.GetBytes(keyBytes)
                End Using
                GblSessionKey = CStr(CSng((BitConverter.ToUInt32(keyBytes, 0) >> 8) / 16777216.0))
                ' The session value is joined to the query with no separator, so the encrypted
                ' text carries both the query and that value.
                strQuery = strQuery + "" + GblSessionKey
                strQuery = CommonCryptoEngine.EncryptSql(strQuery, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Warning, "Encrypted Key: " + strQuery)
            End If

            Dim DblLnkNewCode As DataTable
            DblLnkNewCode = GetNewCodeDTMS(strQuery, GblEncKey, GblCmpCode,
                                      GblUserInfo(0), strErrMsg, GblDBType)
            ' Only the first returned row is used; with no rows both code boxes stay empty after
            ' the clear above.
            If DblLnkNewCode.Rows.Count > 0 Then
                ctxtUtilityCode.Text = DblLnkNewCode.Rows(0)("UTILITY_CODE").ToString().Trim()
                ctxtSponserBankCode.Text = DblLnkNewCode.Rows(0)("SPONSER_BANK_CODE").ToString().Trim()
            End If

        Catch ex As Exception
            LD_AppException(ex, Me)
        End Try
    End Sub

    Private Sub mnumodify_Click() Handles mnumodify.ItemClick

        Dim db As New FrmCommonBrowse
        Dim Querystr As String = ""
        Dim CdaSerialno As String = ""

        Try
            Querystr = ""
            Querystr += "SELECT "
            Querystr += "    M.SERIAL_NO, M.UTILITY_CODE, M.SPONSER_BANK_CODE, M.UCC_CODE"
            Querystr += " FROM CCMSERV_LD_MASTER_NACH_REG_UCC M"
            ' FBDUCC is appended straight after the FROM clause, so it must start with a space or
            ' with a keyword that can follow a table alias.
            Querystr += FBDUCC
            If GblDBType = "ORA" Then
                Dim keyBytes(3) As Byte
                Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                    rng.GetBytes(keyBytes)
                End Using
                GblSessionKey = CStr(CSng((BitConverter.ToUInt32(keyBytes, 0) >> 8) / 16777216.0))
                Querystr = Querystr + "" + GblSessionKey
                Querystr = CommonCryptoEngine.EncryptSql(Querystr, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Warning, "Encrypted Key: " + Querystr)
            End If

            With db
                .pcBrowFormCap = "NACH Registration list "
                .pcColWidth = "200,200,200"
                .pcBrowQuery = Querystr
                .pcBrowseInputString = ""  'provid as control,Query When Call,Brow query,Column width
                Dim DialogResult As DialogResult = .ShowDialog(Me)
            End With
            ' An empty return string means no row was chosen, so the method leaves before clearing
            ' the form and keeps the current data.
            If db.pcBrowRetString = "" Then
                Exit Sub
            End If

            dModdate.Properties.ReadOnly = True
            dModdate.Text = DateTime.Today
            ' This overwrites the line above; the text is the first ten characters of the
            ' culture's default date-time string, meant to hold only the date part.
            dModdate.Text = DateTime.Today.ToString().Substring(0, 10)
            LDFunction.LD_ClearControls(Me)
            ' The controls are cleared first so masterLoad fills a blank form from the selected
            ' row's return string.
            masterLoad(db.pcBrowRetString)
        Catch ex As Exception
            LD_AppException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Each failed check uses Exit Function, which returns the Boolean default False; True is
    ''' returned only when every check in the ElseIf chain passes. Checks run in screen order, so
    ''' only the first failing field is reported and focused.
    ''' </summary>
    Private Function Validate_Pressed() As Boolean
        If Me.ctxtemailid.Text.Trim = "" Then

            Dim msgbtn As DialogResult
            msgbtn = XtraMessageBox.Show("Email id cannot be blank", "")
            Exit Function
        ElseIf Me.ctxtphoneno.Text.Trim() = "" Then

            XtraMessageBox.Show("Phone Number cannot be blank", "")
            Exit Function
        ElseIf Me.leFrequency.Text.Trim = "" Then
            Dim msgbtn As DialogResult

            msgbtn = XtraMessageBox.Show("Please select Frequency")
            Me.leFrequency.Focus()
            Exit Function
        ElseIf Me.ctxtAmount.Text.Trim = "" Then
            Dim msgbtn As DialogResult
            msgbtn = XtraMessageBox.Show("Please enter Amount")
            Me.ctxtAmount.Focus()
            Exit Function
        ElseIf Me.chkUntilcancel.Checked = False And Me.ctxtNoOfinstallments.Text = "0" Then
            XtraMessageBox.Show("No Of Installments Cannot be zero")
            Me.ctxtNoOfinstallments.Focus()
            Exit Function
        ElseIf Me.leDebitType.Text.Trim = "" Then
            Dim msgbtn As DialogResult

            msgbtn = XtraMessageBox.Show("Please select Debit Type")
            Me.leDebitType.Focus()
            Exit Function
        ElseIf Me.chkUntilcancel.Checked = False And Me.ctxtNoOfinstallments.Text = "" Then
            XtraMessageBox.Show("Please enter No Of Installments")
            Me.chkUntilcancel.Focus()
            Exit Function
        ElseIf FormMode = FormModes.Delete Then
            If Me.CboStatus.Text = "2-Inactive" And Me.ctxtRemark.Text = "" Then
                Dim msgbtn As DialogResult

                msgbtn = XtraMessageBox.Show("Remark Must be Fill For Delete")
                Me.ctxtRemark.Focus()
                Exit Function
            End If
        End If
        Return True
    End Function

    Private Sub MnuSaveCopyNew_Click() Handles MnuSaveCopyNew.ItemClick
        Dim EnableSave As Boolean
        Try
            FormCallLogic = ""
            LDFunction.LD_EnableChange(Me, True)
            LD_ReadOnly_new(Me, True)

            ' For an Active record, SAVCON is switched on by the first If and off again by the
            ' second in the same pass, leaving SAVE, CLOSE, PRINT and HOUT enabled. In the other
            ' branch, everything is disabled except SAVCON.
            If Me.CboStatus.Text = "1 - Active" Then
                Dim msgbutton As DialogResult

                msgbutton = XtraMessageBox.Show("Please verify Data Before your entering Save and Click on Save Button")

                For Each item In brMainMenu.Items
                    If item.tag = "SAVE" Or item.Tag = "SAVCON" Or
                    item.Tag = "CLOSE" Or
                    item.Tag = "PRINT" Or
                    item.Tag = "HOUT" Then
                        item.Enabled = True 'enable button 
                    End If

                    If item.Tag = "SAVCON" Then
                        item.Enabled = False
                    End If
                Next

                EnableSave = True
            Else
                For Each item In brMainMenu.Items
                    If item.tag = "SAVE" Or item.Tag = "SAVCON" Or
                    item.Tag = "CLOSE" Or
                    item.Tag = "VERIFY" Or
                    item.Tag = "PRINT" Or
                    item.tag = "HOUT" Then
                        item.Enabled = False 'disable Save button
                    End If

                    If item.Tag = "SAVCON" Then
                        item.Enabled = True
                    End If
                Next
            End If

            ' EnableSave stays False unless the status is Active, so only non-active records get
            ' their editable fields unlocked here.
            If Not EnableSave Then
                ctxtAmount.Properties.ReadOnly = False
                leFrequency.Properties.ReadOnly = False
                ddpstartdate.Properties.ReadOnly = False
                ddpenddate.Properties.ReadOnly = False
                ctxtNoOfinstallments.Properties.ReadOnly = False
                chkUntilcancel.Properties.ReadOnly = False
                leDebitType.Properties.ReadOnly = False
                CboStatus.Properties.ReadOnly = False
                ctxtRemark.Properties.ReadOnly = False
                dModdate.Properties.ReadOnly = True
                dModdate.DateTime = DateTime.Today
                dModdate.Text = DateTime.Today.ToString().Substring(0, 10)
            End If
            ' In Modify mode the remark box is disabled after the unlock above, so the remark
            ' cannot be changed.
            If FormMode = FormModes.Modify Then
                ctxtRemark.Enabled = False
            End If
        Catch ex As Exception
            LD_AppException(ex, Me)
        End Try

    End Sub

    Private Sub MnuClose_Click() Handles MnuClose.ItemClick
        Try
            Dim Str, InputKey As String
            If DevExpress.XtraEditors.XtraMessageBox.Show("Confirm Exit ?", "To Exit " + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Both flags are set before Me.Close, so any code run during closing sees them as
                ' True.
                c_CloseNow = True
                b_confirmclose = True
                ' The menu entries on frmMenu are enabled again, including the one that opens this
                ' form.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .MnuNACHRegEntry.Enabled = True
                End With
                LDFunction = Nothing
                LD_Tran = Nothing
                updateTable = Nothing
                Me.Close()
            End If
        Catch ex As Exception
            LD_AppException(ex, Me)
        End Try

    End Sub

End Class
