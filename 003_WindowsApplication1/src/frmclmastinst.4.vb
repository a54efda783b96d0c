' Sets up the institutional client master form for entering a new client and loads an existing
' client's details when one is picked from a browse list. The load handler first checks child-menu
' access, then puts the form in add mode, locks the client-type checkboxes and resets the account
' id. The browse handler builds a client list query, shows the common browse dialog and passes the
' chosen ID to FrmfetchClientCode. FrmfetchClientCode reruns the query for that one client, fills
' the header controls and loads the detail sections. Both query builders share the same branch
' filter and encryption steps when the company branch type is ALL.
Option Compare Text
Imports CCMService.Common
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Columns
Imports TORVEDOR.TORVEDOR
Imports LdSchil
Imports System.Data.OleDb

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Handlers in this file attach through Handles Me.&lt;event&gt;, so raising etnewclcode runs
    ''' frmclmastinst_Load and raising etBrowsecall runs FrmformBrowse.
    ''' </summary>
    Private Event etnewclcode As etnewclcodeEventHandler
    Private Event etBrowClientcodeChange As etBrowClientcodeChangeEventHandler
    Private Event etFetchClientcode As etFetchClientcodeEventHandler
    Private Event etBrowsecall As etBrowsecallEventHandler
    Private Event etcheckinput As etcheckinputEventHandler
    Private Event etscExistingclientcode As etscExistingclientcodeEventHandler
    Private Event etkycrecords As etkycrecordsEventHandler
    Private Property ccomclno As String
    Private Property lcClientcode As String
