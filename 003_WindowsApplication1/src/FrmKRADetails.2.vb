' Handles the browse, delete, edit and close toolbar events of a form that shows a client's KRA
' details. Browse builds a lookup query with gobjkraMod.getkradetails (mode 1) and shows it in a
' common browse dialog. It then re-queries with mode 2 on the chosen value to fill the header
' fields and the details, grid, director and address views. Edit runs a mode 3 query on the client
' code to check client type and data access before unlocking the form. Delete needs an SH or TH
' checkbox ticked. Both set the shared gstrMode, and Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim gToolbar As LDToolBar
    Dim gCommonFunction As LDcommonFunctions
    ''' <summary>
    ''' Set to "Edit" by the edit handler and "delete" by the delete handler.
    ''' </summary>
    Dim gstrMode As String
    Dim gblnClickClose As Boolean
    ''' <summary>
    ''' Filled from the clientnumber column of the browse result, so it holds the last client the
    ''' user picked.
    ''' </summary>
    Public mnClientNumber As Integer

    'Setting object for access class
    Dim gobjkraMod As TORVEDOR.clsModification
    ''' <summary>
    ''' Set True by the close handler just before it is passed to Dispose.
    ''' </summary>
    Dim blnLDCloseClean As Boolean

    Friend WithEvents btnTransmitToLD As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtfhkraentity As DevExpress.XtraEditors.TextEdit

    Private Sub Browse_KRAFH() Handles Me.BrowseClicked
        Try
            Dim objfrB As New FrmCommonBrowse
            Dim strBrowserQuery As String = ""

            ' Mode 1 call returning the browse query text, filtered by the reporting client master
            ' value and user detail index 16.
            strBrowserQuery = gobjkraMod.getkradetails(gLEAD, 1, "", "", CStr(gCLIENTMSTREPORTING), "", 1, "", "", CStr(gUserDetails(16)), gServerDateFormat)

            With objfrB
                .pcBrowFormCap = "Client Browse Reporting Module"
                .pcBrowQuery = strBrowserQuery
                .pcColWidth = "460,460"
                .ShowDialog(Me)
            End With

            ' An empty return string skips the load, so the fields keep whatever client was shown
            ' before.
            If objfrB.pcBrowRetString <> "" Then
                Dim dttabkra As New DataTable
                Dim strtmptable As String = ""
                Dim strClientNumber As String = ""

                ' Mode 2 looks up the selected value; the row must supply clientnumber,
                ' clientcode, clientname and lookupdesc.
                strBrowserQuery = gobjkraMod.getkradetails(gLEAD, 2, "", "", "", "", "", "", objfrB.pcBrowRetString, "", gServerDateFormat)

                dttabkra = gobjData.getTableNoSorting(strBrowserQuery, gDatabaseType, gCompCode, gOracleDatabase(0), strtmptable, gServerDateFormat)

                ' Only the first row is used, even if the query returns several.
                If dttabkra.Rows.Count > 0 Then
                    strClientNumber = dttabkra.Rows(0)("clientnumber").ToString
                    ' The string is converted implicitly to Integer; a non-numeric value raises an
                    ' exception, which the Catch below shows to the user.
                    mnClientNumber = dttabkra.Rows(0)("clientnumber").ToString
                    ShowKRADetails(strClientNumber)
                    ShowKRAGrid(strClientNumber)
                    Call gshwkradir(strClientNumber)
                    Call gshwkraaddrInformation(strClientNumber)
                    cTxtClientCode.Text = dttabkra.Rows(0)("clientcode").ToString
                    cTxtClientName.Text = dttabkra.Rows(0)("clientname").ToString
                    LeAcType.Text = dttabkra.Rows(0)("lookupdesc").ToString
                End If
            End If

            ' Runs after every browse that completes without an exception, whether or not a client
            ' was picked.
            btnTransmitToLD.Enabled = False
        Catch ex As Exception
            ShowExceptionError(ex, Me)
        End Try

    End Sub

    Private Sub BtnDelete_Click() Handles Me.DeleteClicked
        Try

            ' If neither box is ticked, the handler returns to the first tab with focus on the SH
            ' box and leaves gstrMode unchanged.
            If ChkSHDelete.Checked = False And ChkTHDelete.Checked = False Then
                Dim dr As DialogResult = XtraMessageBox.Show("Please select atleat one option SH/TH", gCaption)
                XtraTabControl1.SelectedTabPage = XtraTabPage1
                ChkSHDelete.Focus()
                Exit Sub
            End If

            gstrMode = "delete"
            Call gProcessKRASHTHDeleteData()

        Catch ex As Exception
            ShowExceptionError(ex, Me)
        End Try
    End Sub

    Private Sub BtnEdit_Click() Handles Me.EditClicked
        Try
            Dim strClientcode As String = ""
            Dim strbrowserquery As String = ""
            Dim dttable As New DataTable
            ' Despite its name, strClientcode holds the mode 3 query text, which is keyed on the
            ' client code in the textbox.
            strClientcode = gobjkraMod.getkradetails(gLEAD, 3, "", "", "", "", "", "", cTxtClientCode.Text, "", gServerDateFormat)

            dttable = gobjData.getTableNoSorting(strClientcode, gDatabaseType, gCompCode, gOracleDatabase(0), strbrowserquery, gServerDateFormat)

            If dttable.Rows.Count > 0 Then
                ' Only a user whose detail index 16 is "ACC" may edit an FI client, and that user
                ' must also pass validDataAccess on the row id.
                If dttable.Rows(0)("clienttypecode") = "FI" And gUserDetails(16) <> "ACC" Then
                    XtraMessageBox.Show("FI cannot be updated manually", gCaption)
                    Exit Sub
                End If
                If gUserDetails(16) = "ACC" Then
                    If Not validDataAccess(CInt(dttable.Rows(0)("id"))) Then
                        Dim result As DialogResult = XtraMessageBox.Show("You donot have access", "Access Denied : " + Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                End If
                gstrMode = "Edit"
                gCommonFunction.LD_EnableChange(Me, True)
                gToolbar.LD_EnableDisableToolBar(LDBarManager, "True")

                ' The toolbar was just enabled as a whole, so the Delete item is switched off
                ' again by matching its caption through late binding.
                For Each jj As Object In LDBarManager.Items
                    If jj.Caption = "&Delete" Then
                        jj.enabled = False
                    End If
                Next

                ctxtfhkraentity.Focus()
                ' The director grid is read-only only when the entity text matches this value
                ' exactly, apart from case.
                If ctxtfhkraentity.Text = "WELVAVEX India" Then
                    grVwkradirector.OptionsBehavior.Editable = False
                Else
                    grVwkradirector.OptionsBehavior.Editable = True
                End If
                Call setkragrid("Lead")
                enAblekraControl()
                XtraTabControl1.SelectedTabPage = XtraTabPage1
                XtraTabControl2.SelectedTabPage = XtraTabPage2
                XtraTabControl2.Enabled = True
                ' The delete options stay disabled while editing, so the edit and delete modes
                ' cannot be combined.
                ChkSHDelete.Enabled = False
                ChkTHDelete.Enabled = False
            End If

            ' These header fields are locked even when the mode 3 query returns no row.
            LeAcType.Enabled = False
            cTxtClientCode.Enabled = False
            cTxtClientName.Enabled = False
        Catch ex As Exception
            ShowExceptionError(ex, Me)
        End Try
    End Sub

    Private Sub ExitBtn_CLickCheck() Handles Me.CloseClicked
        Try
            ' Only Yes continues; No or Cancel leaves the form open and unchanged.
            If XtraMessageBox.Show("Do You Want To Close ?", gCaption, MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then
                gblnClickClose = True
                blnLDCloseClean = True
                GC.Collect()
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuKRADetails.Enabled = True
                End With

                ' Lookup values and the director grid source are cleared before the form is
                ' disposed.
                lefhkracorraddressproof.EditValue = Nothing
                leKraAddnlUpdateType.EditValue = Nothing

                leKraAddnlUpdateType.EditValue = Nothing
                lefhkraAnnualIncome.EditValue = Nothing
                lefhkraMaritalstatus.EditValue = Nothing
                lefhkracorraddressstate.EditValue = Nothing

                lefhkracorraddressstate.EditValue = Nothing
                lefhkrapfrcountry.EditValue = Nothing
                lefhkraresproof.EditValue = Nothing
                lefhkradocsubmproof.EditValue = Nothing
                leshkragender.EditValue = Nothing
                lefhkraothernationality.EditValue = Nothing

                lefhkranationality.EditValue = Nothing
                lefhkraresstatus.EditValue = Nothing
                lefhkrapanexempted.EditValue = Nothing
                lefhkrapancopyattached.EditValue = Nothing
                lefhkrapoliticalconn.EditValue = Nothing
                lefhkrapanID.EditValue = Nothing

                lefhkrapancategory.EditValue = Nothing
                lefhkraoccupation.EditValue = Nothing
                lefhkracompanystatus.EditValue = Nothing


                grConkradirector.DataSource = Nothing

                GC.Collect()
                GC.Collect()
                GC.SuppressFinalize(Me)
                ' The form is disposed before Close is called, and the connection on gLEAD is
                ' closed only after both steps.
                Dispose(blnLDCloseClean)


                Me.Close()

                gLEAD.gcConn.Close()

            End If

        Catch ex As Exception
            ShowExceptionError(ex, Me)
        End Try
    End Sub


End Class
