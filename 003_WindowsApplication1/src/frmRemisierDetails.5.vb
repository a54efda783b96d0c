' Fills the parent-branch fields of the remisier details form from a branch lookup. The first path
' runs when the branch code box is validated: the first returned row is copied into the fields.
' The second path runs on F2: a search dialog opens, and its delimited result string fills the
' same fields. Both paths build the query through m_clsMasterother with mode 4 and the typed
' branch text. Any exception is only passed to WriteToErrorLog, so the user sees no error.
Option Compare Text
Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports CCMService.Common
Partial Public Class frmRemisierDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Query builder shared by both lookup handlers; if it is Nothing, each handler's call throws
    ''' and the error is only logged.
    ''' </summary>
    Private m_clsMasterother As clsMasterother

    ''' <summary>
    ''' Never sets e.Cancel, so focus always leaves the box; when no row matches, the parent fields
    ''' keep their previous values.
    ''' </summary>
    Private Sub ctxtParentBranch_Validating(ByVal sender As Object, ByVal e As ComponentModel.CancelEventArgs) Handles ctxtParentBranch.Validating
        Dim spl() As String
        Dim sqlstr As String = ""
        Dim errmsg As String = ""
        Try
            sqlstr = m_clsMasterother.getRemmisierDeails(gCompanyCode, 4, ctxtParentBranch.Text, gDBType)
            Dim dt As DataTable = DalObj.GetDataTable(sqlstr, gConnStr, gTimeOut, gDBSettings(0), errmsg, gDBType)
            ' Only row 0 is used, even if the query returns several branches.
            If dt.Rows.Count > 0 Then
                leFirm.Text = dt.Rows(0)("FROM_FIRM").ToString.Trim
                ctxtParentAddLine1.Text = dt.Rows(0)("PARENT_ADD_LINE1").ToString.Trim
                ctxtParentAddLine2.Text = dt.Rows(0)("PARENT_ADD_LINE2").ToString.Trim
                ctxtParentAddLine3.Text = dt.Rows(0)("PARENT_ADD_LINE3").ToString.Trim
                ctxtParentEmailId.Text = dt.Rows(0)("PARENT_EMAIL").ToString.Trim
                ctxtParentMobileNo.Text = dt.Rows(0)("PARENT_MOBILE").ToString.Trim
                ctxtParentPhone1.Text = dt.Rows(0)("PARENT_PHONE").ToString.Trim
                ctxtParentPinCode.Text = dt.Rows(0)("PARENT_PINCODE").ToString.Trim
                ctxtBranchRegion.Text = dt.Rows(0)("REGION").ToString.Trim
            End If
        Catch ex As Exception
            WriteToErrorLog(ex, Nothing)
        End Try
    End Sub


    Private Sub ctxtParentBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtParentBranch.KeyDown
        Dim frmSearchEnt As frmCommonSearch = Nothing

        Try
            If e.KeyCode = Keys.F2 Then
                Using frmSearch As New frmCommonSearch
                Dim strSQL As String = ""
                strSQL = m_clsMasterother.getRemmisierDeails(gCompanyCode, 4, ctxtParentBranch.Text, gDBType)
                Dim splt() As String
                ' For ORACLE the built text is decrypted, and only the part before the first
                ' "@@__@@" separator is kept as the search SQL.
                If gDBType = "ORACLE" Then
                    strSQL = CommonCryptoEngine.DecryptSql(strSQL, "<SQL_DECRYPT_KEY>")
                    splt = Split(strSQL, "@@__@@")
                    strSQL = splt(0)
                End If

                With frmSearch
                    pcSearchRetString = ""
                    .pcSearchFormCap = "Branch Search"
                    .StartPosition = FormStartPosition.CenterParent
                    ' The assignments from spl(0) to spl(9) below assume the returned string holds
                    ' values in this column order, e.g. "B01|::|F1|::|..." puts B01 in the branch
                    ' box and F1 in the firm box.
                    .SearchFiledsList = "BRANCH_CODE,FIRM_NO,Address 1,Address 2,Address 3,EMAIL ID,MOBILE NO,PHONE,PIN CODE,REGION"
                    .SearchSQL = strSQL
                    .ShowDialog()
                    ' A blank result, such as from closing the dialog without a choice, leaves
                    ' every field unchanged.
                    If .ResultList.Trim = "" Then Exit Sub
                    Dim spl() As String = Split(frmSearch.pcSearchRetString, "|::|")
                    ctxtParentBranch.Text = spl(0).ToString.Trim
                    leFirm.Text = spl(1).ToString.Trim
                    ctxtParentAddLine1.Text = spl(2).ToString.Trim
                    ctxtParentAddLine2.Text = spl(3).ToString.Trim
                    ctxtParentAddLine3.Text = spl(4).ToString.Trim
                    ctxtParentEmailId.Text = spl(5).ToString.Trim
                    ctxtParentMobileNo.Text = spl(6).ToString.Trim
                    ctxtParentPhone1.Text = spl(7).ToString.Trim
                    ctxtParentPinCode.Text = spl(8).ToString.Trim
                    ctxtBranchRegion.Text = spl(9).ToString.Trim
                End With
                End Using
            End If
        Catch ex As Exception
            WriteToErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' Opens the default instance of the list form without a modal wait, so this form stays
        ' usable.
        My.Forms.frmRemisierList.Show()
    End Sub

    Private Delegate Sub InvokeDelegate1()
    Private Delegate Sub InvokeDelegate2()
    Private Delegate Sub InvokeDelegate3()
    Private Delegate Sub InvokeDelegate4()
    Private Delegate Sub InvokeDelegate5()
    Private Delegate Sub InvokeDelegate6()
    Private Delegate Sub InvokeDelegate7()
    Private Delegate Sub InvokeDelegate8()
End Class
