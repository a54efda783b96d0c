' Decides which of three closure-related stored procedures to run, runs them in a fixed order, and
' stops at the first one whose reply does not start with "1|". The form-level fields hold entry,
' request and account values that validateForm sends as procedure parameters as they stand, so
' they need to be set before it is called. resetToolbar and ClearPage put the screen back into an
' empty, non-editing state. The close handler tears the form down and re-enables the parent menu
' items. Under Option Compare Text, the "Y"/"N" flag tests here ignore case, so "y" counts as "Y".
Option Compare Text
Imports DevExpress.XtraEditors

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Form level declaration"
    Dim tool As LDToolBar
    Dim objclsCommon As LDcommonFunctions
    Dim dt As DataTable
    Dim exitFlag As Boolean
    Dim isAddButtonClicked As Boolean
    ''' <summary>
    ''' Passed to funcValidClient, while the procedures receive the lngCompid argument instead.
    ''' </summary>
    Dim GcompId As Integer
    ''' <summary>
    ''' Read as a bit set: 1 selects the close path, 2 the DPM nominee path and 4 the NSDL path. For
    ''' example, 5 = 1 + 4 enables the first and third, and 7 enables all three.
    ''' </summary>
    Dim SQuery As Integer
    Dim gstrEntryId As String
    Dim gControlID As String
    Dim gstrRequestId As String
    Dim gstrOpenKeyId As String
    Dim gstrvalidoldNo As String
    Dim gstrvalidoldDate As String
    Dim gTransCode As String
    Dim gBousercode As String
    Dim gBranchcode As String
    Dim Gstrfileno As String
    Dim Gstrbo_acct_type As String
    Dim gstrbo_act_status As String
    Dim gstrStaff_id As String
    Dim gstrvalid_prev_no As String
    Dim gstrvalid_prev_date As String
    Dim gstrpan_no As String
    Dim gstrhold_behalf As String
#End Region

#Region "Function"
    ''' <summary>
    ''' Returns False at the first failed procedure reply, and any updates already made by earlier
    ''' procedures stay in place. Otherwise returns True, which includes the case where no path was
    ''' selected.
    ''' </summary>
    Private Function validateForm(ByVal lngCompid As Integer) As Boolean
        Dim arrPara As New ArrayList
        Dim VRET As String = ""
        Dim ClDel As Boolean = False
        Dim ClDelChange As Boolean = False
        Dim OnlyDemat As Boolean = False


        ' Bit 1 of SQuery. This path runs only when the global close-deletion flag is not already
        ' Y. It does not look at gstrAuthFlag, unlike the other two paths.
        If SQuery = 1 Or SQuery = 3 Or SQuery = 5 Or SQuery = 7 Then
            If gstrClDelFlag = "Y" Then
                ClDel = False
            Else
                ClDel = True
            End If
        End If


        ' Bit 2. The client check must pass, and neither the demat flag nor the authorisation flag
        ' may be Y. A failed check only shows a message and leaves this path off, and validation
        ' carries on.
        If SQuery = 2 Or SQuery = 3 Or SQuery = 6 Or SQuery = 7 Then
            If Not funcValidClient(GcompId) Then
                XtraMessageBox.Show("Client BO check failed.")
                OnlyDemat = False
            Else
                If gstrDematFlag = "Y" Or gstrAuthFlag = "Y" Then
                    OnlyDemat = False
                Else
                    OnlyDemat = True
                End If
            End If
        End If

        ' Bit 4. This path is on when neither the NSDL flag nor the authorisation flag is Y.
        If SQuery = 4 Or SQuery = 5 Or SQuery = 6 Or SQuery = 7 Then
            If gstrNsdlFlag = "Y" Or gstrAuthFlag = "Y" Then
                ClDelChange = False
            Else
                ClDelChange = True
            End If
        End If

        If ClDel = True Then
            arrPara = New ArrayList

            ' Every parameter is sent as a "@NAME=value" string built by concatenation. An unset
            ' string field therefore goes out as "@NAME=" with nothing after it.
            With arrPara
                .Add("@PACTION=UPDATE")
                .Add("@PENTRYID=" & gstrEntryId)
                .Add("@PCOMPID=" & lngCompid)
                .Add("@PBILLEDDATE=" & strSysDate)
                .Add("@PVALID_PREV_DATE=" & gstrvalid_prev_date)
                .Add("@Pclosed_Pan_No=" & gstrpan_no)
                .Add("@PHOLD_BEHALF=" & gstrhold_behalf)
                .Add("@PCONTROLID=" & gControlID)
                .Add("@PVALID_OLD_NO=" & gstrvalidoldNo)
                .Add("@PVALID_OLD_DATE=" & gstrvalidoldDate)
                .Add("@PTRANSCODE=" & gTransCode)
                .Add("@PBOUSERCODE=" & gBousercode)
                .Add("@PBRANCHCODE=" & gBranchcode)
                .Add("@PFILENO=" & Gstrfileno)
                .Add("@PCL_FLAG=Y")
                .Add("@PCL_LD=" & lecdslcuststatus.EditValue)
                .Add("@PCL_CDSL=" & lecdslcustsubstatus.EditValue)
                .Add("@PBO_ACCT_TYPE=" & Gstrbo_acct_type)
                .Add("@PBO_ACT_STATUS=" & gstrbo_act_status)
                .Add("@PNOM_STATEMENT=" & leCDSLNomineeDetStatement.EditValue)
                .Add("@PSTAFF_ID=" & gstrStaff_id)
                .Add("@PVALID_PREV_NO=" & gstrvalid_prev_no)
                .Add("@PREQUESTID=" & gstrRequestId)
                .Add("@POPENKEYID=" & gstrOpenKeyId)
            End With

            VRET = ""
            ' The first two characters of the reply are a status prefix, and "1|" means success.
            ' For any other reply, the text from index 2 onward is shown to the user and
            ' validation stops.
            VRET = CStr(clsDBGlobal.funcExecProc("PkgClose.fsp_insert_closemacinfo", arrPara, gstrUserId, gstrMachineName, gstrConnStr(0), 1))
            WaitForm.Instance("", Nothing) = False

            If VRET.Substring(0, 2) <> "1|" Then
                Dim msgResult As DialogResult = XtraMessageBox.Show(VRET.Substring(2), "PMS - " & Me.Text, MessageBoxButtons.OK)
                Return False
            End If
        End If

        ' Each checkbox is turned into Y or N for the matching 108, 109 or 110 holder or guardian
        ' deletion flag.
        If OnlyDemat And gstrAuthFlag = "N" Then
            arrPara = New ArrayList
            With arrPara
                .Add("@PACTION=UPDATE")
                .Add("@PCOMPID=" & lngCompid)
                .Add("@pCL_DELETION_FLAG_108_Holder_DPM=" & IIf(chkcdslfhnmdelete.Checked, "Y", "N"))
                .Add("@pCL_DELETION_FLAG_109_Holder_DPM=" & IIf(chkcdslshnmdelete.Checked, "Y", "N"))
                .Add("@pCL_DELETION_FLAG_110_Holder_DPM=" & IIf(chkcdslthnmdelete.Checked, "Y", "N"))
                .Add("@pCL_DELETION_FLAG_108_GUARDIAN_DPM=" & IIf(chkcdslfhnmguardelete.Checked, "Y", "N"))
                .Add("@pCL_DELETION_FLAG_109_GUARDIAN_DPM=" & IIf(chkcdslshnmguardelete.Checked, "Y", "N"))
                .Add("@pCL_DELETION_FLAG_110_GUARDIAN_DPM=" & IIf(chkcdslthnmguardelete.Checked, "Y", "N"))

            End With
            VRET = ""
            VRET = CStr(clsDBGlobal.funcExecProc("PkgClose.fsp_update_nomineeDPM_del", arrPara, gstrUserId, gstrMachineName, gstrConnStr(0), 1))
            WaitForm.Instance("", Nothing) = False

            If VRET.Substring(0, 2) <> "1|" Then
                XtraMessageBox.Show(VRET.Substring(2), "PMS - " & Me.Text, MessageBoxButtons.OK)
                Return False
            End If


        End If

        If ClDelChange And gstrAuthFlag = "N" Then
            arrPara = New ArrayList

            With arrPara
                .Add("@PACTION=UPDATE")
                ' The NSDL BO id is trimmed before sending, so surrounding spaces typed into the
                ' box are not passed on.
                .Add("@pNSDL_Client_BO_ID=" & ctxtNsdlBoId.Text.Trim)
                .Add("@PNSDL_FLAG=Y")
                .Add("@PCOMPID=" & lngCompid)

            End With

            VRET = ""
            VRET = CStr(clsDBGlobal.funcExecProc("PkgClose.fsp_update_NSDLBOCLOSED", arrPara, gstrUserId, gstrMachineName, gstrConnStr(0), 1))
            WaitForm.Instance("", Nothing) = False

            If VRET.Substring(0, 2) <> "1|" Then
                XtraMessageBox.Show(VRET.Substring(2), "PMS - " & Me.Text, MessageBoxButtons.OK)
                Return False
            End If
        End If
        Dim sWrg As String
        sWrg = ""
        ' Joins the labels of the paths that ran, separated by commas. For example, with only the
        ' DPM and NSDL paths on, sWrg becomes "DPM Nominee Detail,NSDL Client Bo Id". The success
        ' message appears only if at least one path was selected.
        If ClDel = True Or OnlyDemat = True Or ClDelChange = True Then
            If ClDel = True Then
                If sWrg.Trim = "" Then
                    sWrg = sWrg & "Occupation Detail"
                End If
            End If

            If OnlyDemat = True Then
                If sWrg.Trim = "" Then
                    sWrg = sWrg & "DPM Nominee Detail"
                Else
                    sWrg = sWrg & ",DPM Nominee Detail"
                End If
            End If

            If ClDelChange = True Then
                If sWrg.Trim = "" Then
                    sWrg = sWrg & "NSDL Client Bo Id"
                Else
                    sWrg = sWrg & ",NSDL Client Bo Id"
                End If
            End If
            XtraMessageBox.Show("Successfully Updated" & sWrg & "and Screen Id is " & lngCompid)
        End If

        Return True

    End Function

