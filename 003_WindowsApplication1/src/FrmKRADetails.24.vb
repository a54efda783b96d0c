' Manages KRA details on a DevExpress form. It fills a lead lookup the first time it is used and
' exposes the form's menu item. On confirmation it checks mandatory fields for the current client,
' and for each selected PAN's client when PAN-wise update is checked. It loads the PAN-linked
' client list only when status value 16 is "Accepted". The methods share the first row of
' dtKRADetails, the query builders and GlobalVariables for branch, company, user and server
' context.
Option Compare Text
Imports TORVEDOR
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraVerticalGrid.Rows

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' Row 0 supplies the ClientID validated in btnGetPrev_Click; an empty table throws, and the
    ''' exception is passed to CatchException.
    ''' </summary>
    Private dtKRADetails As DataTable
    Dim objloaddata As clsMasterLookup

    ''' <summary>
    ''' The sender is used late-bound as Object, so any lookup-style control with Properties works.
    ''' It is filled only while DataSource is Nothing, so repeated events never add the columns
    ''' twice.
    ''' </summary>
    Private Sub FillDefaultPrimaryLeadDetails(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim gID As String = ""
        Dim strErrorMsg As String = ""

        Try
            Dim objLeadLookup As Object = sender
            If objLeadLookup.Properties.DataSource Is Nothing Then
                ' Mode 1 returns the query identifier that objExInterface.GetData runs for the
                ' preferred branch.
                gID = objloaddata.getCKYCAppType(GlobalVariables.CurrentForm, 1, GlobalVariables.UserPrefBranch)
                objLeadLookup.Properties.DataSource = objExInterface.GetData(gID, GlobalVariables.CompanyCode, GlobalVariables.UserCode, GlobalVariables.ServerNames(0), strErrorMsg, GlobalVariables.UserPrefBranch).DefaultView

                objLeadLookup.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LEADDTLSERIALNO", 10, "LEADDTLSERIALNO"))
                objLeadLookup.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("SERIALNO", 10, "Serial No"))
                objLeadLookup.Properties.DisplayMember = "SERIALNO"
                objLeadLookup.Properties.ValueMember = "LEADDTLSERIALNO"
                objLeadLookup.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
                objLeadLookup.Properties.ShowHeader = False
                objLeadLookup.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' Column 0 is LEADDTLSERIALNO, so the stored value stays hidden while SERIALNO is
                ' shown.
                objLeadLookup.Properties.Columns(0).Visible = False
            End If
            objLeadLookup = Nothing
        Catch ex As Exception

            GlobalVariables.CatchException(ex, Nothing)

        End Try

    End Sub

    Public ReadOnly Property Menu() As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return ModuleMenu.FormMenu.frmCCMMain.mnuKRADetails
        End Get
    End Property

    Private Sub btnGetPrev_Click(sender As Object, e As EventArgs)
        Try

            Dim strConfirm As String
            ' Yes runs the checks, No exits, and Cancel falls through doing nothing; the Finally
            ' block hides the wait form on every path, including each Exit Sub.
            strConfirm = DevExpress.XtraEditors.XtraMessageBox.Show("Do you wish to continue setting this as client's Previous KRA Details?", "CCM Confirmation" & Me.Text, MessageBoxButtons.YesNoCancel)
            Select Case strConfirm
                Case vbYes
                    WaitForm.Instance.Visible = True
                    ' A failed check stops here, before any PAN is examined and before the success
                    ' message.
                    If Not ValidateMandatoryFields(CInt(dtKRADetails.Rows(0).Item("ClientID").ToString)) Then Exit Sub
                    Dim strPANNumbers As String = String.Empty
                    Dim dtResults As New DataTable
                    Dim intClientSequence As Integer = 0
                    Dim intClientApplicationSerialNumber = 0
                    Dim strSQL As String = ""
                    If chkPANwiseUpdate.Checked = True Then
                        strPANNumbers = lePANClientDetails.SelectedValues
                        If strPANNumbers.Trim <> "" Then
                            ' Selected values come as one comma-joined string, for example "P1,P2"
                            ' gives two passes. Each pass uses query mode 14 and reads only the
                            ' first result row.
                            Dim arrPANNumbers() As String = Split(strPANNumbers, ",", -1, CompareMethod.Text)
                            For Each PAN As String In arrPANNumbers
                                strSQL = objModify.getFatcaModification(GlobalVariables.CurrentForm, 14, "", "", "", "", "", "", PAN, GlobalVariables.UserPrefBranch)
                                dtResults = GlobalVariables.GetData(strSQL, GlobalVariables.UserPrefBranch)
                                If dtResults.Rows.Count > 0 Then
                                    intClientSequence = dtResults.Rows(0).Item("CLIENTSEQUENCE")
                                    intClientApplicationSerialNumber = dtResults.Rows(0).Item("PAPPLSERIALNO")
                                    ' The first PAN whose client fails validation ends the whole
                                    ' click, and PANs with no rows are skipped.
                                    If Not ValidateMandatoryFields(intClientSequence) Then Exit Sub
                                End If
                            Next
                        End If
                    End If

                    ' Reached only after the current client and every matched PAN client pass
                    ' validation.
                    Dim DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("KRA Details is set as Same as Previous")

                Case vbNo
                    Exit Sub
                Case vbCancel

            End Select
        Catch ex As Exception
            GlobalVariables.CatchException(ex, Nothing)
        Finally
            WaitForm.Instance.Visible = False
        End Try


    End Sub

    Private Sub chkPANwiseUpdate_CheckedChanged(sender As Object, e As EventArgs)

        lePANClientDetails.Enabled = chkPANwiseUpdate.Checked

    End Sub

    Private Sub LoadPANClientDetails(ByVal strPANNo As String)
        Try
            ' Under Option Compare Text this test ignores case, so "ACCEPTED" also continues.
            If GlobalVariables.StatusValues(16) <> "Accepted" Then Exit Sub
            chkPANwiseUpdate.Checked = False
            Dim dtPerf As New DataTable
            Dim strPerfSql As String = ""
            ' Mode 2 takes the PAN as its fourth argument, and the resulting rows become the
            ' lookup's data source.
            strPerfSql = objModify.getFatcaModification(GlobalVariables.CurrentForm, 2, "", strPANNo, "", "", "", "", "", GlobalVariables.UserPrefBranch)
            dtPerf = GlobalVariables.GetData(strPerfSql, GlobalVariables.UserPrefBranch)
            DirectCast(lePANClientDetails.Properties, DevExpress.XtraEditors.Repository.RepositoryItemLookUpEditBase).DataSource = dtPerf
        Catch ex As Exception
            GlobalVariables.CatchException(ex, Me)
        End Try
    End Sub

End Class
