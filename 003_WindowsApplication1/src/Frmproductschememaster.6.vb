' Validates the product scheme form's inputs as the user leaves each field: the from date, the to
' date, the subscription charge and the product code. The date and subscription handlers pass
' their control to ValidateMasterDetails, which picks its checks by the control's Name and returns
' a message, or an empty string when the input passes. A non-empty message is shown as the
' control's error text, and the event is cancelled so focus stays there. The product code handler
' instead looks up existing scheme rows through ctlProductschemeDetails and rejects the code when
' any row comes back. Option Compare Text makes every string comparison here, including the Name
' checks, case-insensitive.
Option Compare Text

Imports TORVEDOR
Partial Public Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim StrResult As String
    Dim KeyFields As String
    ''' <summary>
    ''' Rows returned for the last product code lookup; it is reset to Nothing before each lookup.
    ''' </summary>
    Dim SubSchemeDt As DataTable
    Dim ctlProductschemeDetails As clsLdmasterdetails

    Private Delegate Sub FormCallback1()
    Private Delegate Sub FormCallback2()
    Private Delegate Sub FormCallback3()
    Private Delegate Sub FormCallback4()
    Private Delegate Sub FormCallback5()
    Private Delegate Sub FormCallback6()
    Private Delegate Sub FormCallback7()

#Region "Validating Events"
    ''' <summary>
    ''' The result travels only through the return value, because strtext is ByVal and is cleared on
    ''' entry. The checks run in order and the first failure wins; a control whose Name matches no
    ''' branch gets an empty string.
    ''' </summary>
    Private Function ValidateMasterDetails(ByVal ctrname As Object, ByVal strtext As String) As Object
        Try
            Dim strErrorMessage1 As String = ""
            strtext = ""
            If ctrname.Name = gcPStxtFromDt Then
                If (IsDBNull(ddpFromdate.Text) Or (ddpFromdate.Text = Nothing)) Then
                    strtext = "From Date Cannot Be Empty"
                    Return strtext
                End If
                If Not IsDate(ddpFromdate.DateTime) Then
                    strtext = "Enter the Date Properly"
                    Return strtext
                End If

            End If

            If ctrname.Name = gcPStxtTodate Then
                If (IsDBNull(ddpTodate.Text) Or (ddpTodate.Text = Nothing)) Then
                    strtext = "To Date Cannot Be Empty"
                    Return strtext
                End If
                If Not IsDate(ddpTodate.DateTime) Then
                    strtext = "Enter the Date Properly"
                    Return strtext
                End If

                ' Compares the two editors' values as dates, so a from date of the 10th and a to
                ' date of the 5th gives this message. Equal dates pass.
                If CDate(ddpTodate.EditValue) < CDate(ddpFromdate.EditValue) Then
                    strtext = "To Date is Less Than From Date"
                    Return strtext
                End If

            End If

            If ctrname.Name = gcPsChkSubscrition Then
                ValidateMasterDetails = ""
                ' The charge box and its checkbox must agree: a value needs the box ticked, and a
                ' ticked box needs a value.
                If ntxtSubscription.Text = "" And (chkSubscription.Checked) Then
                    strtext = "Enter Subscription Charge Value"
                    Return strtext
                End If
                If ntxtSubscription.Text <> "" And chkSubscription.Checked = False Then
                    strtext = "Enable Subscription Checkbox"
                    Return strtext
                End If
            End If
            ValidateMasterDetails = ""
        Catch ex As Exception

            ProjectError(ex, Me)
        End Try
    End Function

    Private Sub ddpFromdate_Validating(ByVal eventsender As Object, ByVal eventargs As System.ComponentModel.CancelEventArgs) Handles ddpFromdate.Validating
        Dim strErrorMessage1 As String = ""
        Try
            ' Only the returned string is used; the variable passed in is not changed by the call.
            strErrorMessage1 = ValidateMasterDetails(ddpFromdate, strErrorMessage1)
            If strErrorMessage1.Trim() = "" Then
                eventargs.Cancel = False
            Else
                ddpFromdate.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ddpFromdate.ErrorText = strErrorMessage1.Trim()
                eventargs.Cancel = True
                ddpFromdate.Focus()
            End If
            ' This second check cancels the event without setting an error text, so the field
            ' keeps focus with no new message.
            If Not IsDate(ddpFromdate.DateTime) Then
                eventargs.Cancel = True
                ddpFromdate.Focus()
            End If

        Catch ex As Exception
            ProjectError(ex, Me)
        End Try
    End Sub

    Private Sub ddpTodate_Validating(ByVal eventsender As Object, ByVal eventargs As System.ComponentModel.CancelEventArgs) Handles ddpTodate.Validating
        Dim strErrorMessage1 As String = ""
        Try
            strErrorMessage1 = ValidateMasterDetails(ddpTodate, strErrorMessage1)
            If strErrorMessage1.Trim() = "" Then
                eventargs.Cancel = False
            Else
                ddpTodate.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ddpTodate.ErrorText = strErrorMessage1.Trim()
                eventargs.Cancel = True
                ddpTodate.Focus()
            End If
            If Not IsDate(ddpTodate.DateTime) Then
                eventargs.Cancel = True
                ddpFromdate.Focus()
            End If

        Catch ex As Exception
            ProjectError(ex, Me)
        End Try
    End Sub

    Private Sub ntxtSubscription_Validating(ByVal eventsender As Object, ByVal eventargs As System.ComponentModel.CancelEventArgs) Handles ntxtSubscription.Validating
        Dim strErrorMessage1 As String = ""
        Try
            strErrorMessage1 = ValidateMasterDetails(ntxtSubscription, strErrorMessage1)
            ' A numeric entry equal to zero, such as "0" or "0.00", is accepted even when a
            ' message came back, so a zero charge never blocks leaving the field.
            If strErrorMessage1.Trim() = "" Or (IsNumeric(ntxtSubscription.Text) AndAlso CDbl(ntxtSubscription.Text) = 0) Then
                eventargs.Cancel = False
            Else
                ntxtSubscription.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ntxtSubscription.ErrorText = strErrorMessage1.Trim()
                eventargs.Cancel = True
                ntxtSubscription.Focus()
            End If
        Catch ex As Exception
            ProjectError(ex, Me)
        End Try
    End Sub

    Private Sub ctxtProductCode_Validating(ByVal eventsender As Object, ByVal eventargs As System.ComponentModel.CancelEventArgs) Handles ctxtProductCode.Validating
        Try
            StrResult = ""
            SubSchemeDt = Nothing
            ' Gets the scheme rows stored for the trimmed product code. The lookup result passes
            ' through SortTableData, and the code is treated as new only when no rows come back.
            StrResult = ctlProductschemeDetails.getLDProductSchemeMaster(VarUserID, 3, "", ctxtProductCode.Text.ToString().Trim(), gstruserFields)
            SubSchemeDt = SortTableData(StrResult, ValidOptionText, ValueMemberField, SortColumns(0), KeyFields, gstruserFields)
            If SubSchemeDt.Rows.Count = 0 Then
                eventargs.Cancel = False
            Else
                ctxtProductCode.ErrorIconAlignment = ErrorIconAlignment.BottomRight
                ' Any row means the code is already in use, so the shared already-exists message
                ' is shown and focus returns to the code box.
                ctxtProductCode.ErrorText = MsgAlreadyExist
                eventargs.Cancel = True
                ctxtProductCode.Focus()
            End If
        Catch ex As Exception
            ProjectError(ex, Me)
        End Try
    End Sub


#End Region



End Class
