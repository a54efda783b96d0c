' Loads the branch records visible to the current user, shows the first record's branch, firm,
' CDSL and NSDL fields in the editors, then calls clearUI and locks the editors. Load builds the
' toolbar from the global permission flags, calls FillCmbs, and fills dtLD through
' fillFromDataBase before reading its first row. funShowDetails runs two queries: mode 1 for the
' branch row, then mode 2 keyed on the NSDL DP id it has just written into leNSDLDPID. Option
' Compare Text makes string comparisons such as the menu tag test case-insensitive.
Option Compare Text
Imports CCMService.Entity
Imports TORVEDOR
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.controls
Imports CCMService.Common
Partial Public Class frmCommonBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    Dim objToolbar As LDToolBar
    Dim objCommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Branch list from fillFromDataBase; it is also the data source bound to DNFillDisplay.
    ''' </summary>
    Dim dtLD As Data.DataTable
    Private Event mDeleteClick As mDeleteClickEventHandler
    Private Event mSaveClick As mSaveClickEventHandler
    Private Event mCancelClick As mCancelClickEventHandler
    Private Event mEditClick As mEditClickEventHandler
    Private Event mFirstClick As mFirstClickEventHandler
    Private Event mNextClick As mNextClickEventHandler
    Private Event mPrevClick As mPrevClickEventHandler
    Private Event mLastClick As mLastClickEventHandler
    ''' <summary>
    ''' While this stays False, FormClosing cancels every close request, including closing from
    ''' code.
    ''' </summary>
    Dim check As Boolean
    Private objCommonBranchmaster As clsMasterother

    Private Sub frmLDVBBatchComp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If check = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmCommonBranchmaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        objCommonFunctions.LD_DisableCloseButton(Handle)
        ' Pressing Space closes the lookup dropdown, so the selection is confirmed from the
        ' keyboard.
        leLDFirmName.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        leCDSLDPID.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
        GC.Collect()
        GC.Collect()
        Me.Top = 0
        Me.Left = 0
        Try

            Dim lst As ArrayList
            lst = New ArrayList
            With lst
                .Add(mclsLanguage.keySaveDetails(Common.NullVal(objCommonFunctions.EditFlags(gblnEditRecord), False)))
                .Add(mclsLanguage.keyCancelEntry())
                .Add(mclsLanguage.keyDeleteDetails(Common.NullVal(objCommonFunctions.EditFlags(gblnDeleteRecord), False)))
                ' Edit is enabled by the edit right Or the delete right, so a user who holds only
                ' the delete right still gets the edit item.
                .Add(mclsLanguage.keyEditDetails(Common.NullVal(objCommonFunctions.EditFlags(gblnEditRecord Or gblnDeleteRecord), False)))
                .Add(mclsLanguage.keyFirst(gblnFirst))
                .Add(mclsLanguage.keyPrev(gblnPrevious))
                .Add(mclsLanguage.keyNext(gblnNext))
                .Add(mclsLanguage.keyLast(gblnLast))
                .Add(mclsLanguage.keyRefresh())
            End With
            '-----------Toolbar Initialisation------------
            objToolbar.LD_ToolBar(Me, Me.brMainMenu, Me.Bar1, lst)
            FillCmbs()
            fillFromDataBase()
            ' The first column of the first row is taken as the branch code; an empty list skips
            ' the detail load entirely.
            If dtLD.Rows.Count > 0 Then
                funShowDetails(dtLD.Rows(0)(0).ToString)
                clearUI()
            End If

            ' Editors start locked, so only toolbar actions can unlock them.
            objCommonFunctions.LD_EnableChange(Me, False)
            For Each mnuItem In brMainMenu.Items
                ' Cancel starts disabled because no entry is in progress yet; every other item
                ' starts enabled.
                If mnuItem.tag = mclsLanguage.keyCancelEntry() Then
                    mnuItem.enabled = False
                Else
                    mnuItem.enabled = True
                End If
                mnuItem.checked = mnuItem.tag
            Next
            WaitForm.Instance.fGblnWaitMenuShown = False
        Catch ex As Exception
            LDExceptionHandler(ex, Me)
        End Try
    End Sub

    Private Sub fillFromDataBase()
        Try
            Dim SpName As String = ""
            Dim str As String
            ' Mode 1 with an empty branch code asks for the whole list rather than a single
            ' branch.
            str = objCommonBranchmaster.getCommonBranchmaster(gblnLDUserID, 1, "", "", "", "", "", gblnLDUserType)
            dtLD = objSQL.LDExecuteQuery(str, SqlQuery, gstrSCONNECTIONSTRING, gstrLDUserDetails(0), SpName, gblnLDUserType)
            ' SpName comes back as a status string whose first two characters are a return code.
            ' Any code other than CRETURNVALUE shows the rest of the string as a message and
            ' leaves the grid unbound, although dtLD has already been replaced by then.
            If SpName.Trim.Substring(0, 2) <> CRETURNVALUE Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(SpName.Substring(2).Trim, Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If (dtLD.Rows.Count > 0) Then
                DNFillDisplay.DataSource = dtLD.DefaultView
            End If

        Catch ex As Exception
            LDExceptionHandler(ex, Me)

        End Try
    End Sub

    Private Sub funShowDetails(ByVal lsBranchCode As String)
        Dim SpName As String = ""
        Dim str As String

        Try
            ' In VB a string compared with = Nothing is also True when it is empty, so "" exits
            ' here as well.
            If lsBranchCode = Nothing Then Exit Sub
            str = objCommonBranchmaster.getCommonBranchmaster(gblnLDUserID, 1, lsBranchCode.Trim, "", "", "", "", gblnLDUserType)
            Dim dtShowDetails As Data.DataTable = objSQL.LDExecuteQuery(str, SqlQuery, gstrSCONNECTIONSTRING, gstrLDUserDetails(0), SpName, gblnLDUserType)
            ' When no row matches, the editors keep their previous values and the NSDL firm lookup
            ' is skipped.
            If (dtShowDetails.Rows.Count = 0) Then
                Exit Sub
            Else
                ctxtBranchCode.Text = Trim(dtShowDetails(0)(DataDictionary.BranchCode_BranchCode).ToString())
                leLDFirmName.Text = Trim(dtShowDetails(0)(DataDictionary.BranchCode_LdBranchName).ToString())
                ctxtLDBranch.Text = Trim(dtShowDetails(0)(DataDictionary.BranchCode_LdBranch).ToString())
                leCDSLDPID.Text = Trim(dtShowDetails(0)(DataDictionary.BranchCode_Cdsl_Dp_Id).ToString())
                ctxtCDSLBranch.Text = Trim(dtShowDetails(0)(DataDictionary.BranchCode_CdslBranchName).ToString())
                leNSDLDPID.Text = Trim(dtShowDetails(0)(DataDictionary.BranchCode_Nsdl_Dp_Id).ToString())
                ctxtNSDLBranch.Text = Trim(dtShowDetails(0)(DataDictionary.BranchCode_NsdlBranchName).ToString())
            End If

            '--------fetching nsdl firm number against selected dp id in nsdl firmname
            str = objCommonBranchmaster.getCommonBranchmaster(gblnLDUserID, 2, "", leNSDLDPID.Text, "", "", "", gblnLDUserType)
            Dim dtnsdlfirn As Data.DataTable = objSQL.LDExecuteQuery(str, SqlQuery, gstrSCONNECTIONSTRING, gstrLDUserDetails(0), SpName, gblnLDUserType)
            ' Success here means the status prefix is exactly "00"; otherwise the message is shown
            ' and lnNSDLFirmnumber keeps its old value.
            If (SpName.Trim.Substring(0, 2) <> "00") Then
                Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(SpName.Substring(2).Trim, Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If (dtnsdlfirn.Rows.Count) > 0 Then
                ' A DBNull firm number becomes 0, and so does an empty result, so lnNSDLFirmnumber
                ' is always set once this point is reached.
                lnNSDLFirmnumber = IIf(IsDBNull(dtnsdlfirn.Rows(0)(DataDictionary.MsBranchCode_nsdl_Firm_number)), 0, dtnsdlfirn.Rows(0)(DataDictionary.MsBranchCode_nsdl_Firm_number))
            Else
                lnNSDLFirmnumber = 0
            End If

        Catch ex As Exception
            LDExceptionHandler(ex, Me)
        End Try
    End Sub
End Class
