' Fills CDSL detail grids on demand and handles holder removal and date-of-birth checks for the
' holder-move form. pInsertCdsldividendbankdetails picks a query by table name, runs it through
' FetchConvertData and binds the result to the matching grid on loUsrCDSLDetails. The
' holder-removal handler calls pUpdatedData, LOadholdervalues and KRADetailsMove in that order,
' after switching the toolbar to Save only. Option Compare Text makes every string comparison here
' case-insensitive, so "remove" matches "Remove" and a tag of "save" counts as "Save".
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.DXErrorProvider
Imports CCMService.Common

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' An empty value makes both the removal handler and repolenomdob_Validating return at once
    ''' without doing anything.
    ''' </summary>
    Friend lsFormMode As String

    '*******************************DIVIDEND BANK************************

    Friend Sub pInsertCdsldividendbankdetails(ByRef lsFormJson As String)
        Dim Type1 As Integer = 0
        Dim lotvcdsldividendbankdetails As New DataTable
        Dim lsSQLQuery As String = ""
        Dim lsLokkingQuery As String = ""
        Try
            Select Case lsFormJson
                Case "T_CDSLBANKDTLS"
                    ' The query runs only while the grid has no rows, so later calls keep the data
                    ' already loaded.
                    If loUsrCDSLDetails.grvwcdsldividendbankdetails.RowCount = 0 Then
                        lotvcdsldividendbankdetails = Nothing
                        lsSQLQuery = ""
                        ' DPID joins the DP code and CRN with a hyphen, so "12033" and "7" give
                        ' "12033-7".
                        lsSQLQuery = lsSQLQuery + "SELECT A.CSRECID ID,A.*,U.*,TRIM(DPM_DPCODE) Dpm_Dpcode,DPM_CRNNO,DPM_DPCODE ||'-'|| Dpm_Crnno DPID"
                        lsSQLQuery = lsSQLQuery + " FROM T_CDSLBANKDTLS A,T_DPMASTERMGMT ,TEMPCSVUPLOADHELPER U"
                        lsSQLQuery = lsSQLQuery + " WHERE A.fh_bankaccountno(+)=Trim(U.fh_bankaccountno) and TRIM(CSRECID)=TRIM(CSRECDETLS)"
                        lsSQLQuery = lsSQLQuery + " ORDER BY  CSRECID "
                        ' Only for this fixed gsBenPOACode value is the query tagged, logged and
                        ' encrypted before it is fetched.
                        If gsBenPOACode = "1203660017294217" Then
                            ' The random number goes after "--", so the database treats it as a
                            ' comment; it changes the query text but not the rows returned.
                            gsRnd = CStr(Rnd())
                            lsSQLQuery = lsSQLQuery + " --" + gsRnd
                            Logger.WriteLog(LogCategory.General, "Query for Submitted Data " + lsSQLQuery)
                            lsSQLQuery = CommonCryptoEngine.EncryptSql(lsSQLQuery, "<SQL_ENCRYPTION_KEY>")
                            Logger.WriteLog(LogCategory.General, "Query for Submitted Data " + lsSQLQuery)

                        End If

                        ' Whatever lsSQLQuery holds at this point, plain or encrypted, is what
                        ' FetchConvertData receives.
                        lotvcdsldividendbankdetails = FetchConvertData(lsSQLQuery, gOraDBConnection, gCmd, gOraDA(0), lsLokkingQuery, gsBenPOACode)
                        loUsrCDSLDetails.grConcdsldividendbankdetails.DataSource = lotvcdsldividendbankdetails.DefaultView
                    End If
                Case "T_CDSLMULTIPLEREFFORNRI"
                    If loUsrCDSLDetails.grvwcdslmultiplereffornri.RowCount = 0 Then
                        lotvcdsldividendbankdetails = Nothing
                        lsSQLQuery = ""
                        lsSQLQuery = lsSQLQuery + "SELECT A.CSRECID ID,A.*,U.*,TRIM(DPM_DPCODE) Dpm_Dpcode,DPM_CRNNO,DPM_DPCODE ||'-'|| Dpm_Crnno DPID FROM T_CDSLMULTIPLEREFFORNRI A,T_DPMASTERMGMT ,TEMPCSVUPLOADHELPER U"
                        lsSQLQuery = lsSQLQuery + " WHERE TRIM(A.CSRECID)=TRIM(U.CSRECDETLS)"
                        lsSQLQuery = lsSQLQuery + " ORDER BY  CSRECID "
                        If gsBenPOACode = "1203660017294217" Then
                            gsRnd = CStr(Rnd())
                            lsSQLQuery = lsSQLQuery + " --" + gsRnd
                            Logger.WriteLog(LogCategory.General, "Query for Submitted Data " + lsSQLQuery)
                            lsSQLQuery = CommonCryptoEngine.EncryptSql(lsSQLQuery, "<SQL_ENCRYPTION_KEY>")
                            Logger.WriteLog(LogCategory.General, "Query for Submitted Data " + lsSQLQuery)

                        End If

                        lotvcdsldividendbankdetails = FetchConvertData(lsSQLQuery, gOraDBConnection, gCmd, gOraDA(0), lsLokkingQuery, gsBenPOACode)
                        loUsrCDSLDetails.grConcdslmultiplereffornri.DataSource = lotvcdsldividendbankdetails.DefaultView
                    End If
            End Select
        Catch ex As Exception
            ' Errors are passed to HandleError and not rethrown, so the grid keeps whatever it had
            ' before.
            HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub chkdeletefhholder_CheckStateChanged(sender As Object, e As EventArgs) Handles chkdeletefhholder.CheckStateChanged
        Dim Result As DialogResult

        If lsFormMode = "" Then
            Exit Sub
        Else
            ' Removal is refused when the account type is "Remove".
            If chkdeletefhholder.Checked Then
                If ctxtactype.Text = "Remove" Then
                    Result = tMsgBox("Remove Fh is Not Possible", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    Exit Sub
                End If
            End If
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do you Want to Remove Fh Holder ?", "Removing Fh Holder in Admin ACC Details" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                Dim Item As Object
                ' Leaves only items tagged "Save" visible and enabled, so the next available
                ' action is saving.
                For Each Item In BarManagerdata.Items
                    If Item.Tag = "Save" Then
                        Item.Visibility = True
                    Else
                        Item.Visibility = False
                    End If
                    Item.Enabled = (Item.Tag = "Save")
                Next

                ' If both the second and third holder first names are blank, only one holder
                ' exists and removal stops here.
                If chkdeletefhholder.Checked = True And loUsrCDSLDetails.ctxtcdslshfirstname.Text.Trim = "" And loUsrCDSLDetails.ctxtcdslthfirstname.Text.Trim = "" Then
                    Result = tMsgBox("Unable to Remove 1st or 2nd or 3rd Holder, Since Unit Holder is Only Available ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    Exit Sub
                End If
                pUpdatedData()
                LOadholdervalues()
                KRADetailsMove()
                ' KRA details are cleared only when the first holder's KRA entity field reads
                ' "Yes".
                If loUsrKRADetails.ctxtfhkraentity.Text = "Yes" Then
                    ClearKRADetails()
                End If
                ' Disabling the box stops a second removal; answering No takes the Else branch and
                ' keeps it enabled.
                Me.chkdeletefhholder.Enabled = False
            Else
                Me.chkdeletefhholder.Enabled = True
            End If
        End If
    End Sub

    Private Sub repolenomdob_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles repolenomdob.Validating
        Try
            ' The mode is read from the global gofrmcdslholdermove instance, not from Me.
            If gofrmcdslholdermove.lsFormMode = "" Then
                Exit Sub
            End If
            If sender.Text = "" Then
                Exit Sub
            End If
            ' Setting e.Cancel keeps focus in the editor until a valid date is entered.
            If gofrmcdslholdermove.ValidDOB(sender.Text, "") = False Then e.Cancel = True

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all three holder date editors; each passes its own Tag to ValidDOB along with its
    ''' DateTime value, and an empty editor is accepted without checking.
    ''' </summary>
    Private Sub ddpdateoffsthoolder_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpdateoffstholder.Validating, ddpdateof2ndholder.Validating, ddpdateofthirdholder.Validating

        If sender.Text.ToString = "" Then
        Else
            If ValidDOB(sender.DateTime, sender.Tag) = False Then e.Cancel = True
        End If
    End Sub
End Class
