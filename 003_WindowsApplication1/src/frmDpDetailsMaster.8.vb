' Option Compare Text makes every string = and <> here case-insensitive, including the menu
' dispatch, the CONFIG check and the account status codes. The form part loads a client's DP
' details through a chain of lookups: two detail queries fill the grid and header text boxes, a
' master query finds the depository name from the resolved DP id, and then the grid's column
' editors and lookups are set up. A row click loads the client's basic details into shared fields
' and locked controls. Menu clicks are passed on as events.
Option Compare Text

Imports CDSLL.TestAttr
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout.Utils
Imports System.Drawing.Printing
Imports DevExpress.Data
Imports CCMService.Entity
Imports DevExpress.Spreadsheet

Partial Public Class frmDpDetailsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Each event is raised with no arguments by brMainMenu_ItemClick, so the actual refresh, save
    ''' or undo work is done by attached handlers; with none attached, the click does nothing.
    ''' </summary>
    Public Event RefreshDpDetails As RefreshDpDetailsEventHandler
    Public Event SaveDpDetails As SaveDpDetailsEventHandler
    Public Event UndoDpDetails As UndoDpDetailsEventHandler
    Public Event UndoAllDpDetails As UndoAllDpDetailsEventHandler
    Public Event ShowDpDetailsHistory As ShowDpDetailsHistoryEventHandler
    Public Event SaveAssignDpDetails As SaveAssignDpDetailsEventHandler

#Region " Dp details grid "
    ''' <summary>
    ''' Acts only when str matches the dpDetails value converted the same way as the caller at the
    ''' end of frmDpDetailsMasterload; any other string does nothing.
    ''' </summary>
    Private Sub MouseDownMethod1(ByVal str As String)
        Dim strcntrl As String = ""
        Dim strcntrl1 As String = ""
        Dim dtMed As DataTable = Nothing
        Try
            Select Case str
                Case CType(Except.dpDetails, String)
                    With grVwdpdetails
                        .Columns(Except.beneficiaryac).ColumnEdit = cmbbeneficiaryNumber
                        .Columns(Except.dppurpose).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.reasoncode).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.reasondetails).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.cmflag2).ColumnEdit = cmbeleclientflag
                        .Columns(Except.lndpid).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.lddate).ColumnEdit = cmbeledate
                        .Columns(Except.ldmessage).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.staticdata1).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.gcmvalue2).ColumnEdit = cmbelegcmvalue2
                        .Columns(Except.gcmvalue2).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .Columns(Except.lnacctstatus).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.deactivationdate).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.lnenddate).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.instdate).ColumnEdit = cmbeledate
                        .Columns(Except.depositorycode).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.ldacctstatus).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.backofficeaccid).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.primarykeyno).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.userdefinedremarks).ColumnEdit = cmbeleinstructionno
                        .Columns(Except.isCDSLToNSDL).ColumnEdit = cmbeleinstructionno
                        ' Best-fit runs before auto width is turned off, so the measured widths
                        ' are kept and columns are not stretched back to the view's width.
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = False

                    End With

                    ShowGridPreview(grVwdpdetails)
                    ' With no rows, the grid is rebound to the result of the blank-grid query
                    ' (mode 3) instead of staying empty.
                    If grVwdpdetails.RowCount = 0 Then
                        grConDpDetails.DataSource = Nothing
                        strcntrl = LdQuery.getLDBlankgrid(LdId, 3, Exchange)
                        dtMed = getResult(strcntrl, Exchange)
                        grConDpDetails.DataSource = dtMed.DefaultView
                    End If
            End Select
        Catch ex As Exception
            ' Errors are shown with this form as owner; the editors assigned before the failure
            ' stay assigned.
            ShowMyMessageBox(ex, Me)

        End Try
    End Sub
#End Region



