' Sets up the address-change form's GST fields and lookup editors, and checks each GST number
' against the state chosen on the form. Lookup editors fill themselves from query results the
' first time their window handle is created. Checkboxes turn the GST number, service branch and
' state controls on or off. Each GST check picks a state, reads that state's GST code through
' clscommon and compares it with the number's first two characters. Text comparisons in this file,
' including the "View" and GST code checks, ignore case because of Option Compare Text.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports TORVEDOR.clsMasterLookup
Imports CCMService.Common
Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' The three GST check functions call GetRecord on this, so it must hold an instance before any
    ''' of them runs.
    ''' </summary>
    Private clscommon As clsValidate
    ''' <summary>
    ''' When this is "View" in any letter case, pin validation is skipped.
    ''' </summary>
    Private strReadOnly As String

    ''' <summary>
    ''' Both NSDL state editors share this handler and get the same state list from getStateLookup
    ''' with argument 2.
    ''' </summary>
    Private Sub lensdlstate_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lensdlforeignstate.HandleCreated, lensdlstate.HandleCreated
        Dim strssql As String = ""
        Dim strctable As String = ""
        Try
            With sender
                ' A handle can be created again for the same control, and this check keeps a
                ' second "Permanent State" column from being added.
                If .Properties.DataSource Is Nothing Then
                    strssql = objMasterLookup.getStateLookup(CommonConfig.GetPath, 2, "", CommonConfig.ConnMode)
                    Dim DTstate As DataTable = getaccesstable(strssql, CommonConfig.ConnMode)

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("short_name", 40, "Permanent State"))
                    .Properties.DataSource = DTstate.DefaultView
                    .Properties.DisplayMember = "short_name"
                    ' Display and value are both short_name, so EditValue holds the state short
                    ' name that checkNSDLgstno later puts into its query.
                    .Properties.ValueMember = "short_name"
                    .Properties.ShowHeader = False
                    .Properties.PopulateColumns()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            ' If the query fails before DataSource is set, DataSource stays Nothing and the next
            ' handle creation tries again.
            WriteToErrorLogFromAll(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Returns True when the state's GST code equals the first two characters of gstno; for
    ''' example, code "27" and number "27ABCDE1234F1Z5" give True. gstno must have at least two
    ''' characters or Substring throws.
    ''' </summary>
    Function checkgstno(ByVal gstno As String) As Boolean
        Dim strssql As String = ""
        Dim strctable As String = ""
        Dim strAuditqry As String = ""
        Dim strstate As String = ""
        Dim returnval As Boolean = False
        ' The correspondence state wins, and the permanent state is used only when the
        ' correspondence state is blank.
        If Convert.ToString(leGencorrestate.EditValue).Trim <> "" Then
            strstate = leGencorrestate.EditValue
        Else
            strstate = leGenpermstate.EditValue
        End If

        strAuditqry = ""
        ' Single quotes in the state name are doubled, so a name with an apostrophe stays one SQL
        ' literal.
        strAuditqry = "select state_gst_code from lms_master_state where short_name='" & Replace(strstate, "'", "''") & "'"
        If (CommonConfig.ConnMode = "") Then
            CommonConfig.OraPath = Rnd()
            strAuditqry = strAuditqry + " and nvl('" + CommonConfig.OraPath
            Logger.WriteLog(LogCategory.Debug, "checklength" + strAuditqry)
            strAuditqry = CommonCryptoEngine.EncryptSql(strAuditqry, "SQL_ENCRYPTION_KEY")
            Logger.WriteLog(LogCategory.Debug, "EncryptSql" + strAuditqry)
        End If
        strctable = clscommon.GetRecord(strAuditqry, CInt(CommonConfig.ConnMode))
        ' Option Compare Text makes this match ignore case, so "27" matches "27" and letter codes
        ' match in any case.
        If (gstno.Substring(0, 2) = strctable) Then
            returnval = True
        Else
            returnval = False
        End If
        Return returnval
    End Function
    ''' <summary>
    ''' Works like checkgstno but reads the CDSL correspondence state, falling back to the CDSL
    ''' permanent state.
    ''' </summary>
    Function checkCDSLgstno(ByVal gstno As String) As Boolean
        Dim strssql As String = ""
        Dim strctable As String = ""
        Dim strAuditqry As String = ""
        Dim strstate As String = ""
        Dim returnval As Boolean = False
        If Convert.ToString(ctxtcdslcorrstate.EditValue).Trim <> "" Then
            strstate = ctxtcdslcorrstate.EditValue
        Else
            strstate = ctxtcdslpermanentstate.EditValue
        End If

        strAuditqry = ""
        strAuditqry = "select state_gst_code from lms_master_state where short_name='" & Replace(strstate, "'", "''") & "'"
        If (CommonConfig.ConnMode = "") Then
            CommonConfig.OraPath = Rnd()
            strAuditqry = strAuditqry + " and nvl('" + CommonConfig.OraPath
            Logger.WriteLog(LogCategory.Debug, "checklength" + strAuditqry)
            strAuditqry = CommonCryptoEngine.EncryptSql(strAuditqry, "SQL_ENCRYPTION_KEY")
            Logger.WriteLog(LogCategory.Debug, "EncryptSql" + strAuditqry)
        End If
        strctable = clscommon.GetRecord(strAuditqry, CInt(CommonConfig.ConnMode))
        If (gstno.Substring(0, 2) = strctable) Then
            returnval = True
        Else
            returnval = False
        End If
        Return returnval
    End Function

    ''' <summary>
    ''' Works like checkgstno but reads the NSDL state, falling back to the NSDL foreign state.
    ''' </summary>
    Function checkNSDLgstno(ByVal gstno As String) As Boolean
        Dim strssql As String = ""
        Dim strctable As String = ""
        Dim strAuditqry As String = ""
        Dim strstate As String = ""
        Dim returnval As Boolean = False
        If Convert.ToString(lensdlstate.EditValue).Trim <> "" Then
            strstate = lensdlstate.EditValue
        Else
            strstate = lensdlforeignstate.EditValue
        End If

        strAuditqry = ""
        strAuditqry = "select state_gst_code from lms_master_state where short_name='" & Replace(strstate, "'", "''") & "'"
        If (CommonConfig.ConnMode = "") Then
            CommonConfig.OraPath = Rnd()
            strAuditqry = strAuditqry + " and nvl('" + CommonConfig.OraPath
            Logger.WriteLog(LogCategory.Debug, "checklength" + strAuditqry)
            strAuditqry = CommonCryptoEngine.EncryptSql(strAuditqry, "SQL_ENCRYPTION_KEY")
            Logger.WriteLog(LogCategory.Debug, "EncryptSql" + strAuditqry)
        End If
        strctable = clscommon.GetRecord(strAuditqry, CInt(CommonConfig.ConnMode))
        If (gstno.Substring(0, 2) = strctable) Then
            returnval = True
        Else
            returnval = False
        End If
        Return returnval
    End Function
    ''' <summary>
    ''' The CDSL GST number and service branch can be edited only while the flag is checked.
    ''' </summary>
    Private Sub chkcdslGSTflag_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkcdslGSTflag.CheckedChanged
        If chkcdslGSTflag.Checked = True Then
            ctxtcdslGstNumber.Enabled = True
            lecdslservicebranch.Enabled = True
        Else
            ctxtcdslGstNumber.Enabled = False
            lecdslservicebranch.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Also turns the two NSDL state editors on or off, so the states read by checkNSDLgstno can be
    ''' changed only while this flag is checked.
    ''' </summary>
    Private Sub chknsdlGSTflag_CheckedChanged(sender As Object, e As EventArgs) Handles chknsdlGSTflag.CheckedChanged
        If chknsdlGSTflag.Checked = True Then
            ctxtnsdlGstNumber.Enabled = True
            lensdlservicebranch.Enabled = True
            lensdlstate.Enabled = True
            lensdlforeignstate.Enabled = True
        Else
            ctxtnsdlGstNumber.Enabled = False
            lensdlservicebranch.Enabled = False
            lensdlstate.Enabled = False
            lensdlforeignstate.Enabled = False
        End If
    End Sub

    Private Sub chkldGSTflag_CheckedChanged(sender As Object, e As EventArgs) Handles chkldGSTflag.CheckedChanged
        If chkldGSTflag.Checked = True Then
            ctxtgstnumber.Enabled = True
            leservicebranch.Enabled = True
        Else
            ctxtgstnumber.Enabled = False
            leservicebranch.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The three GST boxes share this check. A blank value is accepted. Any other value whose
    ''' trimmed length is not 15 brings up a message and is cleared; for example, 14 characters are
    ''' wiped. The check runs in Validated, so focus still moves on.
    ''' </summary>
    Private Sub ctxtgstnumber_Validated(sender As Object, e As EventArgs) Handles ctxtgstnumber.Validated, ctxtcdslGstNumber.Validated, ctxtnsdlGstNumber.Validated
        If sender.EditValue.Trim <> "" Then
            If sender.EditValue.ToString().Trim().Length <> 15 Then
                Dim result As DialogResult = XtraMessageBox.Show("GST Number Should be 15 Charecter.", "Validate Mail Address", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                sender.ResetText()
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' Both CDSL pin boxes share this handler. The pin and the box's Tag go as strings to
    ''' checkcdslstatecitypin.
    ''' </summary>
    Private Sub ctxtcdslpermanentpin_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtcdslpermanentpin.Validating, ctxtcdslcorrpincode.Validating
        Try

            If strReadOnly = "View" Then Exit Sub
            ' An empty pin is not checked, so a box can be left blank.
            If sender.EditValue = "" Then Exit Sub
            checkcdslstatecitypin(CStr(sender.EditValue), CStr(sender.Tag))

        Catch ex As Exception
            WriteToErrorLogFromAll(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The email and mobile family editors share one list from getEmailMobileFamily and fill only
    ''' once, when DataSource is still Nothing.
    ''' </summary>
    Private Sub lecdslEmailFamily_HandleCreated(sender As Object, e As EventArgs) Handles lecdslEmailFamily.HandleCreated, lecdslmobilefamily.HandleCreated
        Dim strssql As String = ""
        Dim strctable As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then

                    strssql = objMasterLookup.getEmailMobileFamily(CommonConfig.GetPath, 1, CommonConfig.ConnMode)
                    Dim DTTable As DataTable = getaccesstable(strssql, CommonConfig.ConnMode)
                    .Properties.DataSource = DTTable.DefaultView
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The dropdown never opens, so the user picks an entry by typing, which
                    ' autocompletes, or by pressing Space, which moves through the items.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.KeyboardNavigateItemShortcut = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("bc", 30, "Service Branch"))
                    .Properties.DisplayMember = "bc"
                    ' The "bc" column is both shown and stored, so EditValue holds the bc text.
                    .Properties.ValueMember = "bc"

                End If
            End With
        Catch ex As Exception
            WriteToErrorLogFromAll(ex, Nothing)
        End Try
    End Sub
End Class
