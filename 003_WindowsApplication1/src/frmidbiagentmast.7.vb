' Loads seven lookup editors on an agent-master form, then checks region, city, branch,
' team-leader, agent-category and pin-code entries while a record is being added or edited.
' SetupLookups builds one where clause per editor and passes it to SetupLookup with a shared
' source, owner and first lookup parameter. In initialization mode only, it first appends a random
' number and encrypts the clause. The validation handlers share strEvent and blnConformation, and
' each EditValueChanged handler copies the chosen row's name into a disabled text box. Option
' Compare Text makes every "=" string test here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports CCMService.Entity
Imports CCMService.Common
Imports System.Data.OleDb

Partial Public Class frmidbiagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the form's current event; the checks below run only when it equals EVENT_ADDNEW or
    ''' EVENT_EDIT.
    ''' </summary>
    Dim strEvent As String
    ''' <summary>
    ''' When True, every Validating and Validated handler in this file returns at once without
    ''' checking anything.
    ''' </summary>
    Dim blnConformation As Boolean

    ''' <summary>
    ''' Fills the editors in a fixed order: region, city, branch, team leader, agent category, city
    ''' master, state master. Each call overwrites strResult, so only the state-master result is
    ''' kept.
    ''' </summary>
    Private Sub SetupLookups()


        Dim strWhereClause As String
        ' Starts from an empty string so that each editor gets only the two active-record
        ' conditions, not text left over from an earlier editor.
        strWhereClause = ""
        strWhereClause &= gc.ERRDOPR_ACTIVE
        strWhereClause &= gc.DETLEVL_ACTIVE


        ' Only initialization mode adds the random suffix and encrypts; any other strMode sends
        ' the plain clause.
        If strMode = gc.EVENT_INIT Then
            ' Rnd returns a Single in [0, 1), so CStr gives text such as "0.7055475". A fresh
            ' value is drawn for each editor, so two identical clauses still encrypt differently,
            ' and strRandomNo keeps the last value drawn.
            strRandomNo = CStr(Rnd())
            strWhereClause = strWhereClause & gc.SQL_RANDOM_PREFIX & strRandomNo
            ' Logs the clause before encryption; the next log line records the encrypted form, so
            ' both can be compared in the debug log.
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_PLAIN & strWhereClause)
            ' The encrypted text replaces the plain clause, and SetupLookup receives only this
            ' form in initialization mode.
            strWhereClause = CommonCryptoEngine.EncryptSql(strWhereClause, strIsiData)
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_ENCRYPTED & strWhereClause)
        End If

        ' All seven calls pass the same source, owner and strLookupParams(0), with Nothing as the
        ' sixth argument; only the editor and the clause differ.
        Dim strResult As String = SetupLookup(leRegionCode, strWhereClause, strLookupSource, strLookupOwner, strLookupParams(0), Nothing, strMode)

        ' Cleared again before building the city editor's clause.
        strWhereClause = ""
        strWhereClause &= gc.ERRDOPR_ACTIVE
        strWhereClause &= gc.DETLEVL_ACTIVE


        If strMode = gc.EVENT_INIT Then
            strRandomNo = CStr(Rnd())
            strWhereClause = strWhereClause & gc.SQL_RANDOM_PREFIX & strRandomNo
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_PLAIN & strWhereClause)
            strWhereClause = CommonCryptoEngine.EncryptSql(strWhereClause, strIsiData)
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_ENCRYPTED & strWhereClause)
        End If

        ' Same clause shape as the region lookup, with its own random suffix in initialization
        ' mode.
        strResult = SetupLookup(leCityCode, strWhereClause, strLookupSource, strLookupOwner, strLookupParams(0), Nothing, strMode)

        strWhereClause = ""
        strWhereClause &= gc.ERRDOPR_ACTIVE
        strWhereClause &= gc.DETLEVL_ACTIVE


        If strMode = gc.EVENT_INIT Then
            strRandomNo = CStr(Rnd())
            strWhereClause = strWhereClause & gc.SQL_RANDOM_PREFIX & strRandomNo
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_PLAIN & strWhereClause)
            strWhereClause = CommonCryptoEngine.EncryptSql(strWhereClause, strIsiData)
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_ENCRYPTED & strWhereClause)
        End If

        strResult = SetupLookup(leBranchCode, strWhereClause, strLookupSource, strLookupOwner, strLookupParams(0), Nothing, strMode)

        strWhereClause = ""
        strWhereClause &= gc.ERRDOPR_ACTIVE
        strWhereClause &= gc.DETLEVL_ACTIVE


        If strMode = gc.EVENT_INIT Then
            strRandomNo = CStr(Rnd())
            strWhereClause = strWhereClause & gc.SQL_RANDOM_PREFIX & strRandomNo
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_PLAIN & strWhereClause)
            strWhereClause = CommonCryptoEngine.EncryptSql(strWhereClause, strIsiData)
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_ENCRYPTED & strWhereClause)
        End If

        strResult = SetupLookup(leTeamLeaderDSTCode, strWhereClause, strLookupSource, strLookupOwner, strLookupParams(0), Nothing, strMode)

        strWhereClause = ""
        strWhereClause &= gc.ERRDOPR_ACTIVE
        strWhereClause &= gc.DETLEVL_ACTIVE


        If strMode = gc.EVENT_INIT Then
            strRandomNo = CStr(Rnd())
            strWhereClause = strWhereClause & gc.SQL_RANDOM_PREFIX & strRandomNo
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_PLAIN & strWhereClause)
            strWhereClause = CommonCryptoEngine.EncryptSql(strWhereClause, strIsiData)
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_ENCRYPTED & strWhereClause)
        End If

        strResult = SetupLookup(leAgentCategoryCode, strWhereClause, strLookupSource, strLookupOwner, strLookupParams(0), Nothing, strMode)

        strWhereClause = ""
        strWhereClause &= gc.ERRDOPR_ACTIVE
        strWhereClause &= gc.DETLEVL_ACTIVE


        If strMode = gc.EVENT_INIT Then
            strRandomNo = CStr(Rnd())
            strWhereClause = strWhereClause & gc.SQL_RANDOM_PREFIX & strRandomNo
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_PLAIN & strWhereClause)
            strWhereClause = CommonCryptoEngine.EncryptSql(strWhereClause, strIsiData)
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_ENCRYPTED & strWhereClause)
        End If

        ' Fills leCityMast, a separate editor from leCityCode, with an identically built clause.
        strResult = SetupLookup(leCityMast, strWhereClause, strLookupSource, strLookupOwner, strLookupParams(0), Nothing, strMode)

        strWhereClause = ""
        strWhereClause &= gc.ERRDOPR_ACTIVE
        strWhereClause &= gc.DETLEVL_ACTIVE


        If strMode = gc.EVENT_INIT Then
            strRandomNo = CStr(Rnd())
            strWhereClause = strWhereClause & gc.SQL_RANDOM_PREFIX & strRandomNo
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_PLAIN & strWhereClause)
            strWhereClause = CommonCryptoEngine.EncryptSql(strWhereClause, strIsiData)
            Logger.WriteLog(LogCategory.Debug, gc.LOG_SQL_ENCRYPTED & strWhereClause)
        End If

        ' State master is filled last, so strResult ends with this call's return value.
        strResult = SetupLookup(leStateMast, strWhereClause, strLookupSource, strLookupOwner, strLookupParams(0), Nothing, strMode)


    End Sub

    ''' <summary>
    ''' Treats a region code that is empty, or only blanks after Trim, as missing during add or
    ''' edit. It shows the mandatory-field error and puts focus back on the editor.
    ''' </summary>
    Private Sub leRegionCode_Validating(sender As Object, e As System.EventArgs)
        If blnConformation Then Exit Sub

        If strEvent = gc.EVENT_ADDNEW Or strEvent = gc.EVENT_EDIT Then
            If Me.leRegionCode.Text.ToString.Trim = "" Then
                XtraMessageBox.Show(gc.ERRMESSAGE_FIELDISMANDATORY, gc.APPS_NAME & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.leRegionCode.Focus()
                Exit Sub
            End If
        End If
    End Sub
    Private Sub leRegionCode_EditValueChanged(sender As Object, e As System.EventArgs)
        ' GetColumnValue reads the name column of the row now selected in the lookup. The box is
        ' then disabled so the name follows the code and cannot be typed over.
        Me.ctxtNORBENORegionName.Text = leRegionCode.GetColumnValue(gc.NMMASTER_FLD_NAME)
        Me.ctxtNORBENORegionName.Enabled = False
    End Sub
    ''' <summary>
    ''' Same mandatory check as the region code, applied to the city code.
    ''' </summary>
    Private Sub leCityCode_Validating(sender As Object, e As System.EventArgs)
        If blnConformation Then Exit Sub

        If strEvent = gc.EVENT_ADDNEW Or strEvent = gc.EVENT_EDIT Then
            If Me.leCityCode.Text.ToString.Trim = "" Then
                Dim A As System.Windows.Forms.DialogResult = XtraMessageBox.Show(gc.ERRMESSAGE_FIELDISMANDATORY, gc.APPS_NAME & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.leCityCode.Focus()
                Exit Sub
            End If
        End If
    End Sub
    Private Sub leCityCode_EditValueChanged(sender As Object, e As System.EventArgs)
        ' Fills the city name from the city-master name column of the selected row.
        Me.ctxtNORBENOCityName.Text = leCityCode.GetColumnValue(gc.CITYMASTER_FLD_NAME)
        Me.ctxtNORBENOCityName.Enabled = False
    End Sub
    ''' <summary>
    ''' Unlike region and city, an empty branch code shows the branch not-found hint rather than the
    ''' generic mandatory message.
    ''' </summary>
    Private Sub leBranchCode_Validating(sender As Object, e As System.EventArgs)
        If blnConformation Then Exit Sub

        If strEvent = gc.EVENT_ADDNEW Or strEvent = gc.EVENT_EDIT Then
            If Me.leBranchCode.Text.ToString.Trim = "" Then
                Dim A As System.Windows.Forms.DialogResult = XtraMessageBox.Show(gc.BRANCHMASTER_HINT_NOTFOUND, gc.APPS_NAME & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.leBranchCode.Focus()
                Exit Sub
            End If
        End If
    End Sub
    Private Sub leBranchCode_EditValueChanged(sender As Object, e As System.EventArgs)
        Me.ctxtNORBENOBarnchName.Text = leBranchCode.GetColumnValue(gc.BRANCHMASTER_FLD_NAME)
        Me.ctxtNORBENOBarnchName.Enabled = False
    End Sub

    ''' <summary>
    ''' An empty team-leader code shows the team-leader not-found hint, then focus returns to the
    ''' editor.
    ''' </summary>
    Private Sub leTeamLeaderDSTCode_Validating(sender As Object, e As System.EventArgs)
        If blnConformation Then Exit Sub

        If strEvent = gc.EVENT_ADDNEW Or strEvent = gc.EVENT_EDIT Then
            If Me.leTeamLeaderDSTCode.Text.ToString.Trim = "" Then
                Dim A As System.Windows.Forms.DialogResult = XtraMessageBox.Show(gc.TEAMLEADERDSTMAST_HINT_NOTFOUND, gc.APPS_NAME & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.leTeamLeaderDSTCode.Focus()
                Exit Sub
            End If
        End If
    End Sub
    Private Sub leTeamLeaderDSTCode_EditValueChanged(sender As Object, e As System.EventArgs)

        Me.ctxtTeamLeaderDSTName.Text = leTeamLeaderDSTCode.GetColumnValue(gc.TEAMLEADERDSTMAST_FLD_NAME)
        Me.ctxtTeamLeaderDSTName.Enabled = False
    End Sub
    ''' <summary>
    ''' An empty agent-category code shows the agent-master not-found hint.
    ''' </summary>
    Private Sub leAgentCategoryCode_Validating(sender As Object, e As System.EventArgs)
        If blnConformation Then Exit Sub

        If strEvent = gc.EVENT_ADDNEW Or strEvent = gc.EVENT_EDIT Then
            If Me.leAgentCategoryCode.Text.ToString.Trim = "" Then
                Dim A As System.Windows.Forms.DialogResult = XtraMessageBox.Show(gc.AGENTMAST_HINT_NOTFOUND, gc.APPS_NAME & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.leAgentCategoryCode.Focus()
                Exit Sub
            End If
        End If
    End Sub
    Private Sub leAgentCategoryCode_EditValueChanged(sender As Object, e As System.EventArgs)

        ' The name is read from the agent-type-master name column, not from an agent-master
        ' column.
        Me.ctxtAgentCategoryName.Text = leAgentCategoryCode.GetColumnValue(gc.AGENTTYPEMAST_FLD_NAME)
        Me.ctxtAgentCategoryName.Enabled = False
    End Sub


    ''' <summary>
    ''' Runs after the pin-code box has been validated, under the same event and flag conditions.
    ''' The error is shown and focus restored whenever IS_Pincode returns True for the typed text.
    ''' </summary>
    Private Sub ctxtPinCode_Validated(sender As Object, e As System.EventArgs)
        If blnConformation Then Exit Sub

        If strEvent = gc.EVENT_ADDNEW Or strEvent = gc.EVENT_EDIT Then
            If IS_Pincode(Me.ctxtPinCode.Text) = True Then
                Dim A As System.Windows.Forms.DialogResult = XtraMessageBox.Show(gc.PINCODEMASTER_HINT_NOTFOUND, gc.APPS_NAME & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtPinCode.Focus()
                Exit Sub
            End If
        End If
    End Sub

End Class
