' Handles three events the form raises (GC_Back, GC_Refresh and GC_Exit) and loads the two lists
' of inward and outward records. Each list comes from objInwardFill.getInwardfill with a numeric
' mode (3, 4 or 5), and GF_Fill_Control turns the returned string into a DataTable.
' GF_FillddlClientName stores the inward table in dfiFillDisplayDets, and GC_Back_Click_1 refuses
' to unlock the form while that table has no rows. ModuleIdentifier, TabMain.SelectedTabPageIndex
' and ModulePrivs(16) decide which controls each handler touches. GC_Exit_Click_1 tears the form
' down and then disposes the shared gcConn connection, so it has to be the last handler to run.
Option Compare Text
Imports DevExpress.Utils
Imports CCMService.Common
Imports CCMService.Authentication
Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.Utils.ImageCollection
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ImageListBoxControl
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports LD.NeoXml
Imports System.Runtime.InteropServices
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting.Export.Pdf
Imports System.Web.HttpUtility
Imports System.Drawing.Printing
Imports Renci.SshNet
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Mail
Imports System.Math
Imports DevExpress.XtraCharts
Imports DevExpress.Tutorials
Imports DevExpress.XtraPdfViewer
Imports DevExpress.Data.Helpers

Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region " Delete the Data "
    ''' <summary>
    ''' Drops the references to the tab pages that the current module does not own, then either
    ''' reopens the outward search filters or validates the loaded record and unlocks the form for
    ''' editing.
    ''' </summary>
    Private Sub GC_Back_Click_1() Handles Me.GC_Back

        System.GC.Collect()
        ' Each known module keeps one page: 0 keeps tbpgSendRece, 1 keeps tbpagInward, 2 keeps
        ' tbpagOutward and 3 keeps tbOutwardEntry. Any other value clears nothing.
        If ModuleIdentifier = 0 Then
            tbOutwardEntry = Nothing
            tbpagInward = Nothing
            tbpagOutward = Nothing
        ElseIf ModuleIdentifier = 1 Then
            tbpgSendRece = Nothing
            tbOutwardEntry = Nothing
            tbpagOutward = Nothing
        ElseIf ModuleIdentifier = 2 Then
            tbpgSendRece = Nothing
            tbpagInward = Nothing
            tbOutwardEntry = Nothing
        ElseIf ModuleIdentifier = 3 Then
            tbpgSendRece = Nothing
            tbpagInward = Nothing
            tbpagOutward = Nothing
        End If

        ' On tab index 3 the handler only re-enables the outward filter controls. It skips the
        ' authentication and every check below.
        If TabMain.SelectedTabPageIndex = 3 Then
            DtOutFromDate.Enabled = True
            dtOutToDate.Enabled = True
            LeCourierName1.Enabled = True
            LeReferenceNo.Enabled = True
            nchkSelectAllClient.Enabled = True
            ctxtPODno.Enabled = True
        Else
            btnInPANVerify.Enabled = True
            grvwBrowseDetails.OptionsCustomization.AllowSort = False
            Dim strTree As String = LN(5132189)
            Dim strTreeChild As String = LN(5132238)
            If Not GF_AuthenticateDelete(strTree, strTreeChild) Then Exit Sub
            Try

                Dim intTransType As String

                ' Tab index 0 skips the record checks and the edit setup. Only the privilege
                ' toggles after this block run for it.
                If TabMain.SelectedTabPageIndex <> 0 Then
                    ' Mode 3 is keyed on the account specific code. clsValidate.GetRecord then
                    ' turns the result into a status string, which is empty when there is nothing
                    ' to check.
                    intTransType = objInwardFill.getInwardfill(gcConn, 3, ctxtInAcSpecificCode.Text.Trim, "", "", "", "", LoginClientCode)
                    Dim CheckRec As New clsValidate
                    Dim StatusInsert = CheckRec.GetRecord(intTransType, LoginClientCode)
                    ' The lock check runs only when a status was returned and both document type
                    ' lookups give a value in that column. A value of 1 with any status other than
                    ' LN(2193) refuses the edit.
                    If StatusInsert <> "" And leInDocumentType.GetColumnValue(LN(1432713)) IsNot Nothing And leOutDocumentType.GetColumnValue(LN(1432713)) IsNot Nothing Then

                        ' Module 1 judges by the inward document type. Every other module judges
                        ' by the outward one.
                        If ModuleIdentifier = 1 Then
                            If CDbl(leInDocumentType.GetColumnValue(LN(1432713)).ToString.Trim) = 1 And StatusInsert <> LN(2193) Then
                                Dim DelRes As DialogResult = XtraMessageBox.Show(LN(5132277), LN(1127371) & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                Exit Sub
                            End If
                        Else
                            If CDbl(leOutDocumentType.GetColumnValue(LN(1432713)).ToString.Trim) = 1 And StatusInsert <> LN(2193) Then
                                Dim DelRes As DialogResult = XtraMessageBox.Show(LN(5132277), LN(1127371) & Text, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                Exit Sub
                            End If
                        End If
                    End If

                    ' The table is the one GF_FillddlClientName loaded, so an empty client list
                    ' stops the edit here.
                    If dfiFillDisplayDets.Rows.Count <= 0 Then
                        XtraMessageBox.Show(LN(5132407), LN(1391350) & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If

                    If ntxtInwardNo.Text.Trim = "" Then
                        Dim DelRes As DialogResult = XtraMessageBox.Show(LN(5132454), LN(1391350) & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If

                    If ctxtInstatus.Text.ToUpper.Trim = LN(5132503) Then
                        XtraMessageBox.Show(LN(5132518), LN(1391350) & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If

                    ' Operation is set before any control is unlocked.
                    Operation = LN(149407)

                    ' The individual Enabled = False lines come after this blanket call, so the
                    ' call cannot undo them. Moving them above it would leave those fields
                    ' editable.
                    CommonFunctions.LD_EnableChange(Me, True)
                    ntxtInwardNo.Enabled = False
                    CmbteleRemarks.Enabled = False
                    CmbAuditorRemarks.Enabled = False
                    DnFillDisplayIn.Enabled = False

                    ' The two tagged toolbar items are disabled only after the toolbar has been
                    ' switched as a whole, so they stay off.
                    LD_ToolBarEvent.LD_EnableDisableToolBar(brMainMenu, LN(71262))

                    For Each cell As Object In brMainMenu.Items
                        If cell.Tag = LN(71298) Or cell.Tag = LN(71289) Then
                            cell.Enabled = False
                        End If
                    Next cell

                    If ModuleIdentifier = 1 Then
                        GF_getButtonFromWindowsForm(ntxtInwardNo.Text.ToString.Trim)
                        grvwInwardDetails.OptionsBehavior.Editable = True
                        grvwDocDetail.OptionsBehavior.Editable = True
                        grvwInRejection.OptionsBehavior.Editable = True
                        ccmbUpdateStatus.Enabled = True
                        PopupAttemptRemark.Enabled = True
                        grvwBrowseDetails.OptionsBehavior.Editable = True
                        leInDocumentType.Enabled = False

                        ' Under these two privilege values the inward grids become editable, but
                        ' the group panel and the scheme, flag, code and request fields stay
                        ' locked.
                        If ModulePrivs(16) = LN(1186813) Or ModulePrivs(16) = LN(1389241) Then
                            GroupControl1.Enabled = False
                            cmbTokenbypass.Enabled = False
                            LeDpScheme.Enabled = False
                            cmbkraflag.Enabled = False
                            chkhold.Enabled = False
                            ctxteqcommformcode.Enabled = False
                            ctxtdematcode.Enabled = False
                            ctxtRequestNo.Enabled = False
                            ctxtLastRejectReason.Enabled = False
                        End If
                    Else
                        GF_getButtonFromWindowsForm_Outward()
                        grvwOutwardDetails.OptionsBehavior.Editable = True
                        grvwRejectionDetail.OptionsBehavior.Editable = True
                    End If

                    If ModuleIdentifier = 1 Then 'Inward
                        If strDocTypeAction <> LN(135876) Then
                            ' Proof flag handling is switched off only when the document type
                            ' action differs from LN(135876) and the type value is not 1. A type
                            ' of 1 is handled in the next block instead.
                            If leInDocumentType.GetColumnValue(LN(1432713)) IsNot Nothing AndAlso CDbl(leInDocumentType.GetColumnValue(LN(1432713)).ToString.Trim) <> 1 Then
                                Check_ProofFlagFunctionalityInward(False)
                            End If
                        End If
                    End If

                    If ModuleIdentifier = 1 Then 'Inward
                        If leInDocumentType.GetColumnValue(LN(1432713)) IsNot Nothing AndAlso CDbl(leInDocumentType.GetColumnValue(LN(1432713)).ToString.Trim) = 1 Then
                            leInDocumentType.Enabled = False
                            ccboModificationType.Enabled = False
                            lesslmodreqtype.Enabled = False
                        End If

                        ctxtInFirstName.Properties.ReadOnly = False
                        ctxtInMiddleName.Properties.ReadOnly = False
                        ctxtInLastName.Properties.ReadOnly = False
                        ctxtInEmailID.Properties.ReadOnly = False

                        ' Maker and checker fields that already hold a value are locked, so an
                        ' edit cannot overwrite them. Empty ones stay open.
                        If ctxtMaker.Text.ToString().Trim() <> "" Then ctxtMaker.Enabled = False
                        If ctxtChecker.Text.ToString().Trim() <> "" Then ctxtChecker.Enabled = False
                        If ctxtChecker2.Text.ToString().Trim() <> "" Then ctxtChecker2.Enabled = False
                        Dim blnFocus As Boolean = leInDocumentType.Focus()
                    ElseIf ModuleIdentifier = 2 Then 'outward
                        leInAccountType.Enabled = False
                        ctxtoutInNo.Enabled = False
                        ctxtOutFirstname.Properties.ReadOnly = False
                        ctxtOutMiddleName.Properties.ReadOnly = False
                        ctxtOutLastName.Properties.ReadOnly = False
                        ctxtOutEmailID.Properties.ReadOnly = False

                        leOutDocumentType.Focus()
                    End If

                    ' Both codes are locked by default. They reopen only when the status matches
                    ' one of two values and the privilege is LN(1389142).
                    ctxtInAcSpecificCode.Enabled = False
                    ctxtInClientCode.Enabled = False
                    If (ctxtInstatus.Text.ToUpper = LN(1666076) Or ctxtInstatus.Text.ToUpper = LN(1978420)) And
                             ModulePrivs(16) = LN(1389142) Then
                        ctxtInAcSpecificCode.Enabled = True
                        ctxtInClientCode.Enabled = True
                    End If

                End If

                ' This and the following steps run for every tab other than 3, including tab 0,
                ' which skipped the edit setup.
                If ModulePrivs(16) = LN(1383428) Then
                    leInAccountType.Enabled = True
                    ctxtInAcSpecificCode.Enabled = True
                End If

                dtReceivedDate.Enabled = False
                ctxtRequestNo.Enabled = False
                ' This combination locks the whole form again, which undoes the unlocking above.
                ' Only the two physical document check boxes stay usable, and leInAccountType,
                ' just enabled, is likely closed again by this call.
                If ModulePrivs(16) = LN(1383428) And ctxtInstatus.Text = LN(1932509) Then
                    CommonFunctions.LD_EnableChange(Me, False)
                    chkPhysicalDocReceived.Enabled = True
                    chkPhysicalDocVerified.Enabled = True
                End If
                ctxtmodifystatus.Enabled = False
                If ModulePrivs(16) = LN(1389142) Then
                    ctxtInPAN.Enabled = False
                End If
            Catch ex As Exception
                GF_DisplayError(ex, Me)
            End Try

        End If


    End Sub

#End Region

#Region " Fill client Combo "
    ''' <summary>
    ''' Mode 4 gives the inward list and mode 5 the outward list. Each field is replaced even when
    ''' the result is empty, but a grid is rebound only when rows exist. An empty result therefore
    ''' leaves the navigator showing the earlier rows while the field already holds the new empty
    ''' table.
    ''' </summary>
    Private Sub GF_FillddlClientName()
        Try
            System.GC.Collect()
            Dim s As String = ""
            ' SelectedClientID selects the client whose records are loaded. The other text
            ' arguments are passed empty for these two modes.
            s = objInwardFill.getInwardfill(gcConn, 4, SelectedClientID, "", "", "", "", LoginClientCode)
            dfiFillDisplayDets = GF_Fill_Control(s, LoginClientCode)
            If dfiFillDisplayDets IsNot Nothing Then
                If dfiFillDisplayDets.Rows.Count > 0 Then
                    DnFillDisplayIn.DataSource = dfiFillDisplayDets.DefaultView
                End If
            End If

            s = objInwardFill.getInwardfill(gcConn, 5, SelectedClientID, "", "", "", "", LoginClientCode)
            dfiFillDisplayOutDets = GF_Fill_Control(s, LoginClientCode)
            If dfiFillDisplayOutDets IsNot Nothing Then
                If dfiFillDisplayOutDets.Rows.Count > 0 Then
                    DnFillDisplayOut.DataSource = dfiFillDisplayOutDets.DefaultView
                End If
            End If
        Catch ex As Exception
            GF_DisplayError(ex, Me)
        End Try
    End Sub

#End Region

#Region " Online Transmit Status Update "
    ''' <summary>
    ''' Shows records in a FrmCommonBrowse grid. Tab 0 reuses the update status grid's data, and
    ''' every other tab queries mode 5 again with the user code and an extra filter.
    ''' </summary>
    Private Sub GC_Refresh_Click_1() Handles Me.GC_Refresh

        Try
            System.GC.Collect()
            Dim str As String = ""
            ' The tab index is compared as text with an LN value. A match ends the refresh with
            ' nothing shown.
            If TabMain.SelectedTabPageIndex.ToString() = LN(1233544) Then
                Exit Sub
            Else
                If TabMain.SelectedTabPageIndex <> 0 Then
                    str = LN(4962570) & Now.ToString(LN(1233793)) & LN(4786565)
                    Dim FrmBrowseStatus As New FrmCommonBrowse
                    Dim StrRetMessage As String = ""
                    Dim strRowCount As String = ""
                    ' Mode 5 is the same query as the outward list, but here it also receives the
                    ' user code, the value 1 and two LN values joined by LD_And.
                    StrRetMessage = objInwardFill.getInwardfill(gcConn, 5, SelectedClientID, LoginUserCode, 1, LD_And(LN(1995475), LN(1092823)), "", LoginClientCode)
                    Dim dtDocumentReceivedFrom As DataTable = GF_Fill_Control(StrRetMessage, LoginClientCode)
                    If dtDocumentReceivedFrom IsNot Nothing Then
                        If dtDocumentReceivedFrom.Rows.Count > 0 Then

                            FrmBrowseStatus.grconBrowse.DataSource = dtDocumentReceivedFrom
                            LD_FillGrid(FrmBrowseStatus.grvwBrowse, Me, True)
                        End If
                    End If
                    ' The browse grid is unbound after LD_FillGrid returns, so the browse form
                    ' holds no reference to the table.
                    FrmBrowseStatus.grconBrowse.DataSource = Nothing
                Else
                    Dim FrmBrowseStatus As New FrmCommonBrowse
                    ' Nothing is shown when the update status grid has never been bound.
                    If GrConUpdateStatus.DataSource IsNot Nothing Then
                        FrmBrowseStatus.grconBrowse.DataSource = GrConUpdateStatus.DataSource
                        LD_FillGrid(FrmBrowseStatus.grvwBrowse, Me, True)
                    End If
                    FrmBrowseStatus.grconBrowse.DataSource = Nothing
                End If
            End If
        Catch ex As Exception
            GF_DisplayError(ex, Me)
        End Try

    End Sub
#End Region

#Region " Exit Button "
    ''' <summary>
    ''' Tears the form down only after the user confirms with Yes. Any other answer leaves
    ''' everything untouched.
    ''' </summary>
    Private Sub GC_Exit_Click_1() Handles Me.GC_Exit

        Try
            If XtraMessageBox.Show(LN(1800114), gsCaption & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' The interrupt flag is raised before teardown starts.
                interruptflag = True
                Me.Cursor = Cursors.Default
                ' Menu re-enabling sits in its own empty Catch, so a failure there cannot stop the
                ' rest of the teardown.
                Try
                    blinWindowclose = True
                    frmMDIMain.mnucompparameter.Enabled = True
                    frmMDIMain.mnCompany.Enabled = True
                    frmMDIMain.mnumandatory.Enabled = True
                    frmMDIMain.mnuResetDisplay.Enabled = True
                    frmMDIMain.mnuInOutMaster.Enabled = True
                Catch
                End Try

                ' References to the helper objects and the loaded inward table are released before
                ' the grid views are disposed.
                ClientCodeMakerCheckerDetailsTableAdapter = Nothing

                CommonFunctions = Nothing
                LD_ToolBarEvent = Nothing
                dfiFillDisplayDets = Nothing


                grvwDocDetail.Dispose()
                grvwRejectionDetail.Dispose()
                grvwInRejection.Dispose()

                grvwBrowseDetails.Dispose()

                GC.Collect()
                System.GC.Collect()
                ' Finalization is suppressed just before the base Dispose(True) runs, and Close
                ' follows the disposal.
                GC.SuppressFinalize(Me)

                MyBase.Dispose(True)
                MyBase.Close()
                ' The shared connection is disposed last, after the form has closed, so nothing in
                ' this handler uses it afterwards.
                gcConn.gcConn.Dispose()
            End If
        Catch ex As Exception
            GF_DisplayError(ex, Me)
        End Try

    End Sub
#End Region

End Class