#Region "brMainMenu ItemClick Event"

    ''' <summary>
    ''' Matches the clicked item by Name against each button's Name; items that match none are
    ''' ignored.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case stbbbtnRefresh.Name
                    RaiseEvent RefreshDpDetails()
                Case stBbtnSave.Name
                    RaiseEvent SaveDpDetails()
                Case stbbtnUndoChanges.Name
                    RaiseEvent UndoDpDetails()
                Case BbtnUndoAllChanges.Name
                    RaiseEvent UndoAllDpDetails()
                Case barbtndpDetailsHistory.Name
                    RaiseEvent ShowDpDetailsHistory()
                Case stbbtnSaveAssign.Name
                    RaiseEvent SaveAssignDpDetails()
            End Select
        Catch ex As Exception
            ShowMyMessageBox(ex, Me)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Order matters: the mode 1 detail query runs first, then mode 2, and only then the master
    ''' query, because that query reads the DP id left in ctxtdpid by the first two.
    ''' </summary>
    Private Sub frmDpDetailsMasterload(ByVal clientcode As Integer, ByVal Client_id As String)
        Dim dtMed As DataTable = New DataTable
        Dim dttmprev As DataTable = New DataTable
        Dim strcntrl As String = ""
        Dim strcntrl1 As String = ""
        ' Cleared first so that if both detail queries return no rows, the grid stays empty and
        ' MouseDownMethod1 then binds the blank grid.
        grConDpDetails.DataSource = Nothing
        Try
            strcntrl = LdQuery.getLDDPdetails(LdId, 1, "", clientcode, Client_id, Exchange)
            dtMed = getResult(strcntrl, Exchange)
            If Not (dtMed Is Nothing) Then
                If dtMed.Rows.Count > 0 Then
                    grConDpDetails.DataSource = dtMed.DefaultView
                    grVwdpdetails.BestFitColumns()

                    If CONFIG(16) = "ON" Then
                        ' A DBNull value gives an empty string from ToString, so a null response
                        ' code leaves the remarks box unchanged.
                        If (dtMed.Rows(0)("ldResponsecode").ToString.Trim <> "") Then
                            Me.ctxtlduserdefinedremarks.Text = dtMed.Rows(0)("ldResponsecode").ToString
                        End If
                    End If


                    ' Blank values leave the text box with whatever text it already holds.
                    If dtMed.Rows(0)("ldBeneficiaryAC").ToString.Trim <> "" Then
                        ctxtbeneficiaryac.Text = dtMed.Rows(0)("ldBeneficiaryAC").ToString.Trim()
                    End If

                    If dtMed.Rows(0)("lndpCode").ToString.Trim <> "" Then
                        ctxtdpcode.Text = dtMed.Rows(0)("lndpCode").ToString.Trim()
                    End If

                    If dtMed.Rows(0)("lndpid").ToString.Trim <> "" Then
                        ctxtdpid.Text = dtMed.Rows(0)("lndpid").ToString.Trim()
                    End If
                End If
            End If

            dttmprev = Nothing
            strcntrl = LdQuery.getLDDPdetails(LdId, 2, "", clientcode, Client_id, Exchange)
            dttmprev = getResult(strcntrl, Exchange)
            If Not (dttmprev Is Nothing) Then
                If (dttmprev.Rows.Count > 0) Then
                    ' Rows from the second query replace the first query's rows as the grid's data
                    ' source.
                    grConDpDetails.DataSource = dttmprev.DefaultView
                    grVwdpdetails.BestFitColumns()

                    ' DP code and id are filled from the second query only when the first left
                    ' them blank, so the first query wins for these, while for the beneficiary
                    ' account a non-blank second value wins.
                    If ctxtdpcode.Text.Trim = "" Then
                        ctxtdpcode.Text = dttmprev.Rows(0)("lndpCode").ToString.Trim()
                    End If
                    If ctxtdpid.Text.Trim = "" Then
                        ctxtdpid.Text = dttmprev.Rows(0)("lndpid").ToString.Trim()
                    End If
                    ' A null or blank beneficiary account here leaves the text from the first
                    ' query in place.
                    If dttmprev.Rows(0)("ldBeneficiaryAC").ToString.Trim <> "" Then
                        ctxtbeneficiaryac.Text = dttmprev.Rows(0)("ldBeneficiaryAC").ToString.Trim()
                    End If

                End If
            End If
            ' A failure in the master lookup shows a message with no owner and returns, skipping
            ' the grid setup and both lookup calls below.
            Try
                dttmprev = Nothing
                ' The trimmed DP id is passed even when it is empty.
                strcntrl = LdMasterQuery.getLDDPmaster(LdId, 2, ctxtdpid.Text.Trim, "", "", Exchange, Nothing)
                dttmprev = getResult(strcntrl, Exchange)
                ' If getResult returns Nothing, this line throws and the inner Catch handles it.
                If dttmprev.Rows.Count > 0 Then
                    lbllddepositoryname.Visible = True
                    ' PadLeft(26) right-aligns the name in 26 characters, e.g. "ABC" becomes 23
                    ' spaces then "ABC"; longer names are unchanged.
                    Me.lbllddepositoryname.Text = dttmprev.Rows(0)("lddepositoryname").ToString.PadLeft(26)
                Else
                    lbllddepositoryname.Visible = False
                End If
                dttmprev = Nothing
            Catch ex As Exception
                ShowMyMessageBox(ex, Nothing)
                Return
            End Try
            MouseDownMethod1(CType(Except.dpDetails, String))
            SetRepoGridLookupEdit("lookupbnfyac", "00000", "pnlMod")
            ' A Nothing EditValue on leFirm throws here, and the outer Catch shows it.
            SetRepoGridLookupEdit("lookupleFirm", leFirm.EditValue.ToString.Trim, "pnlMod")
        Catch ex As Exception
            ShowMyMessageBox(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the clicked client's basic details (mode 2). With no row, neither the fields nor
    ''' the controls change. With a row, it sets the selected client fields and the status values,
    ''' fills and locks the controls, then refreshes the menu and the empty row.
    ''' </summary>
    Private Sub frmDpDetailsMasterRowclick(ByVal clientId As String)
        Dim strcntrl As String = ""
        Dim strcntrl1 As String = ""
        Dim dtMed As DataTable = New DataTable
        Try
            strcntrl = LdQuery.getclientbasicdetails(LdId, 2, clientId, 0, Exchange)
            dtMed = getResult(strcntrl, Exchange)
            If dtMed.Rows.Count > 0 Then
                ' selectedclientcode takes the passed id, not a value read from the result row.
                selectedclientcode = clientId
                selectedLdid = dtMed.Rows(0)("lnldid").ToString()
                ctxtclientcode.Text = dtMed.Rows(0)("lncl").ToString()
                ctxtClientName.Text = dtMed.Rows(0)("lnclientname").ToString()
                Me.leAcType.EditValue = dtMed.Rows(0)("lnacttype")
                ctxtclientcode.Enabled = False
                ctxtClientName.Enabled = False
                leAcType.Enabled = False
                ' A DBNull account type throws InvalidCastException here; the assignments above
                ' are kept and the error is shown.
                selectedaccounttype = CType(dtMed.Rows(0)("lnacttype"), Integer)
                selectedInwarddate = dtMed.Rows(0)("lninwarddate").ToString().Trim
                barStaticItemfrmInwardDate.Caption = dtMed.Rows(0)("ldinwarddate")
                clientstatus = dtMed.Rows(0)("ldstatus").ToString().Trim
                accountstatussatus = dtMed.Rows(0)("lnaccstatus").ToString().Trim
                ctxtLdCode.Text = Trim(dtMed.Rows(0)("lncl").ToString())
                ctxtCdslBoId.Text = Trim(dtMed.Rows(0)("lncdslboid").ToString())
                ctxtNsdlBoId.Text = Trim(dtMed.Rows(0)("lnnsdlboid").ToString())
                cTxtLdStatus.Text = Trim(dtMed.Rows(0)("ldStatus").ToString())
                cTxtCdslStatus.Text = Trim(dtMed.Rows(0)("ldCdslStatus").ToString())
                cTxtNsdlStatus.Text = Trim(dtMed.Rows(0)("ldNsdlStatus").ToString())


                ' Codes other than these three leave the status caption as it was.
                If accountstatussatus = "UNDR" Then
                    stbarstatus.Caption = "UNDERWAY"
                ElseIf accountstatussatus = "APPR" Then
                    stbarstatus.Caption = "APPROVED"
                ElseIf accountstatussatus = "SUAP" Then
                    stbarstatus.Caption = "SEMI-APPROVED"
                End If
                ' Called only after all the fields above are set, so any use of them inside sees
                ' this client's values.
                setMenuItems()
                CreateEmptyRow()

            End If

        Catch ex As Exception
            ShowMyMessageBox(ex, Me)
        End Try


    End Sub
End Class
