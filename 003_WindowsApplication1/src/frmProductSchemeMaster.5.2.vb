' Field-level validation for a product scheme form, run from the Validating events of the from
' date, to date, subscription amount and product code boxes. The three field handlers pass their
' control to chkvalidate, which returns an error message or an empty string. A non-empty message
' becomes the control's error text, cancels the event and returns focus to the control, so the
' user cannot leave a bad field. The product code handler instead queries tblProductscheme over
' the cmldlink link and rejects codes already stored. Option Compare Text makes string comparisons
' such as cfld.name = "ddpFromdate" ignore case.
Option Compare Text

Partial Public Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variables"
#End Region

#Region "Controls"
#End Region

#Region "User Defined Functions"

    ''' <summary>
    ''' Picks the rules by the control's name and returns the first failing message, or "" when all
    ''' rules pass or the name matches none of the three cases. merr is passed ByVal, so callers get
    ''' the message only through the return value.
    ''' </summary>
    Private Function chkvalidate(ByVal cfld As Object, ByVal merr As String)
        Try
            Dim Fldname As String = ""
            merr = ""

            If cfld.name = "ddpFromdate" Then
                If IsDBNull(ddpFromdate.Text) = True Or ddpFromdate.Text = Nothing Then
                    merr = "From Date Should not be blank"
                    chkvalidate = merr
                    Exit Function
                End If
                If IsDate(ddpFromdate.DateTime) = False Then
                    merr = "From Date is invalid"
                    chkvalidate = merr
                    Exit Function
                End If

            End If
            If cfld.name = "ddpTodate" Then
                If IsDBNull(ddpTodate.Text) = True Or ddpTodate.Text = Nothing Then
                    merr = "To Date Should not be blank"
                    chkvalidate = merr
                    Exit Function
                End If
                If IsDate(ddpTodate.DateTime) = False Then
                    merr = "To Date is invalid"
                    chkvalidate = merr
                    Exit Function
                End If
                ' Only a strictly earlier To date fails. For example, From 10 March with To 5
                ' March is rejected, while To 10 March passes.
                If CDate(ddpTodate.EditValue) < CDate(ddpFromdate.EditValue) Then
                    merr = "To Date is less than From Date"
                    chkvalidate = merr
                    Exit Function
                End If
            End If
            If cfld.name = "ntxtSubscription" Then
                chkvalidate = ""
                ' The amount and the checkbox must agree. A blank amount with the box checked
                ' fails, and so does an amount entered with the box unchecked.
                If ntxtSubscription.Text = "" And chkSubscription.Checked = True Then
                    merr = "Please Enter Subscription amount "
                    chkvalidate = merr
                    Exit Function
                End If
                If ntxtSubscription.Text <> "" And chkSubscription.Checked = False Then
                    merr = "Please Check Subscription checkbox"
                    chkvalidate = merr
                    Exit Function
                End If
            End If

            chkvalidate = ""
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function


#End Region
#Region "Validation"
    Private Sub ddpFromdate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddpFromdate.Validating
        Dim Merr As String = ""
        Try
            Merr = chkvalidate(ddpFromdate, Merr)
            If Merr.Trim = "" Then
                e.Cancel = False
            Else
                ddpFromdate.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ddpFromdate.ErrorText = Merr.Trim
                e.Cancel = True
                ddpFromdate.Focus()
            End If
            ' This runs even when chkvalidate passed. It cancels without setting any error text
            ' whenever DateTime is not a valid date.
            If IsDate(ddpFromdate.DateTime) = False Then
                e.Cancel = True
                ddpFromdate.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ddpTodate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddpTodate.Validating
        Dim Merr As String = ""
        Try
            Merr = chkvalidate(ddpTodate, Merr)
            ' Any message from chkvalidate, including the check that To is earlier than From,
            ' blocks leaving the To date box.
            If Merr.Trim = "" Then
                e.Cancel = False
            Else
                ddpTodate.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ddpTodate.ErrorText = Merr.Trim
                e.Cancel = True
                ddpTodate.Focus()
            End If
            If IsDate(ddpTodate.DateTime) = False Then
                e.Cancel = True
                ddpFromdate.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ntxtSubscription_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtSubscription.Validating
        Dim Merr As String = ""
        Try
            Merr = chkvalidate(ntxtSubscription, Merr)
            ' A non-empty text that converts to 0 is accepted even when chkvalidate reported an
            ' error. For example, "0" with the checkbox unchecked passes.
            If Merr.Trim = "" Or (ntxtSubscription.Text <> "" AndAlso ntxtSubscription.Text = 0) Then
                e.Cancel = False
            Else
                ntxtSubscription.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ntxtSubscription.ErrorText = Merr.Trim
                e.Cancel = True
                ntxtSubscription.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtProductCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtProductCode.Validating
        Try
            ' lcSql and fillDatatable are form-wide fields and are reset here before the lookup
            ' query is built.
            lcSql = "" : fillDatatable = Nothing
            lcSql += " select cproductcode from tblProductscheme@cmldlink "
            ' The entered code is trimmed, and its single quotes are doubled so it stays inside
            ' the SQL literal. For example, AB'C is sent as AB''C.
            lcSql += " where cproductcode = '" & ctxtProductCode.Text.ToString.Trim.Replace("'", "''") & "' "
            fillDatatable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcResult)
            ' An empty result means the code is not yet in tblProductscheme, so leaving the box is
            ' allowed. Any matching row keeps focus on the box and shows the error icon.
            If fillDatatable.Rows.Count = 0 Then
                e.Cancel = False
            Else
                ctxtProductCode.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ctxtProductCode.ErrorText = "Allready present"
                e.Cancel = True
                ctxtProductCode.Focus()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Each of these delegate types takes no arguments and returns nothing, so any parameterless
    ''' Sub matches them.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()
    Private Delegate Sub ProductSchemeEventHandler1()
    Private Delegate Sub ProductSchemeEventHandler2()
    Private Delegate Sub ProductSchemeEventHandler3()
    Private Delegate Sub ProductSchemeEventHandler4()
    Private Delegate Sub ProductSchemeEventHandler5()
    Private Delegate Sub ProductSchemeEventHandler6()
    Private Delegate Sub ProductSchemeEventHandler7()

End Class
