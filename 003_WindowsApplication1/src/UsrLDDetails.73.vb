' Handles field-level behaviour on the LD details control. In modify mode it loads sub codes for
' the own code; in add mode it copies the agreement date into the two POA dates. It also drives
' the bank POA flag from a checkbox, rejects future POA dates by checking them against the
' database clock, and offers an F2 search plus a validation for the span charge. Every query
' follows the same path: build the SQL, add a random suffix, log and encrypt it when
' gstrEncryptionFlag is 1, then run it with that same flag. Failures go to HandleException.
Option Compare Text
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Controls
Imports DevExpress.XtraEditors.Registrator
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.Utils.Frames
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CCMService.Common

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Doubles each single quote so the value fits inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil. Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Shared Function EscapeSqlValue(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

    Private Sub FillLdSubCodes()
        Try
            ' Option Compare Text makes this test case-insensitive, so "modify" matches as well.
            If gobjParams(16) = "MODIFY" Then
                Dim strsql As String = String.Empty
                Dim str_msg As String = String.Empty
                strsql = String.Empty
                strsql &= "SELECT LDSUBCODE3 AS SUB3, LDSUBCODE4 AS SUB4 "
                strsql &= "FROM LD_OWN_SUBCODE_MASTER "
                ' UPPER on both sides makes the own-code match case-insensitive, and the input is
                ' trimmed first.
                strsql = strsql & "WHERE UPPER(OWNCODE) = UPPER('" & EscapeSqlValue(Trim(ctxtldowncode.Text)) & "')"
                ' The random suffix is added before logging and encryption, so the log holds the
                ' plain query with its suffix.
                If gstrEncryptionFlag = 1 Then
                    gstrRandomNo = CStr(Rnd())
                    strsql = strsql & "##" & gstrRandomNo
                    Logger.WriteLog(LogCategory.Query, "Query : " & strsql)
                    strsql = CommonCryptoEngine.EncryptSql(strsql, "YOUR_SQL_ENCRYPTION_KEY")
                End If
                Dim dt As DataTable = GetDatatableFromQry(strsql, gCONNSTR, gFinyear, gdtDbStartDate(0), str_msg, gstrEncryptionFlag)
                ' When no row comes back, every field keeps its current value.
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    With dt
                        ' Only the first row is read. Each sub code brings its five amount fields
                        ' back to "0".
                        ctxtldsubcode3.Text = .Rows(0).Item("SUB3").ToString.Trim
                        ntxtjobbing3.Text = "0"
                        ntxtfutures3.Text = "0"
                        ntxtoptions3.Text = "0"
                        ntxtdelivery3.Text = "0"
                        ntxtSLBM3.Text = "0"
                        ctxtldsubcode4.Text = .Rows(0).Item("SUB4").ToString.Trim
                        ntxtjobbing4.Text = "0"
                        ntxtfutures4.Text = "0"
                        ntxtoptions4.Text = "0"
                        ntxtdelivery4.Text = "0"
                        ntxtSLBM4.Text = "0"
                    End With
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub ddplddateofagreement_Validating(sender As Object, e As CancelEventArgs) Handles ddplddateofagreement.Validating
        Try
            If gobjParams(16) = "ADD" Then
                ' A blank agreement date leaves both POA dates as they are.
                If ddplddateofagreement.Text.Trim <> "" Then
                    ddpoafundsdob.DateTime = ddplddateofagreement.DateTime
                    ddpoasecuritiesdob.DateTime = ddplddateofagreement.DateTime
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub

    Private Sub chkHRT_CheckStateChanged(sender As Object, e As EventArgs) Handles chkHRT.CheckStateChanged
        ' Checked maps to "All" and unchecked to "None". Both EditValue and Text are set.
        If chkHRT.Checked = True Then
            leldbankpoaflag.EditValue = "All"
            leldbankpoaflag.Text = "All"
            ' The change handler is called directly, and it receives Nothing for both arguments.
            ldbankpoaflag_changed(Nothing, Nothing)
        Else
            leldbankpoaflag.EditValue = "None"
            leldbankpoaflag.Text = "None"
            ldbankpoaflag_changed(Nothing, Nothing)
        End If
    End Sub

    Private Sub ddpoafundsdob_Validating(sender As Object, e As CancelEventArgs) Handles ddpoafundsdob.Validating
        Try

            Dim STRSQL As String = String.Empty
            ' Or in VB is not short-circuit, so both conditions are evaluated. Nothing is checked
            ' when the caption is empty or the date is blank.
            If gfrmClientMaster.mP_Caption = "" Or sender.Text.Trim = "" Then Exit Sub
            Dim dt As DataTable
            Dim str_msg As String = String.Empty
            STRSQL = String.Empty
            ' The server parses the entered text with TO_DATE and returns SYSDATE from dual, so
            ' the date is compared against the database clock rather than the local one.
            STRSQL = STRSQL & "select TO_DATE('" & EscapeSqlValue(ddpoafundsdob.Text) & "') 'DOB', SYSDATE 'SystemDate' from dual"
            If gstrEncryptionFlag = 1 Then
                gstrRandomNo = CStr(Rnd())
                STRSQL = STRSQL & "##" & gstrRandomNo
                Logger.WriteLog(LogCategory.Query, "Query : " & STRSQL)
                STRSQL = CommonCryptoEngine.EncryptSql(STRSQL, "YOUR_SQL_ENCRYPTION_KEY")
            End If
            dt = GetDatatableFromQry(STRSQL, gCONNSTR, gFinyear, gdtDbStartDate(0), str_msg, gstrEncryptionFlag)
            ' For example, when DOB is later than SystemDate the user sees a message, focus
            ' returns to the field and the handler ends.
            If CDate(dt.Rows(0).Item("DOB")) > CDate(dt.Rows(0).Item("SystemDate")) Then
                Dim Msg As DialogResult = XtraMessageBox.Show("Sorry, You cannot enter future Date.", "Client Master")
                sender.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub ddpoasecuritiesdob_Validating(sender As Object, e As CancelEventArgs) Handles ddpoasecuritiesdob.Validating
        Try
            Dim STRSQL As String = String.Empty
            If gfrmClientMaster.mP_Caption = "" Or sender.Text.Trim = "" Then
                Exit Sub
            End If
            Dim dt As DataTable
            Dim str_msg As String = String.Empty
            STRSQL = String.Empty

            ' Same server-side date check as for the funds POA date, applied here to the
            ' securities POA date.
            STRSQL = STRSQL & "select TO_DATE('" & EscapeSqlValue(ddpoasecuritiesdob.Text) & "') 'DOB', SYSDATE 'SystemDate' from dual"
            If gstrEncryptionFlag = 1 Then
                gstrRandomNo = CStr(Rnd())
                STRSQL = STRSQL & "##" & gstrRandomNo
                Logger.WriteLog(LogCategory.Query, "Query : " & STRSQL)
                STRSQL = CommonCryptoEngine.EncryptSql(STRSQL, "YOUR_SQL_ENCRYPTION_KEY")
            End If
            dt = GetDatatableFromQry(STRSQL, gCONNSTR, gFinyear, gdtDbStartDate(0), str_msg, gstrEncryptionFlag)
            If CDate(dt.Rows(0).Item("DOB")) > CDate(dt.Rows(0).Item("SystemDate")) Then
                Dim Msg As DialogResult = XtraMessageBox.Show("Sorry, You cannot enter future Date.", "Client Master")
                sender.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtLdSpanCharge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtLdSpanCharge.KeyDown
        ' The search form is created before the Try block, so the Finally disposes it on every
        ' path, including the early exit.
        Dim ofrmCommonSearch As New frmCommonSearch
        Try
            If gfrmClientMaster.mP_Caption = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' mE_SEARCH and mE_FINNAME are set before the dialog opens. mE_SEARCH is cleared
                ' straight after it closes.
                mE_SEARCH = "FINNAMEFOR_SPANCHARGE"
                mE_FINNAME = leldfirmname.EditValue.ToString
                ofrmCommonSearch.ShowDialog(Me)

                mE_SEARCH = ""
                If ofrmCommonSearch.pcSearchRetString <> "" Then
                    ' The search returns fields joined by "~"; only the first one is copied into
                    ' the span charge box.
                    Dim arrRetString() As String = Split(ofrmCommonSearch.pcSearchRetString, "~", , CompareMethod.Text)
                    ctxtLdSpanCharge.Text = arrRetString(0).ToString
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        Finally
            ofrmCommonSearch.Dispose()
        End Try
    End Sub

    Private Sub ctxtLdSpanCharge_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtLdSpanCharge.Validating
        Dim clsvalidate As New clsValidate
        Try
            If gfrmClientMaster.mP_Caption = "" Then
                Exit Sub
            End If
            If sender.Text.Trim <> "" Then
                Dim strvalidate As String = String.Empty
                ' Builds two filter fragments, each ending in "#", from the firm name and the
                ' entered span charge text. These fragments, not full SQL, are passed to
                ' GetRecord.
                strvalidate &= " AND UPPER(SPANID)='" & EscapeSqlValue(leldfirmname.EditValue) & "'#"
                strvalidate &= " AND UPPER(eff_date)='" & EscapeSqlValue(sender.Text.Trim) & "'#"
                If gstrEncryptionFlag = 1 Then
                    gstrRandomNo = CStr(Rnd())
                    strvalidate = strvalidate & "##" & gstrRandomNo
                    Logger.WriteLog(LogCategory.Query, "Query : " & strvalidate)
                    strvalidate = CommonCryptoEngine.EncryptSql(strvalidate, "YOUR_SQL_ENCRYPTION_KEY")
                End If
                ' An empty result means no match, which brings up the message naming the selected
                ' firm.
                Dim strResult As String = clsvalidate.GetRecord(strvalidate, CInt(gstrEncryptionFlag))
                If strResult = "" Then
                    XtraMessageBox.Show("Record not found with the selected " & leldfirmname.EditValue, "Span Charge")
                    sender.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

End Class