#Region "END FORM EVENTS SECTION"

    ''' <summary>
    ''' Re-enables the menu entry for this form on close and switches off validation rules.
    ''' </summary>
    Private Sub frmclmastinst_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        mnu.mnuinstclmastnew.Enabled = True
        DxValidationProvider1.DisableValidation()
    End Sub
    Private Sub frmclmastinst_Load() Handles Me.etnewclcode
        Dim lcErrForm As String = ""
        Dim pcerror As String = ""
        Try
            Dim lcChildAccess As String
            lcChildAccess = gnMnuClMasterChildId
            Dim lcParentAccess As String = ""
            ' When the access check returns False the routine leaves before any control or flag is
            ' changed.
            If gfncChildAccess(lcChildAccess, lcParentAccess) = False Then
                Exit Sub
            End If

            DxValidationProvider1.DisableValidation()
            mcErrForm = gcPrgShortName 'gcPrgShortName = The Program Or Class Short Name
            'Assign Client Master Object Modes
            gfncEvMastMode(Me)
            'A. Enable Element
            ctxtClientCode.Enabled = True
            objToolBar.LD_EnableDisableToolBar(brMainMenu, gcAdd)
            'C. Disable the unwanted menu element
            Dim lc1 As Object : For Each lc1 In brMainMenu.Items
                If lc1.Caption = gcNEW _
                Or lc1.Caption = gcREFRESH _
                Then lc1.Enabled = False
            Next
            ''E. Disable the unwanted Tabes
            grpmainclientinfo.Enabled = False
            grpBOdetails.Enabled = True
            'F. Assign Controls Related Mode And Related control status
            chkldInstitutaionalclient.Checked = True
            chkldInstitutaionalclient.Properties.ReadOnly = True
            chkldWarehousingclient.Properties.ReadOnly = True
            chkldFiiclient.Properties.ReadOnly = True
            mbTabAccessALLOW = True
            mbTabpagechildAccess = True
            mbtbpMainInfoAccess = True
            ' Resetting the account id to 0 keeps a previously fetched client's id from carrying
            ' over into a new entry.
            nbaccountid = 0

            ctxtClientCode.Focus()

        Catch lcErr As Exception
            gfncErrorDetail(lcErr, Me)
            Exit Sub
        End Try
    End Sub
    Private Sub FrmformBrowse() Handles Me.etBrowsecall
        Dim lcfrmBrowse As New FrmCommonBrowse
        Dim lcBrowQuery As String = ""
        Dim lcEnrcrypted As String = ""
        Try
            ' Mode 1 asks for the list query. When the branch type is ALL it is rebuilt with the
            ' flag "0", the common client number filter is appended, and if the encrypt flag is
            ' "Y" a random suffix after "&" is added before the whole string is encrypted with the
            ' argument "10".
            lcBrowQuery = objClientMast.getInstitutionalClientMast(gnBrnCode, 1, "", "", "", "", "", "", "", "", "", "", "", gCRYSTAL_ENCRYPT_DECRYPT_FLAG)
            If gcCOMBRANCH = ComBranchType.ALL Then
                lcBrowQuery = objClientMast.getInstitutionalClientMast(gnBrnCode, 1, "", "", "", "", "", "", "", "", "", "", "", CStr(0))
                lcBrowQuery = lcBrowQuery & gfncComClnoFilter(" and coalesce(instmast.be_comclno,'')='", "'")
                If gCRYSTAL_ENCRYPT_DECRYPT_FLAG = "Y" Then
                    lcRndStr = CStr(Rnd())
                    lcBrowQuery = lcBrowQuery & Chr(38) & lcRndStr
                    Logger.WriteLog(LogCategory.Info, "Q31234:" & lcBrowQuery)
                    lcBrowQuery = CommonCryptoEngine.EncryptSql(lcBrowQuery, "10")
                    Logger.WriteLog(LogCategory.Info, "Q312345:" & lcBrowQuery)
                End If
            End If

            'Pass Parameter
            With lcfrmBrowse
                .pcBrowFormCap = "Client List"
                .Height = 348
                .pcBrowQuery = lcBrowQuery
                .pcBrowseInputString = "ID"
                .ShowDialog(Me)
                ' An empty return string means nothing was selected; leaving here still runs the
                ' Finally block.
                If lcfrmBrowse.pcBrowRetString = "" Then
                    Exit Sub
                End If
            End With

            ''Pass Selected String To Main Form
            FrmfetchClientCode(lcfrmBrowse.pcBrowRetString)
            ' Runs only after a selection has been passed on for fetching.
            chkldSTTtax.Enabled = False

        Catch lcErr As Exception
            gfncErrorDetail(lcErr, Me)
            Exit Sub
        Finally
            ' The browse form is disposed on every path, including the early exit and the error
            ' path.
            lcfrmBrowse.Dispose()
        End Try
    End Sub

    Private Sub FrmfetchClientCode(ByVal pcBrowClientCode As String)
        'Fetch Client Detail From Institutional Client Master
        Dim lcBrowQuery As String = ""
        ' Passed to gfncGetRecord as an empty value.
        Dim gcClUID As String = ""
        Dim lcDtstatus As DataTable = New DataTable
        Try
            ' Mode 2 with the selected code asks for that single client's record; the ALL branch
            ' path below applies the same filter and encryption as the list query.
            lcBrowQuery = objClientMast.getInstitutionalClientMast(gnBrnCode, 2, pcBrowClientCode, "", "", "", "", "", "", "", "", "", "", gCRYSTAL_ENCRYPT_DECRYPT_FLAG)
            If gcCOMBRANCH = ComBranchType.ALL Then
                lcBrowQuery = ""
                lcBrowQuery = objClientMast.getInstitutionalClientMast(gnBrnCode, 2, pcBrowClientCode, "", "", "", "", "", "", "", "", "", "", CStr(0))
                lcBrowQuery = lcBrowQuery & gfncComClnoFilter(" and coalesce(instmast.be_comclno,'')='", "'")
                If gCRYSTAL_ENCRYPT_DECRYPT_FLAG = "Y" Then
                    lcRndStr = CStr(Rnd())
                    lcBrowQuery = lcBrowQuery & Chr(38) & lcRndStr
                    Logger.WriteLog(LogCategory.Info, "Q31234:" & lcBrowQuery)
                    lcBrowQuery = CommonCryptoEngine.EncryptSql(lcBrowQuery, "10")
                    Logger.WriteLog(LogCategory.Info, "Q312345:" & lcBrowQuery)
                End If
            End If
            lcDtstatus = gfncGetRecord(lcBrowQuery, gcFIRM_CODE, gcCOMMON_CLIENTCODE, gnPRIMARYKEY(0), gcClUID, gCRYSTAL_ENCRYPT_DECRYPT_FLAG)

            ' With no rows the form's controls are left unchanged.
            If lcDtstatus.Rows.Count > 0 Then
                ' In copy mode the header fields, mcclientcode and nbaccountid are not touched;
                ' only the detail sections are loaded, from the copy source account.
                If pbFlagCopyclient = False Then
                    mcclientcode = pcBrowClientCode
                    ' The account id text is converted to Integer; empty or non-numeric text
                    ' throws, the Catch reports it, and none of the remaining fields are filled.
                    nbaccountid = CType(lcDtstatus.Rows(0)("be_accountId").ToString, Integer)
                    ctxtClientCode.Text = lcDtstatus.Rows(0)("be_clcode").ToString
                    ctxtldClientname.Text = lcDtstatus.Rows(0)("Be_clName").ToString
                    leldfirmname.EditValue = lcDtstatus.Rows(0)("BE_FIRMNAME")
                    ' The same column feeds both the display control and the entry control, as
                    ' with terminal id and branch code below.
                    Ctxtdisplayowncode.Text = Trim(lcDtstatus.Rows(0)("BENEFICIARYACID").ToString)
                    ctxtLDowncode.Text = Trim(lcDtstatus.Rows(0)("BENEFICIARYACID").ToString)
                    ctxtLDTerminalID.Text = Trim(lcDtstatus.Rows(0)("Terminalid").ToString)
                    ctxtDisplayTerminalID.Text = Trim(lcDtstatus.Rows(0)("Terminalid").ToString)
                    ctxtDisplaybranchcode.Text = Trim(lcDtstatus.Rows(0)("BE_BRNCODE").ToString)
                    ctxtLDBranchcode.Text = Trim(lcDtstatus.Rows(0)("BE_BRNCODE").ToString)
                    sblblClstatus.Text = Trim(lcDtstatus.Rows(0)("BE_CLSTATUS").ToString)
                    ' Only the first ten characters of the inward date text are shown; shorter
                    ' text is shown whole.
                    sblbldtInward.Text = Mid(Trim(lcDtstatus.Rows(0)("BE_DTINWARD").ToString).Trim, 1, 10)
                    sblblmaker.Text = Trim(lcDtstatus.Rows(0)("BE_MAKER").ToString)
                    'tabpage1
                    ShowGeneralinfo(nbaccountid)
                    ShowNseinfo(nbaccountid)
                    Showbankfiranceinfo(nbaccountid)
                Else
                    'show copy information 
                    ShowGeneralinfo(nCopyclientaccid)
                    ShowNseinfo(nCopyclientaccid)
                    Showbankfiranceinfo(nCopyclientaccid)
                End If
                'Return all Resources 
                lcDtstatus.Dispose()
            End If
        Catch lcErr As Exception
            gfncErrorDetail(lcErr, Me)
        End Try
    End Sub

#End Region

End Class
