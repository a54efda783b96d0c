' Loads the rows for the export type held in strSearchOn into the grid and summary chart.
' ShowExportData first checks the MAF type and date range for the four types matched against
' objOPAPMapping's combo texts. It then picks one objDAL export call per type, passing a mode
' number and filter values read from the form's controls. The string that call returns goes
' through ClientCommon.getresultdata, and errmsg must begin with SC before the table is bound to
' grVwMain. Option Compare Text makes every string comparison here case-insensitive, including
' each Select Case match.
Option Compare Text

Imports BLL
Imports System.IO
Imports DAL
Imports DevExpress.XtraSpreadsheet.Commands
Imports CCMService.CCMService.Entity
Imports System.Data.OleDb
Imports DevExpress.XtraReports.UI
Imports WindowsApplication1.frmmain
Imports WindowsApplication1.GlobalCommon
Imports System.ServiceModel
Imports DevExpress.XtraEditors
Imports WindowsApplication1.ClientCommon
Imports Renci.SshNet
Imports Renci.SshNet.Common

Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Validation exits and the errmsg exit return before the grid is rebound. On success the grid,
    ''' bar items, chart, record labels and cmdImportPANList are updated in that order. Any
    ''' exception ends in the Catch, including a Substring on a too-short errmsg.
    ''' </summary>
    Private Sub ShowExportData()
        Try
            Dim lsopresult As String = ""
            Dim cliid As String = ""
            Dim errmsg As String = ""

            Dim DT As DataTable = New DataTable
            Dim op As String
            ' Validation runs only when strSearchOn equals one of these four trimmed mapping
            ' texts; other export types go straight to the query.
            If (strSearchOn = objOPAPMapping.cmbNsdlType1.Text.Trim) Or (strSearchOn = objOPAPMapping.cmbNsdlType2.Text.Trim) Or (strSearchOn = objOPAPMapping.cmbnsdltype3.Text.Trim) _
                Or (strSearchOn = objOPAPMapping.cmbCkycType.Text.Trim) Then

                ' The MAF type is required for three of the four types; cmbNsdlType1 may run
                ' without it. The later calls for the other types read leucccategory.EditValue.
                If (strSearchOn = objOPAPMapping.cmbNsdlType2.Text.Trim) Or (strSearchOn = objOPAPMapping.cmbnsdltype3.Text.Trim) Or (strSearchOn = objOPAPMapping.cmbCkycType.Text.Trim) Then
                    If leucccategory.Text = "" Then
                        ' Each validation exit puts focus on the field to fix and hides PicEdit.
                        Dim msgResult As DialogResult = XtraMessageBox.Show("MAF TYPE SHOULD NOT BE BLANK", "ZENSATRO - " & Me.Text)
                        leucccategory.Focus()
                        PicEdit.Visible = False
                        Exit Sub
                    End If
                End If
                ' The order check compares the editors' values and runs before the blank check
                ' below. For example, From on the 10th and To on the 5th of the same month stops
                ' here with To focused.
                If CDate(ddpDateTo.EditValue) < CDate(ddpDateFrom.EditValue) Then
                    XtraMessageBox.Show("Wrong Date Selection...!", "ZENSATRO - " & Me.Text)
                    ddpDateTo.Focus()
                    PicEdit.Visible = False
                    Exit Sub
                Else
                    ' The export stops only when dtKRAappdt is blank and at least one range date
                    ' is also blank. A filled application date lets the query go ahead with a
                    ' partial range.
                    If (ddpDateFrom.Text = "" Or ddpDateTo.Text = "") And dtKRAappdt.Text = "" Then
                        Dim msgResult As DialogResult = XtraMessageBox.Show("PLEASE ENTER FROM AND TO DATE .", "ZENSATRO - " & Me.Text)
                        dtKRAappdt.Focus()
                        PicEdit.Visible = False
                        Exit Sub
                    End If
                End If
            End If


            ' And binds tighter than Or, so the CKYCR test only qualifies the cmbCkycType match.
            ' Any of the three NSDL types enters this block whatever cmbckycoption holds.
            If strSearchOn = objOPAPMapping.cmbNsdlType1.Text.Trim Or strSearchOn = objOPAPMapping.cmbNsdlType2.Text.Trim Or strSearchOn = objOPAPMapping.cmbnsdltype3.Text.Trim Or strSearchOn = objOPAPMapping.cmbCkycType.Text.Trim And cmbckycoption.Text = "CKYCR" Then

                If cboclientstatus.Text = "" Then
                    op = ""
                Else
                    ' op carries only the first character of the client status, or is empty when
                    ' none is chosen; the same rule repeats in the cases below.
                    op = cboclientstatus.Text.Substring(0, 1)
                End If
                ' Pending selects mode 2 and any other option selects mode 1. Inside the Pending
                ' branch the ERROR test always yields P.
                If cmbckycoption.Text = "Pending" Then
                    lsopresult = objDAL.getExport(GlobalCommon.RmsValidation, 2, GlobalCommon.LoginId, IIf(cmbckycoption.Text = "ERROR", "F", "P"), op, cmbDateCriteria.Text.Trim, dtKRAappdt.Text, ddpDateFrom.Text, ddpDateTo.Text, GblUserInfo(16), GblAuthToken)
                Else
                    lsopresult = objDAL.getExport(GlobalCommon.RmsValidation, 1, GlobalCommon.LoginId, IIf(cmbckycoption.Text = "ERROR", "F", "P"), op, cmbDateCriteria.Text.Trim, dtKRAappdt.Text, ddpDateFrom.Text, ddpDateTo.Text, GblUserInfo(16), GblAuthToken)
                End If

                ' This pre-query's table acts only as a gate: Nothing stops the export with a
                ' message, while a returned table is discarded at the next step.
                DT = ClientCommon.getresultdata(lsopresult, GlobalCommon.CommonApiUrl, GlobalCommon.clogin, GlobalCommon.clogout(0), errmsg, GblAuthToken)

                If DT Is Nothing Then
                    Dim msgResult As DialogResult = XtraMessageBox.Show("No Records to Export ...!", "ZENSATRO - " & Me.Text)
                    dtKRAappdt.Focus()
                    PicEdit.Visible = False
                    Exit Sub
                End If
            End If

            ' DT is cleared, so the shown data comes from the per-type call below. Every type that
            ' ran the pre-query has a case there that overwrites lsopresult.
            DT = Nothing
            ' Case expressions are evaluated in order at run time, so if two mapping combos hold
            ' the same text the earlier case wins. A type that matches no case leaves lsopresult
            ' as the empty string it started with.
            Select Case strSearchOn
                Case objOPAPMapping.cmbcdsltype.Text.Trim
                    lsopresult = objDAL.getExportcdslBO(GlobalCommon.RmsValidation, 1, ledpcode.EditValue, GblUserId, ddpDateFrom.Text, ddpDateTo.Text, "", "N", GblAuthToken)

                Case objOPAPMapping.cmbNsdlType1.Text.Trim
                    If cboclientstatus.Text = "" Then
                        op = ""
                    Else
                        op = cboclientstatus.Text.Substring(0, 1)
                    End If
                    ' This type has three branches: Pending uses getExport mode 3, the CVL CKYC
                    ' ERROR FILE option passes that literal as the type, and any other option
                    ' passes the cmbNsdlType1 text. The later flag is F when GblUserInfo(16) is
                    ' the text True, otherwise P.
                    If cmbckycoption.Text = "Pending" Then
                        lsopresult = objDAL.getExport(GlobalCommon.RmsValidation, 3, GlobalCommon.LoginId, IIf(cmbckycoption.Text = "ERROR", "F", "P"), op, cmbDateCriteria.Text.Trim, dtKRAappdt.Text, ddpDateFrom.Text, ddpDateTo.Text, GblUserInfo(16), GblAuthToken)
                    ElseIf cmbckycoption.Text = "CVL CKYC ERROR FILE" Then
                        lsopresult = objDAL.getExportKRA(GlobalCommon.RmsValidation, 1, "CVL CKYC ERROR FILE", GlobalCommon.LoginId, IIf(cmbckycoption.Text = "ERROR", "F", "P"), op, cmbDateCriteria.Text.Trim, dtKRAappdt.Text, ddpDateFrom.Text, ddpDateTo.Text, "", IIf(GblUserInfo(16) = "True", "F", "P"), GblUserInfo(16), GblAuthToken)
                    Else
                        lsopresult = objDAL.getExportKRA(GlobalCommon.RmsValidation, 1, objOPAPMapping.cmbNsdlType1.Text.Trim, GlobalCommon.LoginId, IIf(cmbckycoption.Text = "ERROR", "F", "P"), op, cmbDateCriteria.Text.Trim, dtKRAappdt.Text, ddpDateFrom.Text, ddpDateTo.Text, "", IIf(GblUserInfo(16) = "True", "F", "P"), GblUserInfo(16), GblAuthToken)
                    End If

                    ' The range editors are left enabled after this type's query, as they are for
                    ' the CKYC type below.
                    ddpDateFrom.Enabled = True
                    ddpDateTo.Enabled = True

                Case objOPAPMapping.cmbNsdlType2.Text.Trim, objOPAPMapping.cmbnsdltype3.Text.Trim
                    If cboclientstatus.Text = "" Then
                        op = ""
                    Else
                        op = cboclientstatus.Text.Substring(0, 1)
                    End If
                    ' Unlike the NsdlType1 case, this passes cmbsearchon's text as the type, plus
                    ' the trimmed leucccategory value whose text the earlier validation required.
                    lsopresult = objDAL.getExportKRA(GlobalCommon.RmsValidation, 1, cmbsearchon.Text.Trim, GlobalCommon.LoginId, IIf(cmbckycoption.Text = "ERROR", "F", "P"), op, cmbDateCriteria.Text.Trim, dtKRAappdt.Text, ddpDateFrom.Text, ddpDateTo.Text, leucccategory.EditValue.Trim, IIf(GblUserInfo(16) = "True", "F", "P"), GblUserInfo(16), GblAuthToken)

                Case objOPAPMapping.cmbCkycType.Text.Trim
                    ' Two flags come from GblUserInfo(16): the first is F when it is True, the
                    ' second is F when it is CKYC, and each is otherwise P.
                    lsopresult = objDAL.getExportCKYC(GlobalCommon.RmsValidation, 1, cmbckycoption.Text.Trim, cmbDateCriteria.Text.Trim, dtKRAappdt.Text.Trim, ddpDateFrom.Text, ddpDateTo.Text, leucccategory.EditValue.Trim, IIf(GblUserInfo(16) = "True", "F", "P"), IIf(GblUserInfo(16) = "CKYC", "F", "P"), GblAuthToken)
                    ddpDateFrom.Enabled = True
                    ddpDateTo.Enabled = True
                Case Constants.nsdlboneBO
                    Dim instano As String = ""
                    ' instano becomes N only for HO or BR users and stays empty for others.
                    ' chkInstaClient supplies a separate Y/N flag.
                    If GblUserInfo(16) = "HO" Or GblUserInfo(16) = "BR" Then
                        instano = "N"
                    End If
                    ' Mode 2 sends no dates, unlike mode 1 in the first case.
                    lsopresult = objDAL.getExportcdslBO(GlobalCommon.RmsValidation, 2, ledpcode.EditValue, GblUserId, "", "", instano, IIf(chkInstaClient.Checked, "Y", "N"), GblAuthToken)

                Case Constants.nsdlboneBOPOA
                    lsopresult = objDAL.getExportnsdlBOPOA(GlobalCommon.RmsValidation, 1, ledpcode.EditValue, GblUserId, "", "", IIf(chkInstaClient.Checked, "Y", "N"), IIf(GblUserInfo(16) = "True", "F", "P"), GblAuthToken)
                Case Constants.nsdlboPOAModified
                    lsopresult = objDAL.getExportnsdlPOAMOD(GlobalCommon.RmsValidation, 1, IIf(nchkpoaModified.Checked, "Y", "N"), IIf(nchksignmodified.Checked, "Y", "N"), ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case Constants.nsdlboneBOPOA1
                    ' Mode 3 sends only the user id, with no DP code, dates or flags.
                    lsopresult = objDAL.getExportnsdlBOPOA(GlobalCommon.RmsValidation, 3, "", GblUserId, "", "", "", "", GblAuthToken)
                Case Constants.cerc
                    lsopresult = objDAL.getExportCERC(GlobalCommon.RmsValidation, 1, IIf(cmbckycoption.Text = "ERROR", "F", "P"), ddpDateFrom.EditValue, ddpDateTo.EditValue, GblAuthToken)
                Case Constants.sebiPOA
                    lsopresult = objDAL.getExportnsdlBOPOA(GlobalCommon.RmsValidation, 2, "", "", ddpDateFrom.Text, ddpDateTo.Text, "", "", GblAuthToken)
                ' These literal cases also match case-insensitively. getExport modes 1 to 8 are
                ' shared out among the literal types, one number each.
                Case "Core MCX client"
                    lsopresult = objDAL.getExport(GlobalCommon.RmsValidation, 1, ddpDateFrom.EditValue, ddpDateTo.EditValue, GblAuthToken)
                Case "Core McX commodity interpass"
                    lsopresult = objDAL.getExport(GlobalCommon.RmsValidation, 2, ddpDateFrom.EditValue, ddpDateTo.EditValue, GblAuthToken)
                Case "MCX crashing data"
                    lsopresult = objDAL.getExport(GlobalCommon.RmsValidation, 3, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case "DP THIRD PARTY"
                    ' SelectedItem.ToString throws when no option is selected, and the Catch then
                    ' reports it.
                    lsopresult = objDAL.getExportdpthirdparty(GlobalCommon.RmsValidation, 1, cmbckycoption.SelectedItem.ToString, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case "NEAT ESISTING NEW CLIENT"
                    lsopresult = objDAL.getExport(GlobalCommon.RmsValidation, 4, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case "NEAT PAN/PHONE/EMAIL"
                    lsopresult = objDAL.getExport(GlobalCommon.RmsValidation, 5, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case "NEAT CRASHING DATA"
                    lsopresult = objDAL.getExport(GlobalCommon.RmsValidation, 6, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case "COMMOD DOC"
                    lsopresult = objDAL.getExport(GlobalCommon.RmsValidation, 7, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case "UTI"
                    lsopresult = objDAL.getExportUTI(GlobalCommon.RmsValidation, 1, "", "", "", GblAuthToken)
                Case "UTI Ledger"
                    lsopresult = objDAL.getExportUTI(GlobalCommon.RmsValidation, 2, ledpcode.EditValue, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case "NCDX"
                    lsopresult = objDAL.getExportUTI(GlobalCommon.RmsValidation, 3, ledpcode.EditValue, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case "NACH"
                    lsopresult = objDAL.getExportNACH(GlobalCommon.RmsValidation, 1, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case "Sipstopped"
                    ' Only the trigger date is sent; the date range is not used for this type.
                    lsopresult = objDAL.getExportSIP(GlobalCommon.RmsValidation, 1, leTriggerDate.Text, GblAuthToken)
                Case "UCC DUMP ALL"
                    lsopresult = objDAL.getExportUCC(GlobalCommon.RmsValidation, 1, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case "UCC DUMP TYPE"
                    lsopresult = objDAL.getExportUCC(GlobalCommon.RmsValidation, 2, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case "STAMPDUTY DUMP"
                    lsopresult = objDAL.getExportStampduty(GlobalCommon.RmsValidation, 1, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)

                Case "ESMS FILE"
                    lsopresult = objDAL.getExportESMSFILE(GlobalCommon.RmsValidation, 1, cmbckycoption.Text.Trim, ddpDateFrom.Text, ddpDateTo.Text, "", GblAuthToken)
                Case "JSON CREATION"
                    lsopresult = objDAL.getExportssl(GlobalCommon.RmsValidation, 1, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case "E-Stamping-Data"
                    lsopresult = objDAL.getExportEStamping(GlobalCommon.RmsValidation, 1, leckycempcdoe.Text, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)

                Case "NACH END"
                    lsopresult = objDAL.getExportNACH(GlobalCommon.RmsValidation, 2, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)
                Case "BSE"
                    lsopresult = objDAL.getExport(GlobalCommon.RmsValidation, 8, ddpDateFrom.Text, ddpDateTo.Text, GblAuthToken)

                Case Constants.nsdlmodified

                    Dim instano As String = ""
                    ' Same HO/BR rule as the NSDL BO case, but sent with mode 3.
                    If GblUserInfo(16) = "HO" Or GblUserInfo(16) = "BR" Then
                        instano = "N"
                    End If
                    lsopresult = objDAL.getExportcdslBO(GlobalCommon.RmsValidation, 3, ledpcode.EditValue, GblUserId, "", "", instano, IIf(chkInstaClient.Checked, "Y", "N"), GblAuthToken)

                Case "ECS"
                    lsopresult = objDAL.getExportECS(GlobalCommon.RmsValidation, 1, ledpcode.EditValue, ddpDateFrom.Text, ddpDateTo.Text, cmbckycoption.Text, GblAuthToken)

                Case Constants.nsdlfatca
                    ' chkpcr is sent as a Y/N flag.
                    lsopresult = objDAL.getExportnsdlmodified(GlobalCommon.RmsValidation, 1, ledpcode.EditValue, ddpDateFrom.Text, ddpDateTo.Text, IIf(chkpcr.Checked, "Y", "N"), GblAuthToken)

            End Select

            Dim dtresult As DataTable = New DataTable
            Dim objresult As DataTable = New DataTable
            objresult = ClientCommon.getresultdata(lsopresult, GlobalCommon.CommonApiUrl, GlobalCommon.clogin, GlobalCommon.clogout(0), errmsg, GblAuthToken)


            ' Success is shown by errmsg starting with SC. Otherwise the text from its fourth
            ' character on is displayed and the grid keeps its previous data. An errmsg shorter
            ' than two characters makes Substring throw, which the Catch reports.
            If errmsg.Substring(0, 2) <> "SC" Then
                Dim msgResult As DialogResult = XtraMessageBox.Show(Me, errmsg.Substring(3), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The grid is bound before the row count is checked, so an empty result leaves an
            ' empty grid behind the message.
            grConMain.DataSource = objresult.DefaultView
            If grVwMain.RowCount > 0 Then
                ' The count summaries on the first two columns need the result to have at least
                ' two columns.
                grVwMain.Columns(0).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                grVwMain.Columns(0).SummaryItem.DisplayFormat = "{0:n0}"
                grVwMain.Columns(1).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Count
                grVwMain.Columns(1).SummaryItem.DisplayFormat = "{0:n0}"
                ' The abc and Comma bar items are shown. WhenChecked is hidden except for NACH
                ' END, where its visibility is left as it was.
                For Each _ctrl In BarManagerExpData.Items
                    If Not _ctrl.Name.Trim = "" Then
                        If _ctrl.Name = Constants.abc Or _ctrl.Name = Constants.Comma Then
                            _ctrl.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                        ElseIf _ctrl.Name = "WhenChecked" And strSearchOn <> "NACH END" Then
                            _ctrl.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                        End If
                    End If
                Next
                GlobalCommon.setdatagrid(grVwMain)
            Else
                Dim msgResult As DialogResult = XtraMessageBox.Show("No Records to Export ...!", "ZENSATRO - " & Me.Text)
                Exit Sub
            End If
            With ChartBar
                ' Point 0 takes the row count and points 1 and 2 are reset to zero; for example,
                ' 250 rows gives 250, 0, 0.
                .Series(0).Points(0).Values(0) = Val(grVwMain.RowCount)
                .Series(0).Points(1).Values(0) = 0
                .Series(0).Points(2).Values(0) = 0
            End With
            ' Total_rec keeps the same count, and the other two record labels are cleared.
            Total_rec = Val(grVwMain.RowCount)
            lblTrec.Text = "Total No. of Records  "
            lblSrec.Text = ""
            lblUrec.Text = ""
            ChartBar.RefreshData()
            ' The import button is enabled only after rows load successfully.
            cmdImportPANList.Enabled = True

        Catch ex As Exception
            ' Exceptions from validation, the service calls or the grid setup all end here through
            ' GlobalCommon.showerror.
            GlobalCommon.showerror(ex, Me)
        End Try
    End Sub
End Class
