' Builds and previews client welcome letters as DevExpress reports, with pnMenuIndex choosing the
' layout. Crystal_print first folds the bank's address, city, phone, fax and mobile fields from
' AdminSecurity into four header lines. For menu 12 or 13 it then sets up a report in code, adding
' a group band, formatting rules that hide label sets depending on nominee data, field bindings
' and calculated fields, and opens a preview. Menus 14 to 24 set bln_proc_ind_inc and pass the
' shared mobjRptMF report and the mfminData table to RptElmevexWel. Any exception goes to
' AdminSecurity.pprocessLog rather than being raised.
Option Compare Text

Imports LdSchil
Imports LdSchil.AdminSecurity
Imports System.Data
Imports DevExpress.XtraReports.UI.XRBarCode
Imports System.Web
Imports A = LdSchil
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UI.XRConverter
Imports DevExpress.XtraEditors
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.DirectoryServices
Imports CCMService.Entity.ccm
Imports CCMService.Common
Imports DevExpress.XtraSpreadsheet.Model
Imports CCMService.Entity
Imports DevExpress.XtraRichEdit.Fields
Imports System.Data.Common
Imports DevExpress.XtraEditors.TextEditController
Imports System.Data.SqlClient


Partial Public Class frmComRptLet
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns Object and gives Nothing on every path: on success through Return Nothing, and after
    ''' a logged exception by reaching End Function. Callers can therefore only rely on its side
    ''' effects, which are showing a preview or running RptElmevexWel.
    ''' </summary>
    Public Function Crystal_print()
        Try
            Dim gExportPath2 As String = ""
            ' The address lines start at locatindi. strAddress1 and strAddress2 keep that value
            ' only when their bank fields are blank, while strAddress3 and strAddress4 are reset
            ' to empty before being rebuilt.
            Dim strAddress1 As String = locatindi
            Dim strAddress2 As String = locatindi
            Dim strAddress3 As String = locatindi
            Dim strAddress4 As String = locatindi
            Dim strAddress5 As String = locatindi
            Dim strAddress6 As String = ""
            Dim intoption As Integer = 0
            Dim intChQty As Integer = 0
            Dim objRptADHOC As New RptIDBIwelcomeBank
            Dim ObjRpt3 As New RptNORBENONoI
            Dim objRpt1 As New RptNORBENOWelcomeII
            Dim objRptMF As New RptElmevexWelcome
            Dim dtPrint As New DataTable
            Dim strUpdateCUNumber As String = locatindi
            Dim strComasi As String = locatindi
            Dim pcBtn As String = locatindi

            If AdminSecurity.strBankAddress1.Trim() <> "" Then
                strAddress1 = AdminSecurity.strBankAddress1.Trim()
            End If
            If AdminSecurity.strBankAddress2.Trim <> "" Then strAddress1 = IIf(strAddress1.Trim <> "", strAddress1 & " ," & AdminSecurity.strBankAddress2.Trim, AdminSecurity.strBankAddress2.Trim)
            If AdminSecurity.strBankAddress3.Trim() <> "" Then
                strAddress2 = AdminSecurity.strBankAddress3.Trim()
            End If
            strAddress3 = ""
            If AdminSecurity.strBankAddress4.Trim <> "" Then strAddress3 = AdminSecurity.strBankAddress4.Trim
            If AdminSecurity.strBankCity.Trim <> "" Then strAddress3 = IIf(strAddress3.Trim <> "", strAddress3 & " ," & AdminSecurity.strBankCity.Trim, AdminSecurity.strBankCity.Trim)
            strAddress4 = ""
            If AdminSecurity.strBankPhone.Trim <> "" Then strAddress4 = " Phone." & AdminSecurity.strBankPhone.Trim
            If AdminSecurity.strBankFax.Trim <> "" Then strAddress4 = IIf(strAddress4.Trim <> "", strAddress4 & " /" & AdminSecurity.strBankFax.Trim, String_FaxPrefix & AdminSecurity.strBankFax.Trim).Trim
            If AdminSecurity.strBankMobile.Trim <> "" Then strAddress4 = IIf(strAddress4.Trim <> "", strAddress4 & " : " & AdminSecurity.strBankMobile.Trim, " : " & AdminSecurity.strBankMobile.Trim).Trim
            ' Only values 12 to 24 do anything beyond building the address lines. Any other menu
            ' index falls through to Return Nothing without showing a report.
            Select Case pnMenuIndex
                Case 12
                    'Added for new welcome letter
                    Dim objRptWel As New RptNORBENOWelComeI
                    Dim cmbInmast As New DataSet

                    With objRptWel
                        .DataSource = cmbInmast
                        .DataMember = String_vimaster

                        ' With this unit, every position and size in the report layout is read in
                        ' tenths of a millimetre, on A4 paper.
                        .ReportUnit = DevExpress.XtraReports.UI.ReportUnit.TenthsOfAMillimeter

                        .PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
                    End With
                    ' The group header band breaks the records on the client code value, so rows
                    ' sharing a client code fall into one group.
                    Dim groupHeader1 As New DevExpress.XtraReports.UI.GroupHeaderBand()
                    objRptWel.Bands.Add(groupHeader1)
                    Dim groupField1 As New GroupField(String_cClientCode)
                    groupHeader1.GroupFields.Add(groupField1)
                    Dim objExt As New FormattingRule
                    objRptWel.FormattingRuleSheet.Add(objExt)
                    ' objExt hides the bank name and bank address labels on any row whose
                    ' NOMINEENO is above zero. objExt1 below uses the opposite condition, so for a
                    ' numeric NOMINEENO exactly one of the two label sets is shown on a row.
                    With objExt
                        .DataSource = cmbInmast
                        .DataMember = String_vimaster
                        .Condition = "[NOMINEENO]>0"
                        .Formatting.Visible = DevExpress.Utils.DefaultBoolean.False
                        .Formatting.BackColor = Color.WhiteSmoke
                        .Formatting.ForeColor = Color.IndianRed
                        .Formatting.Font = New Font("Arial", 10, FontStyle.Bold)
                        .Formatting.Visible = DevExpress.Utils.DefaultBoolean.False
                    End With

                    'main client details
                    With objRptWel
                        ' These are the labels that are later filled with the bank name and the
                        ' four address lines, so the whole bank header disappears for rows that
                        ' have a nominee.
                        .lblBank.FormattingRules.Add(objExt)
                        .xlblbankname.FormattingRules.Add(objExt)
                        .lblline1.FormattingRules.Add(objExt)
                        .lblline2.FormattingRules.Add(objExt)
                        .lblline3.FormattingRules.Add(objExt)
                        .lblline4.FormattingRules.Add(objExt)
                    End With

                    '-------------------------nominee code-------------------
                    Dim objExt1 As New FormattingRule
                    objRptWel.FormattingRuleSheet.Add(objExt1)
                    With objExt1
                        .DataSource = cmbInmast
                        .DataMember = String_vimaster
                        ' This rule hides the nominee and account labels whenever NOMINEENO is
                        ' not above zero.
                        .Condition = "[NOMINEENO]<=0"
                        .Formatting.Visible = DevExpress.Utils.DefaultBoolean.False
                    End With
                    With objRptWel
                        .XrRTxtBankName.FormattingRules.Add(objExt1)
                        ' CanShrink lets each nominee label give up its height when it is hidden
                        ' or empty, so the band can close up rather than keep space for nominee
                        ' details.
                        .XrRTxtBankName.CanShrink = True

                        .lblCNOMINEENAME1.FormattingRules.Add(objExt1)
                        .lblCNOMINEENAME1.CanShrink = True

                        .lblnomname.FormattingRules.Add(objExt1)
                        .lblnomname.CanShrink = True

                        .lblNCOMMONCLIENTNUMBER1.FormattingRules.Add(objExt1)
                        .lblNCOMMONCLIENTNUMBER1.CanShrink = True

                        .lblRnoNo.FormattingRules.Add(objExt1)
                        .lblRnoNo.CanShrink = True

                        .lblCBRANCHCODE1.FormattingRules.Add(objExt1)
                        .lblCBRANCHCODE1.CanShrink = True

                        .lblBCode.FormattingRules.Add(objExt1)
                        .lblBCode.CanShrink = True

                        .lblBANKACCOUNTNUMBER.FormattingRules.Add(objExt1)
                        .lblBANKACCOUNTNUMBER.CanShrink = True

                        .lblsavingBAC.FormattingRules.Add(objExt1)
                        .lblsavingBAC.CanShrink = True

                        .lblline5.FormattingRules.Add(objExt1)
                        .lblline5.CanShrink = True

                        .lblline6.FormattingRules.Add(objExt1)
                        .lblline7.FormattingRules.Add(objExt1)
                        'added new formating rule for both client detail & nominee detail
                        Dim b1 As XRBinding = .lblCCLIENTNAME1.DataBindings.Add(String_Text, objRptWel.DataSource, String_cclientname)
                        Dim b2 As XRBinding = .lblCCLIENTADDRESS1.DataBindings.Add(String_Text, objRptWel.DataSource, String_cclinetaddress1)
                        Dim b3 As XRBinding = .lblCCLIENTADDRESS2.DataBindings.Add(String_Text, objRptWel.DataSource, String_cclinetaddress2)
                        Dim b4 As XRBinding = .lblCCLIENTADDRESS3.DataBindings.Add(String_Text, objRptWel.DataSource, String_cclinetaddress3)
                        Dim b5 As XRBinding = .lblPin.DataBindings.Add(String_Text, objRptWel.DataSource, String_ZIP, "string" + "d")
                        Dim b6 As XRBinding = .lblState.DataBindings.Add(String_Text, objRptWel.DataSource, String_State, String_cState)
                        Dim b7 As XRBinding = .lblTelNo.DataBindings.Add(String_Text, objRptWel.DataSource, String_CCLIENTPHONE, "CCLIENTPHONE" + "d")
                        .lblMobileno.DataBindings.Add(String_Text, objRptWel.DataSource, String_cMobile, "string" + "d")

                        .lblCOWNCODE1.DataBindings.Add(String_Text, objRptWel.DataSource, String_Cownercode)
                        .lblCXUSERDEFINED81.DataBindings.Add(String_Text, objRptWel.DataSource, String_cxuserdefined8)
                        .lblCEMAILADDRESS1.DataBindings.Add(String_Text, objRptWel.DataSource, String_cEmailAddress)

                        .lblCNOMINEENAME1.DataBindings.Add(String_Text, objRptWel.DataSource, String_cNominee)
                        Dim b13 As XRBinding = .lblNCOMMONCLIENTNUMBER1.DataBindings.Add(String_Text, objRptWel.DataSource, String_cNomineeCode)
                        Dim b14 As XRBinding = .lblCBRANCHCODE1.DataBindings.Add(String_Text, objRptWel.DataSource, String_cBranchCode)

                        ' The bank labels get fixed text instead of bindings, so every row shows
                        ' the same bank header, subject to objExt.
                        .lblBank.Text = String_BankName
                        .xlblbankname.Text = String_Text
                        .lblline1.Text = strAddress1
                        .lblline2.Text = strAddress2
                        .lblline3.Text = strAddress3
                        .lblline4.Text = strAddress4

                        ' This must follow the assignment to lblBank because it copies that
                        ' label's text; a bank name "X" becomes "X -".
                        .XrRTxtBankName.Text = objRptWel.lblBank.Text + " -"
                    End With

                    ' The calculated field is evaluated per row: it passes bank_incenive_code and
                    ' the format '000' to NewFormat and joins the result to cstatedescript with "
                    ' - ". The binding below refers to this field by its Name, so the two must
                    ' stay equal.
                    Dim calculatedField1 As New DevExpress.XtraReports.UI.CalculatedField()
                    objRptWel.CalculatedFields.Add(calculatedField1)
                    With calculatedField1
                        .DataSource = objRptWel.DataSource
                        .DataMember = objRptWel.DataMember
                        .FieldType = DevExpress.XtraReports.UI.FieldType.String
                        .Name = String_cclinetaddress4

                        'primary bank
                        .Expression = "NewFormat(bank_incenive_code,'000')+' - '+cstatedescript"
                    End With

                    ' FindControl with True also searches nested bands and containers for the
                    ' control name. A binding whose data source is Nothing resolves the field name
                    ' against the report's own data source, which is how it reaches the calculated
                    ' field.
                    Dim b22 As XRBinding = objRptWel.FindControl(String_XrLCLIENTNAME, True).DataBindings.Add(String_Text, Nothing, String_cclinetaddress4)

                    ' ShowPreviewDialog is modal, so Crystal_print does not return until the user
                    ' closes this preview.
                    objRptWel.ShowPreviewDialog()
                Case 13
                    'Added for new welcome letter
                    Dim objRptII As New RptNORBENOWelcomeII
                    ' Menu 13 reads the rows of mfminData and uses the table's own name as
                    ' DataMember, so the field names in the bindings and rules resolve against its
                    ' columns.
                    objRptII.DataSource = mfminData
                    objRptII.DataMember = mfminData.TableName
                    Dim pageSettings1 As System.Drawing.Printing.PageSettings = New System.Drawing.Printing.PageSettings()
                    ' Here the group breaks on the nominee code rather than on the client code
                    ' used by menu 12.
                    Dim groupHeader1 As New DevExpress.XtraReports.UI.GroupHeaderBand()
                    objRptII.Bands.Add(groupHeader1)
                    Dim groupField1 As New GroupField(String_cNomineeCode)
                    groupHeader1.GroupFields.Add(groupField1)
                    With objRptII
                        ' Unlike menu 12, none of these labels gets a formatting rule. Visibility
                        ' in this layout is controlled per group header instead.
                        .lblCCLIENTNAME1.DataBindings.Add(String_Text, objRptII.DataSource, String_cclientname)
                        .lblCCLIENTADDRESS1.DataBindings.Add(String_Text, objRptII.DataSource, String_cclinetaddress1)
                        .lblCCLIENTADDRESS2.DataBindings.Add(String_Text, objRptII.DataSource, String_cclinetaddress2)
                        Dim b4 As XRBinding = .lblCCLIENTADDRESS3.DataBindings.Add(String_Text, objRptII.DataSource, String_cclinetaddress3)
                        .lblPin.DataBindings.Add(String_Text, objRptII.DataSource, String_ZIP, "string" + "d")
                        Dim b6 As XRBinding = .lblState.DataBindings.Add(String_Text, objRptII.DataSource, String_State, String_cState)
                        Dim b7 As XRBinding = .lblTelNo.DataBindings.Add(String_Text, objRptII.DataSource, String_CCLIENTPHONE, "CCLIENTPHONE" + "d")
                        Dim b8 As XRBinding = .lblMobileno.DataBindings.Add(String_Text, objRptII.DataSource, String_cMobile, "string" + "d")

                        Dim bClName As XRBinding = .lblCClName.DataBindings.Add(String_Text, objRptII.DataSource, String_cclientname)
                        .XrTCOWNCODE.DataBindings.Add(String_Text, objRptII.DataSource, String_Cownercode)
                        .XrTCXUSERDEFINED.DataBindings.Add(String_Text, objRptII.DataSource, String_cxuserdefined8)
                        .XrTCCLIENTCODE.DataBindings.Add(String_Text, objRptII.DataSource, String_cClientCode)
                        Dim b9 As XRBinding = .XrTCNOMINEENAME.DataBindings.Add(String_Text, objRptII.DataSource, String_cNominee)
                    End With
                    ' objNoNominee hides GroupHeader2 and GroupHeader4 when cNominee is '', and
                    ' objNominee hides GroupHeader3 and GroupHeader5 when it is not. A row with
                    ' nominee "A" therefore prints only headers 2 and 4, and a row whose cNominee
                    ' is '' prints only headers 3 and 5.
                    Dim objNoNominee As New FormattingRule
                    objRptII.FormattingRuleSheet.Add(objNoNominee)
                    objNoNominee.DataSource = mfminData
                    objNoNominee.Condition = "[cNominee] ==''"
                    objNoNominee.Formatting.Visible = DevExpress.Utils.DefaultBoolean.False
                    objRptII.GroupHeader2.FormattingRules.Add(objNoNominee)
                    objRptII.GroupHeader4.FormattingRules.Add(objNoNominee)

                    Dim objNominee As New FormattingRule
                    objRptII.FormattingRuleSheet.Add(objNominee)
                    objNominee.DataSource = mfminData
                    objNominee.Condition = "[cNominee] !=''"
                    objNominee.Formatting.Visible = DevExpress.Utils.DefaultBoolean.False
                    objRptII.GroupHeader3.FormattingRules.Add(objNominee)
                    objRptII.GroupHeader5.FormattingRules.Add(objNominee)

                    ' cNomineeBankState uses the same bank-code-and-state expression as the
                    ' calculated field in menu 12, under a different name.
                    Dim calculatedField1 As New DevExpress.XtraReports.UI.CalculatedField()
                    objRptII.CalculatedFields.Add(calculatedField1)
                    With calculatedField1
                        .DataSource = objRptII.DataSource
                        .DataMember = objRptII.DataMember
                        .FieldType = DevExpress.XtraReports.UI.FieldType.String
                        .Name = "cNomineeBankState"
                        'primary bank
                        .Expression = "NewFormat(bank_incenive_code,'000')+' - '+cstatedescript"
                    End With

                    'show mf with nominee details
                    With objRptII
                        ' The Nothing source makes this binding read String_cNomineeCode from the
                        ' report's own data source, as in menu 12.
                        .FindControl(String_XrLCLIENTNAME, True).DataBindings.Add(String_Text, Nothing, String_cNomineeCode)
                        Dim b10 As XRBinding = .XrTCEMAILADDRESS.DataBindings.Add(String_Text, objRptII.DataSource, String_cEmailAddress)
                        Dim b11 As XRBinding = .XrTCMOBILENUMBER.DataBindings.Add(String_Text, objRptII.DataSource, String_cMobile)
                        Dim b12 As XRBinding = .XrTCRESNUMBER.DataBindings.Add(String_Text, objRptII.DataSource, String_CCLIENTPHONE)
                        Dim b13 As XRBinding = .XrTCBANKNAME.DataBindings.Add(String_Text, objRptII.DataSource, "cBanksName")
                        Dim b14 As XRBinding = .XrTCBANKACCOUNTNUMBER.DataBindings.Add(String_Text, objRptII.DataSource, String_cclinetaddress4)
                    End With

                    'show mf without nominee details
                    Dim calculatedField2 As New DevExpress.XtraReports.UI.CalculatedField()
                    objRptII.CalculatedFields.Add(calculatedField2)
                    With calculatedField2
                        .DataSource = objRptII.DataSource
                        .DataMember = objRptII.DataMember
                        .FieldType = DevExpress.XtraReports.UI.FieldType.String
                        .Name = String_cNomineeName
                        'primary bank
                        .Expression = "NewFormat(bank_incenive_code,'000')+'-'+cBanksName"
                    End With
                    Dim b15 As XRBinding = objRptII.FindControl("xrlblNew", True).DataBindings.Add(String_Text, Nothing, String_cNomineeName)
                    Dim b16 As XRBinding = objRptII.FindControl("xrlblname", True).DataBindings.Add(String_Text, Nothing, String_cNomineeName)
                    ' ShowPreview returns without waiting, unlike the modal dialog in menu 12, so
                    ' Crystal_print exits while this preview stays open.
                    objRptII.ShowPreview()
                Case 14
                    ' Cases 14 to 24 all set bln_proc_ind_inc before calling RptElmevexWel with
                    ' the same arguments. They differ only by the pnMenuIndex value the method
                    ' reads.
                    bln_proc_ind_inc = True
                    RptElmevexWel("", "", mobjRptMF, mfminData)
                Case 15
                    bln_proc_ind_inc = True
                    RptElmevexWel("", "", mobjRptMF, mfminData)
                Case 16
                    bln_proc_ind_inc = True
                    RptElmevexWel("", "", mobjRptMF, mfminData)
                Case 17
                    bln_proc_ind_inc = True
                    RptElmevexWel("", "", mobjRptMF, mfminData)
                Case 18
                    bln_proc_ind_inc = True
                    RptElmevexWel("", "", mobjRptMF, mfminData)
                Case 19
                    bln_proc_ind_inc = True
                    RptElmevexWel("", "", mobjRptMF, mfminData)
                ' Values 24, 20 and 22 share one branch; the order of values inside a Case list
                ' does not affect matching.
                Case 24, 20, 22
                    bln_proc_ind_inc = True
                    RptElmevexWel("", "", mobjRptMF, mfminData)
                Case 23
                    bln_proc_ind_inc = True
                    RptElmevexWel("", "", mobjRptMF, mfminData)
                Case 21
                    bln_proc_ind_inc = True '11325 Singapore/Bermuda Letter - Update customer account letter
                    RptElmevexWel("", "", mobjRptMF, mfminData)
            End Select
            Return Nothing
        Catch ex As Exception
            ' The exception is logged together with this form and not rethrown. Callers therefore
            ' see no error and get Nothing, just as on success, while any report set up before the
            ' failure is never shown.
            LdSchil.AdminSecurity.pprocessLog(ex, Me)
        End Try
    End Function


End Class
