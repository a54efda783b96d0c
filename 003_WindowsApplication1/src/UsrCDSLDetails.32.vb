' Event handlers for a customer-details user control that pick a state through a search dialog,
' load a lookup list, reformat phone entries and check a birth date against database values. Most
' property reads and writes go through CallByName with late binding, so one handler serves many
' controls whatever their type. Both queries follow the same path: build the SQL, optionally
' append the random gsInvNo value, log and encrypt it when gsSqlEncryption is 1, then run it
' through ExecuteDataTableBCE. Option Compare Text makes every "=" and Select Case string
' comparison below case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports CCMService.Common
Imports DevExpress.XtraLayout
Imports System.ComponentModel

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtcdslstate_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdslshstate.KeyDown, ctxtcdslthstate.KeyDown, ctxtcdslguardianstate.KeyDown, ctxtcdslcorrstate.KeyDown, ctxtcdslpermanentstate.KeyDown, ctxtcdslnomineestate.KeyDown, ctxtcdsl2ndnomstate.KeyDown, ctxtcdsl2ndnmguardianstate.KeyDown, ctxtcdslnmguardianstate.KeyDown, ctxtcdsl3rdnomstate.KeyDown, ctxtcdsl3rdnmguardianstate.KeyDown, ctxtpmsstate.KeyDown
        ' Created before the Try so that the Finally block disposes it on every path, including
        ' the early Return.
        Dim obj As New frmCommonSearch
        Try
            ' With no client code loaded, no lookup is offered; Return still passes through
            ' Finally.
            If objclsGlobal.ObjCommonCustomer.pcClientCode = "" Then
                Return
            End If
            If e.KeyCode = Keys.F2 Then
                ' The global search code holds this value only while the modal dialog is open and
                ' is cleared as soon as it closes.
                objclsGlobal.gsCommonSearchCode = objclsAccessRights.Decrypt(1204991)
                obj.ShowDialog(Me)
                objclsGlobal.gsCommonSearchCode = ""
                If obj.pcSearchRetString <> "" Then
                    ' Limit -1 keeps every piece, and str(0) is the text before the first
                    ' separator. For example "A<sep>B" gives "A", and a string with no separator
                    ' is returned whole.
                    Dim str() As String = Split(obj.pcSearchRetString, objclsAccessRights.Decrypt(5304), -1, CompareMethod.Text)
                    ' A late-bound Let sets the property on whichever of the twelve state controls
                    ' raised the key event.
                    CallByName(sender, objclsAccessRights.Decrypt(67422), CallType.Let, str(0).ToString)
                End If
            End If
        Catch ex As Exception
            ' Errors are logged and not rethrown, so a failed lookup leaves the control unchanged.
            objclsGlobal.ErrorLog(ex, Nothing)
        Finally
            obj.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The DataSource check below means the list is queried once, even if the handle is created
    ''' again.
    ''' </summary>
    Private Sub lecdslbonafideflag_HandleCreated(sender As Object, e As EventArgs) Handles lecdslbonafideflag.HandleCreated
        Dim strquery As String = ""
        Dim strDMLErr As String = ""
        Try
            With lecdslbonafideflag
                If .Properties.DataSource Is Nothing Then
                    strquery &= objclsAccessRights.Decrypt(2918817)
                    If objclsGlobal.gsSqlEncryption = 1 Then
                        ' Rnd() yields a Single in [0,1). It is written to a shared global and
                        ' appended to the query text before encryption.
                        objclsGlobal.gsInvNo = Rnd()
                        strquery &= objclsAccessRights.Decrypt(38018) & objclsGlobal.gsInvNo
                        ' The plain query text is logged before it is encrypted.
                        Logger.WriteLog(LogCategory.Information, objclsAccessRights.Decrypt(38023) & strquery)
                        strquery = CCMService.Common.CommonCryptoEngine.EncryptSql(strquery, objclsAccessRights.Decrypt(38056))
                    End If
                    ' If the call returns Nothing, .DefaultView throws and the catch logs it.
                    ' DataSource then stays Nothing, so the next handle creation retries the load.
                    .Properties.DataSource = objclsBo.ExecuteDataTableBCE(strquery, objclsGlobal.ObjBoCon, objclsGlobal.gsErrlocDB, objclsGlobal.gsErrPathDB(0), strDMLErr, objclsGlobal.gsSqlEncryption).DefaultView
                    ' The column is added only inside the Nothing branch, so a repeated load
                    ' cannot duplicate it; the display and value members are different fields.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(objclsAccessRights.Decrypt(2919111), 20, objclsAccessRights.Decrypt(2919138)))
                    .Properties.DisplayMember = objclsAccessRights.Decrypt(2919111)
                    .Properties.ValueMember = objclsAccessRights.Decrypt(2315644)
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            objclsGlobal.ErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by nine phone and mobile editors, and every access to them is late-bound.
    ''' </summary>
    Private Sub ctxtcdslphone_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdslguardiantelephone.Validating, ctxtcdslcorrtelephone.Validating, ctxtcdslnomineePhone.Validating, ctxtcdsl2ndnomPhone.Validating, ctxtcdsl3rdnomPhone.Validating, ctxtcdslNomGuarPhone.Validating, ctxtcdsl2ndnomgurphone.Validating, ctxtcdsl3rdnomgurPhone.Validating, ctxtpmsMobile.Validating
        ' Nothing happens when this nested property of the sender is empty.
        If CallByName(CallByName(sender, objclsAccessRights.Decrypt(67369), CallType.Get), objclsAccessRights.Decrypt(1366179), CallType.Get) = "" Then Exit Sub
        If CallByName(sender, objclsAccessRights.Decrypt(67369), CallType.Get) = "" Then
            ' An empty value clears the stored property on the related object.
            CallByName(CallByName(sender, objclsAccessRights.Decrypt(67182), CallType.Get), objclsAccessRights.Decrypt(1389068), CallType.Let, "")
        Else
            ' The Get call passes an extra argument, and the reformat runs only when its result is
            ' negative.
            If CallByName(CallByName(sender, objclsAccessRights.Decrypt(67422), CallType.Get), objclsAccessRights.Decrypt(1389053), CallType.Get, objclsAccessRights.Decrypt(810261)) < 0 Then
                ' Stores the raw value first, because the next line formats from this stored copy
                ' and writes the result back to the sender.
                CallByName(CallByName(sender, objclsAccessRights.Decrypt(67182), CallType.Get), objclsAccessRights.Decrypt(1389068), CallType.Let, CallByName(sender, objclsAccessRights.Decrypt(67422), CallType.Get))
                CallByName(sender, objclsAccessRights.Decrypt(67422), CallType.Let, objclsGlobal.ApplyFormat(objclsAccessRights.Decrypt(1389111), CallByName(CallByName(sender, objclsAccessRights.Decrypt(67182), CallType.Get), objclsAccessRights.Decrypt(1389068), CallType.Get)))
            End If
            ' VB's And evaluates both operands, so both late-bound reads always run.
            If (objclsGlobal.gsActionMode = objclsAccessRights.Decrypt(1149475)) And (CallByName(CallByName(sender, objclsAccessRights.Decrypt(67369), CallType.Get), objclsAccessRights.Decrypt(1366179), CallType.Get) = "") Then
                Dim ii As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(objclsAccessRights.Decrypt(2919149), objclsAccessRights.Decrypt(1385571))
                ' Invokes a member on the sender by name after the message has been shown.
                CallByName(sender, objclsAccessRights.Decrypt(1366508), CallType.Method)
            End If
        End If
    End Sub

    Private Sub ddpcdsldob_Validating(sender As Object, e As CancelEventArgs) Handles ddpcdsldob.Validating
        Dim lnRepID As Long = 0
        Dim lnLstSlNo As Integer = 0
        Dim strDMLErr As String = ""
        ' No check is made without a client or in the form mode tested on the next line.
        If objclsGlobal.ObjCommonCustomer.pcClientCode = "" Then Exit Sub
        If objclsGlobal.ObjCommonCustomer.pcFormMode = objclsAccessRights.Decrypt(68899) Then Exit Sub
        Try
            If ddpcdsldob.Text <> "" Then

                Dim strSql As String = ""

                ' Doubling single quotes keeps a quote in the typed date from ending the SQL
                ' string literal.
                strSql &= objclsAccessRights.Decrypt(1099345) & Replace(ddpcdsldob.Text, "'", "''") & (objclsAccessRights.Decrypt(1099491))
                If objclsGlobal.gsSqlEncryption = 1 Then
                    objclsGlobal.gsInvNo = Rnd()
                    strSql &= objclsAccessRights.Decrypt(38018) & objclsGlobal.gsInvNo
                    Logger.WriteLog(LogCategory.Information, objclsAccessRights.Decrypt(38023) & strSql)
                    strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, objclsAccessRights.Decrypt(38056))
                End If

                Dim dtdate As DataTable = objclsBo.ExecuteDataTableBCE(strSql, objclsGlobal.ObjBoCon, objclsGlobal.gsErrlocDB, objclsGlobal.gsErrPathDB(0), strDMLErr, objclsGlobal.gsSqlEncryption)

                dtdate.Dispose()
                If dtdate IsNot Nothing Then
                    ' Only the first returned row is used.
                    If dtdate.Rows.Count > 0 Then
                        ' CDate throws on text that is not a date, and the catch at the end then
                        ' logs it without cancelling.
                        If (CDate(ddpcdsldob.Text) > CDate(dtdate.Rows(0).Item(objclsAccessRights.Decrypt(1099578)))) Then
                            Dim ii As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(objclsAccessRights.Decrypt(1248199), objclsAccessRights.Decrypt(1248294))

                            ' Setting Cancel keeps the user in the date field until a date no
                            ' later than the returned one is entered.
                            e.Cancel = True
                            ddpcdsldob.Focus()  ''directs the in focus back to the errant control
                            Exit Sub
                        End If

                        If (0 < Month(ddpcdsldob.Text) > 12) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(objclsAccessRights.Decrypt(1383483), objclsAccessRights.Decrypt(1383514))
                        End If

                        ' Compares two dates from the same returned row, and the result decides
                        ' whether the guardian group is toggled or reset.
                        If (CDate(dtdate.Rows(0).Item(objclsAccessRights.Decrypt(1248325))) > CDate(dtdate.Rows(0).Item(objclsAccessRights.Decrypt(1099578)))) Then

                            ' Only customer types 2, 3, 6 and 7 are affected; any other type
                            ' leaves the group as it is.
                            If objclsGlobal.gnCustomerType = 2 Or objclsGlobal.gnCustomerType = 3 Or objclsGlobal.gnCustomerType = 6 Or objclsGlobal.gnCustomerType = 7 Then
                                ' Six product values disable the group and any other product
                                ' enables it, with case ignored.
                                If objclsGlobal.ObjCommonCustomer.loUsrCDSLDetails.ntxtcdslproduct.Text = objclsAccessRights.Decrypt(1233532) Or objclsGlobal.ObjCommonCustomer.loUsrCDSLDetails.ntxtcdslproduct.Text = objclsAccessRights.Decrypt(1383677) Or objclsGlobal.ObjCommonCustomer.loUsrCDSLDetails.ntxtcdslproduct.Text = objclsAccessRights.Decrypt(1233733) Or objclsGlobal.ObjCommonCustomer.loUsrCDSLDetails.ntxtcdslproduct.Text = objclsAccessRights.Decrypt(1103545) Or objclsGlobal.ObjCommonCustomer.loUsrCDSLDetails.ntxtcdslproduct.Text = objclsAccessRights.Decrypt(1383684) Or objclsGlobal.ObjCommonCustomer.loUsrCDSLDetails.ntxtcdslproduct.Text = objclsAccessRights.Decrypt(1383689) Then
                                    objclsGlobal.ObjCommonCustomer.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                                Else
                                    objclsGlobal.ObjCommonCustomer.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = True
                                End If
                            End If
                        Else
                            ' In the other case the group is disabled and its editors are reset.
                            If objclsGlobal.gnCustomerType = 2 Or objclsGlobal.gnCustomerType = 3 Or objclsGlobal.gnCustomerType = 6 Or objclsGlobal.gnCustomerType = 7 Then
                                objclsGlobal.ObjCommonCustomer.loUsrCDSLDetails.grpcdslguardiandetails.Enabled = False
                                For Each itm As Object In objclsGlobal.ObjCommonCustomer.loUsrCDSLDetails.grpcdslguardiandetails.Items
                                    ' Empty space items host no control, so they are skipped.
                                    If TypeOf itm Is DevExpress.XtraLayout.EmptySpaceItem Then Continue For
                                    ' Dispatches on the runtime type name of each item's hosted
                                    ' object, again ignoring case.
                                    Select Case CallByName(itm, objclsAccessRights.Decrypt(67097), CallType.Get).GetType().Name
                                        Case objclsAccessRights.Decrypt(67112), objclsAccessRights.Decrypt(1383843)
                                            ' These two types get a property set to False and
                                            ' another cleared.
                                            CallByName(CallByName(itm, objclsAccessRights.Decrypt(67097), CallType.Get), objclsAccessRights.Decrypt(67266), CallType.Let, False) : CallByName(CallByName(itm, objclsAccessRights.Decrypt(67097), CallType.Get), objclsAccessRights.Decrypt(67369), CallType.Let, "")
                                        Case objclsAccessRights.Decrypt(67129)
                                            CallByName(CallByName(itm, objclsAccessRights.Decrypt(67097), CallType.Get), objclsAccessRights.Decrypt(67266), CallType.Let, False)
                                        Case objclsAccessRights.Decrypt(67146)
                                            ' This type also has a third property cleared, and
                                            ' type names that match no case are left untouched.
                                            CallByName(CallByName(itm, objclsAccessRights.Decrypt(67097), CallType.Get), objclsAccessRights.Decrypt(67266), CallType.Let, False) : CallByName(CallByName(itm, objclsAccessRights.Decrypt(67097), CallType.Get), objclsAccessRights.Decrypt(67369), CallType.Let, "") : CallByName(CallByName(itm, objclsAccessRights.Decrypt(67097), CallType.Get), objclsAccessRights.Decrypt(1383862), CallType.Let, "")
                                    End Select
                                Next
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure is only logged; e.Cancel stays False, so focus can leave the date field.
            objclsGlobal.ErrorLog(ex, Nothing)
        End Try
    End Sub

End Class
