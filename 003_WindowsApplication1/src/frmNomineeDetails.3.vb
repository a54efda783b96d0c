' Loads one client's record into this DevExpress form and gathers the nominee values kept in the
' form's fields. FillAllClientDetails takes a client id and reads the basic client row into the
' text boxes. It then reads the general-info row into the bo* fields and calls the Show* loaders
' and the two Get*DetailsonClientSelection methods. Those two methods read ctxtclientcode.Text, so
' they must run after that box is filled. Last, it turns vmaccountnature into three yes/no flags
' and fetches the nominee name through a web service. Option Compare Text makes string comparisons
' here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client
Imports System.Web.Security
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Holds the nominee table returned by the web service, and is set back to Nothing once the
    ''' name has been read from it.
    ''' </summary>
    Dim UpdateDetails1 As DataTable
    ''' <summary>
    ''' Keeps the last CDSL result table, which stays on the form after
    ''' GetCdslDetailsonClientSelection returns.
    ''' </summary>
    Dim cdslDialogDetails As DataTable
    ''' <summary>
    ''' Keeps the last NSDL result table, which stays on the form after
    ''' GetNsdlDetailsonClientSelection returns.
    ''' </summary>
    Dim nsdlDialogDetails As DataTable
    ''' <summary>
    ''' The numeric client id passed to every Show* and Get* loader. It is set only when the basic
    ''' lookup finds a row.
    ''' </summary>
    Dim SelectedClientPosn As Integer
    ''' <summary>
    ''' This field is not reset on each call. If the basic lookup finds no row, the flag mapping
    ''' below uses the value left by the previous client.
    ''' </summary>
    Dim vmaccountnature As Integer
    Dim bousernature As String
    Dim boomclass As String
    Dim boccm As String
    Dim boemail As String
    Dim bopan As String
    Dim boic As String
    Dim bocorad1 As String
    Dim bocorad2 As String
    Dim bocorad3 As String
    Dim bocorcity As String
    Dim bocorpincode As String
    Dim bocorstate As String
    Dim bocorneftbankaccno As String
    Dim bocorneftifsccode As String
    Dim bocnmcode As String
    Dim bocorcountry As String
    Dim bocormobile As String
    Dim bocorEmailId As String
    Dim bocorNetAmount As String
    Dim clsClientMaster As clsClientMaster

    ''' <summary>
    ''' The id is a string. Each step below runs only when the step before it found a row, except
    ''' the flag mapping and the service call, which always run.
    ''' </summary>
    Private Sub FillAllClientDetails(cClientId As String)
        Try
            Dim dtAllClients As New DataTable
            Dim strQuery As String = ""
            Dim strMsg As String = ""
            Me.ctxtclientcode.Text = ""
            ' In VB, comparing a String to Nothing with = treats Nothing as an empty string, so an
            ' empty id also exits here, after the client code box has been cleared.
            If cClientId = Nothing Then
                Exit Sub
            End If
            ' The code box was just cleared, so this lookup always receives an empty client code
            ' together with the id.
            strQuery = clsClientMaster.getclientbasicdetails(CcmApp.DatabaseType, 2, Me.ctxtclientcode.Text, cClientId, CcmApp.DbConnection)
            dtAllClients = CcmApp.GetDataTable(strQuery, CcmApp.DbConnection)
            If dtAllClients IsNot Nothing Then
                If dtAllClients.Rows.Count > 0 Then
                    ' CInt throws on a non-numeric id. The Catch block below then reports the
                    ' error and skips the rest of the method.
                    SelectedClientPosn = CInt(cClientId)
                    vmaccountnature = CInt(Trim(dtAllClients.Rows(0).Item(dcclientmaster.iaccountnature)))
                    bousernature = Trim(dtAllClients.Rows(0).Item(dcclientmaster.cusernature).ToString)
                    Me.ctxtAccountType.Text = Trim(dtAllClients.Rows(0).Item(dcclientmaster.caccounttype).ToString)
                    Me.ctxtclientcode.Text = Trim(dtAllClients.Rows(0).Item(dcclientmaster.cclientcode).ToString)
                    Me.ctxtClientName.Text = Trim(dtAllClients.Rows(0).Item(dcclientmaster.cclientname).ToString)
                    Me.ctxtLdCode.Text = Trim(dtAllClients.Rows(0).Item(dcclientmaster.cLdCode).ToString)
                    Me.ctxtCdslBoId.Text = Trim(dtAllClients.Rows(0).Item(dcclientmaster.cCdslBoId).ToString)
                    Me.ctxtNsdlBoId.Text = Trim(dtAllClients.Rows(0).Item(dcclientmaster.cNsdlBoId).ToString)
                    Me.cTxtLdStatus.Text = Trim(dtAllClients.Rows(0).Item(dcclientmaster.cldstatus).ToString)
                    Me.cTxtCdslStatus.Text = Trim(dtAllClients.Rows(0).Item(dcclientmaster.cCdslstatus).ToString)
                    Me.cTxtNsdlStatus.Text = Trim(dtAllClients.Rows(0).Item(dcclientmaster.cNsdlstatus).ToString)
                    ' The second query uses the trimmed client code just shown and the numeric id
                    ' rather than the raw string.
                    strQuery = clsClientMaster.getgeneralinfo(CcmApp.DatabaseType, 2, Me.ctxtclientcode.Text.Trim, SelectedClientPosn, CcmApp.DbConnection)
                    dtAllClients = CcmApp.GetDataTable(strQuery, CcmApp.DbConnection)
                    If dtAllClients IsNot Nothing Then
                        If dtAllClients.Rows.Count > 0 Then
                            ' These fields are updated only when a general-info row exists.
                            ' Otherwise they keep the values from the earlier client.
                            boic = dtAllClients.Rows(0).Item(dcclientmaster.coccupation).ToString.Trim
                            bocorad1 = dtAllClients.Rows(0).Item(dcclientmaster.copra).ToString.Trim
                            bocorad2 = dtAllClients.Rows(0).Item(dcclientmaster.cfaname).ToString.Trim
                            bocorad3 = dtAllClients.Rows(0).Item(dcclientmaster.cfirstholderbank).ToString.Trim
                            bocorcity = dtAllClients.Rows(0).Item(dcclientmaster.cfirstholderbankac).ToString.Trim
                            bocorpincode = dtAllClients.Rows(0).Item(dcclientmaster.ctradingmember).ToString.Trim
                            bocorEmailId = dtAllClients.Rows(0).Item(dcclientmaster.Coffacctcategory).ToString.Trim
                            bocorstate = dtAllClients.Rows(0).Item(dcclientmaster.Iclientgroupid).ToString.Trim
                            bocorneftbankaccno = dtAllClients.Rows(0).Item(dcclientmaster.cchqname0).ToString.Trim
                            bocorneftifsccode = dtAllClients.Rows(0).Item(dcclientmaster.cchqbank0).ToString.Trim
                            bocnmcode = dtAllClients.Rows(0).Item(dcclientmaster.cchqbanktype0).ToString.Trim
                            bocorcountry = dtAllClients.Rows(0).Item(dcclientmaster.ccountry).ToString.Trim
                            bocormobile = dtAllClients.Rows(0).Item(dcclientmaster.cmobile).ToString.Trim
                            bocorNetAmount = dtAllClients.Rows(0).Item(dcclientmaster.cnetamount).ToString.Trim
                        End If
                    End If
                    ' Drops the reference before the loaders run, since the table is not needed
                    ' again.
                    dtAllClients = Nothing

                    ' The loaders run in this order after the text boxes above are filled. The two
                    ' Get* methods read ctxtclientcode.Text, so moving them earlier would query
                    ' with a stale or empty code.
                    ShowLdrecord(SelectedClientPosn)
                    ShowCDSLRecord(SelectedClientPosn)
                    ShowNsdlRecord(SelectedClientPosn)
                    ShowcdslnomineeRecord(SelectedClientPosn)
                    ShowcdslnmguardianRecord(SelectedClientPosn)
                    ShownsdlnomineeRecord(SelectedClientPosn)
                    ShownsdlguardianRecord(SelectedClientPosn)
                    ShowDocumentRecord(SelectedClientPosn)
                    ShowClientBankRecord(SelectedClientPosn)
                    GetCdslDetailsonClientSelection(SelectedClientPosn)
                    GetNsdlDetailsonClientSelection(SelectedClientPosn)
                End If
            End If
            ' The values act as bits: 1 sets boccm, 2 sets boemail and 4 sets bopan. For example,
            ' 5 = 1 + 4 gives boccm Yes, boemail No and bopan Yes. Zero or any value above 7
            ' leaves all three flags unchanged.
            If vmaccountnature = 1 Then
                boccm = CommonConstants.YesFlag
                boemail = CommonConstants.NoFlag
                bopan = CommonConstants.NoFlag
            ElseIf vmaccountnature = 2 Then
                boccm = CommonConstants.NoFlag
                boemail = CommonConstants.YesFlag
                bopan = CommonConstants.NoFlag
            ElseIf vmaccountnature = 3 Then
                boccm = CommonConstants.YesFlag
                boemail = CommonConstants.YesFlag
                bopan = CommonConstants.NoFlag
            ElseIf vmaccountnature = 4 Then
                boccm = CommonConstants.NoFlag
                boemail = CommonConstants.NoFlag
                bopan = CommonConstants.YesFlag
            ElseIf vmaccountnature = 5 Then
                boccm = CommonConstants.YesFlag
                boemail = CommonConstants.NoFlag
                bopan = CommonConstants.YesFlag
            ElseIf vmaccountnature = 6 Then
                boccm = CommonConstants.NoFlag
                boemail = CommonConstants.YesFlag
                bopan = CommonConstants.YesFlag
            ElseIf vmaccountnature = 7 Then
                boemail = CommonConstants.YesFlag
                boccm = CommonConstants.YesFlag
                bopan = CommonConstants.YesFlag
            End If

            UpdateDetails1 = Nothing
            Dim errmsg As String = ""
            ' The nominee request uses mode 1 and the original string id with an empty second key,
            ' so it runs even when the basic lookup found nothing.
            Dim strrequest As String = clsClientMaster.getnomineedetail(CcmApp.DatabaseType, 1, cClientId, "", CcmApp.DbConnection)
            ' The service error message is collected in errmsg. When it is set, the message is
            ' shown and the nominee name is cleared.
            UpdateDetails1 = CcmServiceHelper.GetServiceTable(strrequest, CcmApp.ServiceUrl, CcmApp.ServiceUser, CcmApp.ServiceTokens(0), errmsg, CcmApp.DbConnection)
            ' An error clears boomclass before the message is shown. A table that still comes back
            ' with rows will set the name again below.
            If Not String.IsNullOrEmpty(errmsg) Then
                boomclass = ""
                XtraMessageBox.Show(Me, errmsg)
            End If
            ' When there is no error and no rows, boomclass keeps its previous value.
            If UpdateDetails1 IsNot Nothing Then
                If UpdateDetails1.Rows.Count > 0 Then
                    boomclass = Trim(UpdateDetails1.Rows(0).Item(dcclientmaster.Cnomname).ToString)
                    UpdateDetails1 = Nothing
                End If
            End If
        Catch ex As Exception
            ' Any exception ends the method at that point. Controls and fields filled before the
            ' failure keep their new values.
            CcmApp.ShowError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs query mode 5 for the client and copies the first row's NSDL nominee number,
    ''' incapacitation limits and date range into the form. When there is no table or no row, the
    ''' controls are left as they were.
    ''' </summary>
    Private Sub GetNsdlDetailsonClientSelection(ByVal cClientId As Integer)
        Try
            Dim strQuery As String
            strQuery = CStr(clsClientMaster.getnsdlclientdetails(CcmApp.DatabaseType, 5, Me.ctxtclientcode.Text, CStr(cClientId), CcmApp.DbConnection))
            nsdlDialogDetails = CcmApp.GetDataTable(strQuery, CcmApp.DbConnection)
            ' The With target is evaluated once, and the Nothing check inside guards every use of
            ' .Rows.
            With nsdlDialogDetails
                If nsdlDialogDetails IsNot Nothing Then
                    If .Rows.Count > 0 Then
                        Me.ctxtnsdlnomno.Text = nsdlDialogDetails.Rows(0).Item(coditem.cproduct).ToString.Trim
                        Me.ctxtnsdlnAbsLimitForIncap.Text = nsdlDialogDetails.Rows(0).Item(dcincapation.nabslimitforincap).ToString.Trim
                        Me.ctxtnsdlnPctLimitForIncap.Text = nsdlDialogDetails.Rows(0).Item(dcincapation.npctlimitforincap).ToString.Trim
                        Me.ctxtnsdlnUtilAbsLimitForIncap.Text = nsdlDialogDetails.Rows(0).Item(dcincapation.nutilabslimitforincap).ToString.Trim
                        Me.ctxtnsdlnBalAbsLimitForIncap.Text = nsdlDialogDetails.Rows(0).Item(dcincapation.nbalabslimitforincap).ToString.Trim
                        ' The dates are set through Text from ToString, so the value shown follows
                        ' the default string form of the stored value.
                        Me.ddnsdlincapfrom.Text = nsdlDialogDetails.Rows(0).Item(dcincapation.dincapdatefrom).ToString.Trim
                        Me.ddnsdlincapdateto.Text = nsdlDialogDetails.Rows(0).Item(dcincapation.dincapdateto).ToString.Trim
                    End If
                End If
            End With
        Catch ex As Exception
            CcmApp.ShowError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Runs query mode 2 for the trimmed client code and id, with 0 as the extra argument. It
    ''' copies the first row's CDSL nominee number, incapacitation dates, holder selection and
    ''' limits into the form.
    ''' </summary>
    Private Sub GetCdslDetailsonClientSelection(ByVal cClientId As Integer)
        Try
            Dim strQuery As String
            strQuery = clsClientMaster.getcdslnomineedetails(CcmApp.DatabaseType, 2, Me.ctxtclientcode.Text.Trim, CStr(cClientId), 0, CcmApp.DbConnection)
            cdslDialogDetails = CcmApp.GetDataTable(strQuery, CcmApp.DbConnection)
            With cdslDialogDetails
                If cdslDialogDetails IsNot Nothing Then
                    If .Rows.Count > 0 Then
                        Me.ctxtcdslnomno.Text = cdslDialogDetails.Rows(0).Item(coditem.cproduct).ToString.Trim
                        Me.dcdslincapdatefrom.Text = cdslDialogDetails.Rows(0).Item(dcincapation.dcdslincapdatefrom).ToString.Trim
                        Me.dcdslincapdateto.Text = cdslDialogDetails.Rows(0).Item(dcincapation.dcdslincapdateto).ToString.Trim
                        ' The lookup gets the same string as both EditValue and Text, so the
                        ' selection and the shown text agree even if the value is not in its list.
                        Me.lecdslholderincap.EditValue = cdslDialogDetails.Rows(0).Item(dcincapation.ciholderpct).ToString.Trim
                        lecdslholderincap.Text = cdslDialogDetails.Rows(0).Item(dcincapation.ciholderpct).ToString.Trim
                        Me.ctxtnAbsLimitForIncap.Text = cdslDialogDetails.Rows(0).Item(dcincapation.nabslimitforincap).ToString.Trim
                        Me.ctxtnPctLimitForIncap.Text = cdslDialogDetails.Rows(0).Item(dcincapation.npctlimitforincap).ToString.Trim
                        ' The utilised limit comes from a CDSL-specific column, while the
                        ' absolute, percentage and balance limits use the same columns as the NSDL
                        ' loader.
                        Me.ctxtnUtilAbsLimitForIncap.Text = cdslDialogDetails.Rows(0).Item(dcincapation.ncdslutilabslimitforincap).ToString.Trim
                        Me.ctxtnBalAbsLimitForIncap.Text = cdslDialogDetails.Rows(0).Item(dcincapation.nbalabslimitforincap).ToString.Trim
                    End If
                End If
            End With
        Catch ex As Exception
            CcmApp.ShowError(ex, Me)
        End Try
    End Sub
End Class