#End Region
#Region "Control Events"
    ''' <summary>
    ''' Does nothing unless the user answers Yes. Any exception is reported through ShowErr rather
    ''' than propagated.
    ''' </summary>
    Private Sub frmNomineeDetails_CloseRequested() Handles Me.CloseRequested
        Try
            If XtraMessageBox.Show("Are you sure to close?", "PMS - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Both flags are set before teardown, and exitFlag is then passed as the disposing
                ' argument to Dispose.
                exitFlag = True
                isAddButtonClicked = True
                objclsCommon = Nothing
                tool = Nothing
                dt = Nothing
                ' Re-enables the parent menu entries for this screen and its related screens.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuNomineeDetails.Enabled = True
                End With
                GC.Collect()
                GC.SuppressFinalize(Me)
                ' Dispose runs before Close. After both, the shared connection on gobjDB is
                ' closed, so anything else still using gcConn loses it.
                Dispose(exitFlag)
                Me.Close()
                gobjDB.gcConn.Close()
            End If
        Catch ex As Exception
            ShowErr(ex, Me)
        End Try
    End Sub

#End Region

    Private Sub ClearPage()
        Dim _controls As System.Windows.Forms.Control.ControlCollection
        _controls = Me.Controls
        Dim _controls1 As System.Windows.Forms.Control
        ' Walks only the form's direct child controls, so editors placed inside panels or tabs are
        ' not reset by this loop.
        For Each _controls1 In _controls
            If TypeOf _controls1 Is DevExpress.XtraEditors.BaseEdit Then
                CType(_controls1, DevExpress.XtraEditors.BaseEdit).EditValue = Nothing
            End If
        Next

        ' Unbinds the six nominee and guardian grids, covering the CDSL, NSDL and LD sets, so no
        ' rows from the previous record remain.
        grconcdslnmguardian.DataSource = Nothing
        grconcdslnominee.DataSource = Nothing
        GrconnsdlNom.DataSource = Nothing
        grconnsdlguar.DataSource = Nothing

        grconldguar.DataSource = Nothing
        grconldnom.DataSource = Nothing
    End Sub
    Private Sub resetToolbar()
        Try
            ' Clearing the entry id means that a later validateForm call sends an empty @PENTRYID
            ' until a record is loaded again.
            gstrEntryId = ""

            ' Called with False before ClearPage, so the page is emptied in that state.
            objclsCommon.LD_EnableChange(Me, False)
            ClearPage()

            ' Items are late-bound through Object. Only the item captioned "Modify" is disabled,
            ' and every other toolbar item is enabled.
            For Each btn As Object In brMainMenu.Items
                If btn.Caption = "Modify" Then
                    btn.Enabled = False
                Else
                    btn.Enabled = True
                End If
            Next
            ' The PAN verification buttons and the transmit button start disabled after a reset.
            btncdslnomineepanveri.Enabled = False
            btncdsl2ndnompanveri.Enabled = False
            btnldnomineepanverify.Enabled = False
            btnldshnompanverify.Enabled = False
            btnldthnompanverify.Enabled = False
            btncdsl3rdnompanveri.Enabled = False
            btncdslnmguardianpanveri.Enabled = False
            btncdsl2ndnmguarpanveri.Enabled = False

            btncdsl3rdnmguarpanveri.Enabled = False
            cmdTransmit.Enabled = False

        Catch ex As Exception
            ShowErr(ex, Me)
        End Try
    End Sub
End Class
