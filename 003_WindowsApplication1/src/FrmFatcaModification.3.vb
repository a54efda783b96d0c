' Loads one client's details into this form through three fetches keyed by the same client id:
' case 4, then case 7, then case 8 of getFatcaModification, each turned into a DataTable by
' GetDataTable. The first fills the text boxes and status labels, stores the client and login ids
' in form fields and calls FillPANClientDetails. The other two set lgstr_benf_code and
' lgStr_Company_Code from their first rows. Any exception goes to SetError.
Option Compare Text
Imports TORVEDOR
Imports TORVEDOR.clsModification

Partial Public Class FrmFatcaModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the case 7 result only until enableBenef has been read, then set back to Nothing.
    ''' </summary>
    Dim objDatatable As DataTable
    Dim lgint_Cl_Id As Integer
    Dim lgint_Elm_Id As Integer
    Dim lgStr_Cl_Code As String
    Dim lgstr_benf_code As String
    Dim lgStr_Company_Code As String
    Dim objModification As New clsModification

    Private Sub FillMaRKDetail(ByVal CLID As String)
        Try
            Dim dtMark As New DataTable
            Dim MarkResult As String = ""
            Dim Result As String = ""
            ' The status labels are cleared before the empty-id check, so an empty id leaves them
            ' blank and skips every fetch.
            sblblClstatus.Text = ""
            sblbldtInward.Text = ""
            sblblmaker.Text = ""
            If (CLID = String.Empty) Then
                Exit Sub
            End If
            MarkResult = objModification.getFatcaModification(cl_Constant.Fetch_Case_Mark, 4, String.Empty, CLID, "", gReader_Cl_Unique, "1", GetFormattedDate("", ""), "", CL_Token)
            dtMark = GetDataTable(MarkResult, CL_Encrypt_Key, gIm_Region_Code, CL_CommMode(0), Result, CL_Token)
            If dtMark IsNot Nothing Then
                If dtMark.Rows.Count > 0 Then
                    ' Only the first row is used. CLID is converted implicitly, so a non-numeric
                    ' id throws here and SetError takes over.
                    lgint_Cl_Id = CLID
                    lgint_Elm_Id = Trim(CStr(dtMark.Rows(0)("culm_id")))
                    lgStr_Cl_Code = Trim(dtMark.Rows(0)("muser_login_name").ToString)
                    ctxtAccountType.Text = Trim(dtMark.Rows(0)("productname").ToString)
                    ctxtclientcode.Text = Trim(dtMark.Rows(0)("muser_login_name").ToString)
                    ctxtClientName.Text = Trim(dtMark.Rows(0)("mclient_long_name").ToString)
                    sblblClstatus.Text = Trim(dtMark.Rows(0)("clst_name").ToString)
                    ' Keeps the first ten characters of Created_Date. A shorter value throws,
                    ' which skips FillPANClientDetails and the later fetches.
                    sblbldtInward.Text = Trim(dtMark.Rows(0)("Created_Date").ToString).Trim.Substring(0, 10)
                    sblblmaker.Text = Trim(dtMark.Rows(0)("Created_By").ToString)
                    ctxtLdCode.Text = Trim(dtMark.Rows(0)("mcxch_subbroker").ToString)
                    ctxtCdslBoId.Text = Trim(dtMark.Rows(0)("pac_bp_id").ToString)
                    ctxtNsdlBoId.Text = Trim(dtMark.Rows(0)("pac_cl_id").ToString)
                    dtMark = Nothing
                    ' Runs only when case 4 returns a row.
                    FillPANClientDetails(CLID)
                End If
            End If
            objDatatable = Nothing
            Dim ResultBenf As String = ""
            ' Runs even when case 4 returned nothing. If no row comes back, lgstr_benf_code keeps
            ' its earlier value.
            Dim retBenfResult As String = objModification.getFatcaModification(cl_Constant.Fetch_Case_Mark, 7, String.Empty, CLID, "", "", "", "", "", CL_Token)
            objDatatable = GetDataTable(retBenfResult, CL_Encrypt_Key, gIm_Region_Code, CL_CommMode(0), ResultBenf, CL_Token)
            If objDatatable IsNot Nothing Then
                If objDatatable.Rows.Count > 0 Then
                    lgstr_benf_code = Trim(objDatatable.Rows(0)("enableBenef").ToString)
                    objDatatable = Nothing

                End If
            End If
            ' ======For Nominee =====
            Dim dtNominee As New DataTable
            Dim NomineeResult As String
            Dim Resultn As String = ""
            NomineeResult = objModification.getFatcaModification(cl_Constant.Fetch_Case_Mark, 8, String.Empty, CLID, "", "", "", "", "", CL_Token)
            dtNominee = GetDataTable(NomineeResult, CL_Encrypt_Key, gIm_Region_Code, CL_CommMode(0), Resultn, CL_Token)
            If dtNominee IsNot Nothing Then
                If dtNominee.Rows.Count > 0 Then
                    ' Like lgstr_benf_code, this keeps its earlier value when case 8 returns no
                    ' row.
                    lgStr_Company_Code = Trim(dtNominee.Rows(0)("mcab_ap_no").ToString)
                    dtNominee = Nothing
                End If
            End If
        Catch ex As Exception
            SetError(ex, Me)
        End Try
    End Sub


End Class
