' Holds the input checks and lookup loading for an ECS mandate entry form. The Validating handlers
' are both skipped while blnVSDate is True. Leboid_Validating runs two queries built by
' objECSModule, and the date check compares against strSesDate. Lookup editors load their rows the
' first time their handle is created, encrypting the SQL when gstrENGINE is 1. The F2 handlers
' pass the search column and value to frmCommonSearch through globals and then split its "||"
' result into the fields. Option Compare Text makes every string comparison here case-insensitive,
' including the "Please Accept" and Company checks.
Option Compare Text

Imports CCM.ProceduralLayer
Imports CCM.CrypPro
Imports DevExpress.XtraEditors

Partial Public Class frmECSMandateMaster

    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Builds the query text used by Leboid_Validating. If it is Nothing, the resulting exception
    ''' goes to ErrorHandlerSave and the entry is not cancelled.
    ''' </summary>
    Private objECSModule As TORVEDOR.clsMasterother
    ''' <summary>
    ''' Parsed with Convert.ToDateTime as the lower bound for the mandate to-date. Text that does
    ''' not parse throws inside the Catch, so the date is accepted.
    ''' </summary>
    Private strSesDate As String
    ''' <summary>
    ''' While True, both Validating handlers return at once and neither check runs.
    ''' </summary>
    Private blnVSDate As Boolean

#Region "Events"

    ''' <summary>
    ''' Runs two lookups in order. Selector 13 confirms the code exists, then getDoubleWaiserId
    ''' runs, then selector 12 rejects a code that already has a mandate. If FillData returns
    ''' Nothing, that check is silently skipped.
    ''' </summary>
    Private Sub Leboid_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Leboid.Validating
        Dim strBrMsg As String = ""
        Dim strCondn As String = ""
        Dim dtOID As DataTable

        Try
            If blnVSDate Then Exit Sub

            If Leboid.Text <> "" AndAlso Leboid.Text <> "Please Accept" Then

                strCondn = objECSModule.getECSMandate(gstrCompID, 13, Cmbdptype.Text,
                                                    Leboid.Text, gstrENGINE)

                dtOID = CommFun.FillData(strCondn, gstrDBUserID, gstrDBPassword, gstrDBDateFormatSys(0), strBrMsg, gstrENGINE)
                If dtOID IsNot Nothing Then
                    ' An unknown code shows a message, returns focus and sets e.Cancel,
                    ' so the mandate check below never runs for it.
                    If dtOID.Rows.Count = 0 Then
                        Dim dresultOID As DialogResult = XtraMessageBox.Show(ApplicationMessages.MSG_INVALID_OID, gGREETING & Text, MessageBoxButtons.OK)
                        Dim blnVS As Boolean = Leboid.Focus()
                        e.Cancel = True
                        Exit Sub
                    End If

                End If

                ' Called only after the code has passed the existence check and before the
                ' duplicate-mandate query.
                getDoubleWaiserId()

                strCondn = objECSModule.getECSMandate(gstrCompID, 12, Cmbdptype.Text,
                                                      Leboid.Text, gstrENGINE)

                dtOID = CommFun.FillData(strCondn, gstrDBUserID, gstrDBPassword, gstrDBDateFormatSys(0), strBrMsg, gstrENGINE)
                If dtOID IsNot Nothing Then
                    If dtOID.Rows.Count > 0 Then
                        ' Unlike the invalid-code branch, focus is not moved here; setting
                        ' e.Cancel alone keeps the user in the editor.
                        DevExpress.XtraEditors.XtraMessageBox.Show(ApplicationMessages.MSG_MANDATE_EXISTS_INDEPTBANK, gGREETING & Text, MessageBoxButtons.OK)
                        e.Cancel = True
                    End If

                End If
            End If

        Catch ex As Exception
            ' An exception leaves e.Cancel unchanged, so a failed query lets focus leave the
            ' field.
            ErrorHandlerSave(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Checking copies division bank details only when a type is chosen. Unchecking re-enables the
    ''' fields whatever the type.
    ''' </summary>
    Private Sub Chkcopydivbankdetails_CheckedChanged(sender As Object, e As EventArgs) Handles Chkcopydivbankdetails.CheckedChanged
        If Chkcopydivbankdetails.Checked = True Then
            If Cmbdptype.Text <> "" Then
                copybankdetailsFromDivision()
            End If
        Else
            enableDevlueBankDetails()
        End If
    End Sub

    ''' <summary>
    ''' The DataSource test makes this a one-time load, so a recreated handle does not add the
    ''' column twice. Value and display members are both the name, so the stored value is the name
    ''' rather than the ID.
    ''' </summary>
    Private Sub Lefrequency_HandleCreated(sender As Object, e As EventArgs) Handles Lefrequency.HandleCreated
        Dim strBrMsg As String = ""
        Dim strCondn As String = ""
        Try
            ' sender is typed Object, so these Properties calls are late-bound.
            With sender
                If .Properties.DataSource Is Nothing Then

                    strCondn += "SELECT tblgn_genoid,tblgn_genname "
                    strCondn += "FROM TBLGN_GENERICMSTR "
                    strCondn += "WHERE tblgn_grouptype='FRE' "
                    strCondn += "ORDER BY tblgn_genname"
                    ' For engine 1 the SQL gets a separator and a random suffix, is logged in
                    ' plain form at debug level, and is then encrypted before FillData. Other
                    ' engines receive plain SQL.
                    If gstrENGINE = 1 Then
                        gstrRndValue = CStr(Rnd())
                        strCondn = strCondn & "<SEPARATOR>" & gstrRndValue
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "SQL: " & strCondn)
                        strCondn = CCMService.Common.CommonCryptoEngine.EncryptSql(strCondn, "<ENCRYPTION_KEY>")
                    End If

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("tblgn_genname", 10, "tblgn_genname"))

                    ' If FillData returns Nothing, DefaultView throws after the column was added.
                    ' DataSource stays empty, so the next handle creation retries and adds the
                    ' column again.
                    .Properties.DataSource = CommFun.FillData(strCondn, gstrDBUserID, gstrDBPassword, gstrDBDateFormatSys(0), strBrMsg, gstrENGINE).DefaultView
                    .Properties.DisplayMember = "tblgn_genname"
                    .Properties.ValueMember = "tblgn_genname"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            ErrorHandlerSave(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only checking sets the far-future to-date; unchecking leaves that date in the editor.
    ''' </summary>
    Private Sub Chkuntilcancel_CheckedChanged(sender As Object, e As EventArgs) Handles Chkuntilcancel.CheckedChanged
        If (Chkuntilcancel.Checked = True) Then
            Decsmandatetodate.DateTime = "01-Jan-2999"
        End If
    End Sub

    Private Sub Ledebittype_HandleCreated(sender As Object, e As EventArgs) Handles Ledebittype.HandleCreated
        Dim strBrMsg As String = ""
        Dim strCondn As String = ""
        Try
            getDeBitType()
        Catch ex As Exception
            ' Failures in getDeBitType are reported with no owner form.
            ErrorHandlerSave(ex, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' F2 opens the common bank search. The search column is cleared right after the dialog so
    ''' later searches do not inherit it. The result parts are [0] name, [1] MICR and [2] branch;
    ''' fewer than three parts throws into the Catch.
    ''' </summary>
    Private Sub Ctxtbankmicr_KeyDown(sender As Object, e As KeyEventArgs) Handles Ctxtbankmicr.KeyDown
        Dim objSearchCommon As New frmCommonSearch

        Try
            If e.KeyCode = Keys.F2 Then
                gstrSearchColumn = "tblsp_bankid"
                gstrSearchValue = UCase(Ctxtbankmicr.Text)

                objSearchCommon.ShowDialog(Me)
                gstrSearchColumn = ""
                If objSearchCommon.pcSearchRetString <> "" Then
                    Dim strArr() As String
                    strArr = Split(objSearchCommon.pcSearchRetString, "||")
                    Ctxtbankmicr.Text = strArr(1).ToString()
                    ' The name is cut or padded to exactly 30 characters. A 12-character name
                    ' becomes those 12 plus 18 spaces, and a 40-character name keeps its first 30.
                    ' Either way it is written only into an empty name field.
                    If Len(strArr(0).ToString()) > 30 Then
                        If Ctxtbankname.Text.Trim() = "" Then
                            Ctxtbankname.Text = strArr(0).ToString().Substring(0, 30)
                        End If
                    Else
                        If Ctxtbankname.Text.Trim() = "" Then
                            Ctxtbankname.Text = strArr(0).ToString().PadRight(30)
                        End If
                    End If
                    ' Here the branch is filled only when the branch field is empty.
                    If Ctxtbankbranchname.Text.Trim() = "" Then
                        Ctxtbankbranchname.Text = strArr(2).ToString().Trim()
                    End If

                End If
            End If
        Catch ex As Exception
            ErrorHandlerSave(ex, Nothing)
        Finally
            ' Disposed in Finally so the dialog is released even when the split or the assignments
            ' throw.
            objSearchCommon.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike frequency, the stored value is the hidden ID column and the name is only displayed.
    ''' Sorting on upper() keeps the list order case-insensitive.
    ''' </summary>
    Private Sub Lebankacctype_HandleCreated(sender As Object, e As EventArgs) Handles Lebankacctype.HandleCreated
        Dim strBrMsg As String = ""
        Dim strCondn As String = ""
        Try
            With Lebankacctype
                If .Properties.DataSource Is Nothing Then

                    strCondn += "SELECT TBLGN_GENOID, TBLGN_GENNAME "
                    strCondn += "FROM TBLGN_GENERICMSTR "
                    strCondn += "WHERE TBLGN_COMPID=1 AND TBLGN_TYPE='BESCY' AND TBLGN_GROUPTYPE='ECSACC' "
                    strCondn += "order by upper(TBLGN_GENNAME) ASC"
                    If gstrENGINE = 1 Then
                        gstrRndValue = CStr(Rnd())
                        strCondn = strCondn & "<SEPARATOR>" & gstrRndValue
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "SQL: " & strCondn)
                        strCondn = CCMService.Common.CommonCryptoEngine.EncryptSql(strCondn, "<ENCRYPTION_KEY>")
                    End If

                    ' The data source is set before the columns, so a Nothing result throws before
                    ' any column is added.
                    .Properties.DataSource = CommFun.FillData(strCondn, gstrDBUserID, gstrDBPassword, gstrDBDateFormatSys(0), strBrMsg, gstrENGINE).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TBLGN_GENNAME", 10, "Bank Account Name"))
                    Dim intidx As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("TBLGN_GENOID", 10, ""))
                    .Properties.Columns.Item("TBLGN_GENOID").Visible = False

                    .Properties.DisplayMember = "TBLGN_GENNAME"
                    .Properties.ValueMember = "TBLGN_GENOID"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = 1

                End If
            End With
        Catch ex As Exception
            ErrorHandlerSave(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same search as the MICR field, except that the branch here is always overwritten. As in the
    ''' MICR handler, the MICR field is also always overwritten.
    ''' </summary>
    Private Sub Ctxtbankname_KeyDown(sender As Object, e As KeyEventArgs) Handles Ctxtbankname.KeyDown
        Dim objSearchCommon As New frmCommonSearch

        Try
            If e.KeyCode = Keys.F2 Then
                gstrSearchColumn = "tblsp_bankid"
                gstrSearchValue = UCase(Ctxtbankname.Text)

                Dim dlg As DialogResult = objSearchCommon.ShowDialog(Me)
                gstrSearchColumn = ""
                If objSearchCommon.pcSearchRetString <> "" Then
                    Dim strArr() As String
                    strArr = Split(objSearchCommon.pcSearchRetString, "||")
                    Ctxtbankmicr.Text = strArr(1).ToString()
                    If Len(strArr(0).ToString()) > 30 Then
                        If Ctxtbankname.Text.Trim() = "" Then
                            Ctxtbankname.Text = strArr(0).ToString().Substring(0, 30)
                        End If
                    Else
                        If Ctxtbankname.Text.Trim() = "" Then
                            Ctxtbankname.Text = strArr(0).ToString().PadRight(30)
                        End If
                    End If
                    Ctxtbankbranchname.Text = strArr(2).ToString().Trim()


                End If
            End If

        Catch ex As Exception
            ErrorHandlerSave(ex, Nothing)
        Finally
            objSearchCommon.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Without a type, F2 does nothing. The type decides whether suppliers or customers are
    ''' searched.
    ''' </summary>
    Private Sub Leboid_KeyDown(sender As Object, e As KeyEventArgs) Handles Leboid.KeyDown
        Dim objSearchCommon As New frmCommonSearch

        Try
            If Cmbdptype.Text <> "" Then
                If e.KeyCode = Keys.F2 Then
                    If Cmbdptype.Text = ApplicationConstants.Company Then
                        gstrSearchColumn = "tblsm_supplieroid"
                    Else
                        gstrSearchColumn = "TBLCI_CUSTOMEROID"
                    End If
                    gstrSearchValue = UCase(Leboid.Text)

                    Dim dlg As DialogResult = objSearchCommon.ShowDialog(Me)
                    gstrSearchColumn = ""
                    If objSearchCommon.pcSearchRetString <> "" Then
                        Dim strArr() As String
                        strArr = Split(objSearchCommon.pcSearchRetString, "||")
                        Leboid.Text = strArr(0).ToString()
                        ' After a pick the editor is disabled, which stops further key presses in
                        ' it.
                        Leboid.Enabled = False
                    End If
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            ErrorHandlerSave(ex, Nothing)
        Finally
            objSearchCommon.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Rejects only a to-date strictly before the session date; an equal date passes because
    ''' Compare returns 0. For example, a to-date one day earlier gives a negative result, which
    ''' shows the message, refocuses and cancels. An empty editor skips the check.
    ''' </summary>
    Private Sub Decsmandatetodate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Decsmandatetodate.Validating
        Try
            If blnVSDate Then Exit Sub

            If Decsmandatetodate.Text.ToString() <> "" Then
                If DateTime.Compare(Decsmandatetodate.DateTime, Convert.ToDateTime(strSesDate)) < 0 Then
                    Dim dresultDate As DialogResult = XtraMessageBox.Show("Mandate to date cannot be earlier than the session date.", gGREETING & Text, MessageBoxButtons.OK)
                    Dim blnVS As Boolean = Decsmandatetodate.Focus()
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            ErrorHandlerSave(ex, Nothing)
        End Try
    End Sub

#End Region


End Class
