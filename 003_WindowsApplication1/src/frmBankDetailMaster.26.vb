' Manages a bank-detail form that checks for duplicate bank accounts, fills a UPI lookup, copies
' edited values into the first row of the bank grid, and switches the form into change mode.
' ChangeRequested sets mCOption, and the UPI Validating handler does nothing while mCOption is
' empty. mNbankNumber is used both in the duplicate query and in the access check. Option Compare
' Text makes every string =/<> test below case-insensitive.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR
Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim mclstoolbar As LDToolBar
    Dim mcloDmt11 As LDcommonFunctions
    ''' <summary>
    ''' Empty until ChangeRequested sets it, so the UPI validation is inactive before change mode.
    ''' </summary>
    Dim mCOption As String
    Dim mNbankNumber As Integer
    Dim mCloseForm As String
    ''' <summary>
    ''' Change mode is allowed only for values 2 or 4 unless mCloseForm matches "BNKClose"; the
    ''' value is also passed to LoadTheGridWithEdit.
    ''' </summary>
    Dim m_pSubMenuOption As Integer
    Dim mclsMasterLookup As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' Returns True only when lcoption matches A("BANK") and the first matching row's status equals
    ''' A("activeyes"), after showing the owning client code. In every other case it reaches End
    ''' Function and returns the default False.
    ''' </summary>
    Public Function checkDuplicateRecord(ByVal lcoption As String, ByVal str1 As String, ByVal str2 As String) As Boolean

        Dim checkduplicateLDCode As String = ""
        Dim lcclientcode As String
        Dim lcValidate As New clsValidate
        Dim Rows As Integer = 0
        Dim mcvalue As String = ""

        Dim lobjDatatable As New DataTable
        Dim lobjclient As New DataTable

        If lcoption = A("BANK") Then
            checkduplicateLDCode = ""
            checkduplicateLDCode = A("bankdetailsql")
            checkduplicateLDCode = checkduplicateLDCode & A("bankdetailsql")


            ' Single quotes are doubled, so O'Brien becomes O''Brien inside the literal;
            ' mNbankNumber is an Integer and is concatenated directly as the dpid value.
            checkduplicateLDCode = checkduplicateLDCode & " where clcode='" & Replace(str1, "'", "''") & "' AND account_no='" & Replace(str2, "'", "''") & "'  and dpid='" & mNbankNumber & "'"

            ' For this connection setting only, an accountid condition is added and the query is
            ' encrypted before it runs; it is logged before and after encryption.
            If ConInval.cConstr = A("Bdpid") Then
                ConInval.gcRandomNo = CStr(Rnd())
                checkduplicateLDCode = checkduplicateLDCode & " and accountid = " & ConInval.gcRandomNo
                Logger.WriteLog(LogCategory.LogApplication_Info, "checkDuplicateRecord 0302-1834 " & checkduplicateLDCode)
                checkduplicateLDCode = CommonCryptoEngine.EncryptSql(checkduplicateLDCode, "checkDuplicateRecord 0302-1855")
                Logger.WriteLog(LogCategory.LogApplication_Info, "checkDuplicateRecord 0302-1856 " & checkduplicateLDCode)


            End If

            lobjDatatable = ConDBnewClient.createDataTable(checkduplicateLDCode, ConInval.connectionNew, ConInval.CommandTimeOutstandard, ConInval.gcDataSource(0), mcvalue, ConInval.cConstr)
            Rows = lobjDatatable.Rows.Count

            If Rows > 0 Then

                ' Only row 0 is inspected, so a duplicate in later rows with a different status is
                ' not reported.
                If lobjDatatable.Rows(0)(A("conrecstatus")).ToString.Trim().ToUpper() = A("activeyes") Then
                    lcclientcode = lobjDatatable.Rows(0)(A("conClientcode")).ToString
                    XtraMessageBox.Show(A("duprecord") & str1 & " / " & str2 & " / Client Code : " & lcclientcode, A("information"))


                    checkDuplicateRecord = True
                    Exit Function
                End If
            End If

        End If

    End Function
    ''' <summary>
    ''' Copies the name into grid row 0 on every validation, including when the text is empty.
    ''' </summary>
    Private Sub CtxtClientNameasprBank_Validating(sender As Object, e As CancelEventArgs) Handles CtxtClientNameasprBank.Validating

        grVwldbankdetails.SetRowCellValue(0, A("conBnkclientasp"), CtxtClientNameasprBank.Text)
    End Sub
    ''' <summary>
    ''' Fills the lookup only while DataSource is Nothing, so a recreated handle does not add the
    ''' two columns again. sender is used late-bound through With.
    ''' </summary>
    Private Sub leOptofUPI_HandleCreated(sender As Object, e As EventArgs) Handles leOptofUPI.HandleCreated
        Dim mccon As String = ""
        Dim mcquery As String = ""

        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    mccon = mclsMasterLookup.getoptupi(gc_bOardBAseCOnstr, 1, ConInval.cConstr)
                    .Properties.Columns.Add(New LookUpColumnInfo(A("cOptupiID"), 10, ""))
                    .Properties.Columns.Add(New LookUpColumnInfo(A("conNAMEC"), 10, ""))
                    .Properties.DataSource = ConDBnewClient.createDataTable(mccon, ConInval.connectionNew, ConInval.CommandTimeOutstandard, ConInval.gcDataSource(0), mcquery, ConInval.cConstr).DefaultView
                    ' The stored value is the ID column and the visible text is the name column;
                    ' AllowNullInput False stops the user from clearing it.
                    .Properties.ValueMember = A("cOptupiID")
                    .Properties.DisplayMember = A("conNAMEC")
                    .Properties.AllowNullInput = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Stores EditValue (the ID), not the shown text, in row 0, and only in change mode with both a
    ''' bank name and a UPI selection present.
    ''' </summary>
    Private Sub leOptofUPI_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles leOptofUPI.Validating
        Try
            If mCOption = "" Then
                Exit Sub
            End If

            If leldBankName.Text <> "" Then
                If leOptofUPI.Text <> "" Then
                    grVwldbankdetails.SetRowCellValue(0, A("cOptupiID"), leOptofUPI.EditValue)

                End If
            End If

        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' An empty account number with a bank name present cancels validation and keeps focus. A
    ''' duplicate is only reported by the message box, because the result does not set e.Cancel.
    ''' </summary>
    Private Sub ctxtcdslacno_Validating(sender As Object, e As CancelEventArgs) Handles ctxtcdslacno.Validating
        Try
            If lblcdslBankName.Text <> "" Then
                If ctxtcdslacno.Text = "" Then
                    XtraMessageBox.Show(A("continueac"), A("information"))
                    e.Cancel = True
                    ctxtcdslacno.Focus()
                Else
                    If checkDuplicateRecord(A("BANK"), lblcdslBankName.Text.ToString.Trim(), ctxtcdslacno.Text.ToString.Trim()) = True Then
                    End If
                End If

            End If

        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same rule as the CDSL field, but without Try, so any exception from the duplicate check
    ''' leaves this handler.
    ''' </summary>
    Private Sub ctxtnsdlacno_Validating(sender As Object, e As CancelEventArgs) Handles ctxtnsdlacno.Validating
        If ctxtnsdlBankName.Text <> "" Then
            If ctxtnsdlacno.Text = "" Then
                XtraMessageBox.Show(A("continueac"), A("information"))
                e.Cancel = True
                ctxtnsdlacno.Focus()
            Else
                If checkDuplicateRecord(A("BANK"), ctxtnsdlBankName.Text.ToString.Trim(), ctxtnsdlacno.Text.ToString.Trim()) = True Then
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Guards run in order: the filter call, a client code, permission by close flag or submenu
    ''' 2/4, then, when user setting 16 equals A("Y"), sub-option security for mNbankNumber. Any
    ''' failure exits before mCOption changes.
    ''' </summary>
    Private Sub frmBankDetailMaster_ChangeRequested() Handles Me.ChangeRequested
        Dim lsqlfilter As String = ""
        Dim lsqlcol As String = ""

        If GetSelectsqlfilter(lsqlfilter, lsqlcol) Then
            Try
                If ctxtclientcode.Text = "" Then
                    XtraMessageBox.Show("Exiting ..No Client Code It will Few in Transmission Data.", A("Bank Master") & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If

                If mCloseForm <> "BNKClose" Then
                    If Not (m_pSubMenuOption = 2 Or m_pSubMenuOption = 4) Then
                        XtraMessageBox.Show(A("exitwindow"), A("Bank Master") & Text, MessageBoxButtons.OK)
                        Exit Sub

                    End If
                End If
                If m_pUserinfo(16) = A("Y") Then
                    If getAccessSubOptionSecurity(mNbankNumber) = False Then
                        XtraMessageBox.Show(A("noaccess"), A("Bank Master") & Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                End If

                ' Setting this enables the UPI Validating handler; mnpcommonclientnumber is reset
                ' to 0 for the change session.
                mCOption = A("change")
                mcloDmt11.LD_EnableChange(Me, True)
                mnpcommonclientnumber = 0
                Me.mclstoolbar.LD_EnableDisableToolBar(brMainMenu, A("TMENUCHANGE"))
                Dim [cobj] As Object
                ' Tags are compared case-insensitively, so both add and edit items are disabled
                ' whatever their case.
                For Each [cobj] In brMainMenu.Items
                    If [cobj].Tag = A("TMENUADD") Or [cobj].Tag = A("TMENUEDIT") Then
                        [cobj].Enabled = False
                    End If

                Next

                ' Identity fields such as client, firm and BO IDs are locked during change, while
                ' the default-bank checkbox and both verify buttons stay enabled.
                DNFillDisplay.Enabled = False
                leAcType.Enabled = False
                ctxtclientcode.Enabled = False
                ctxtClientName.Enabled = False

                btnTransmitInLD.Enabled = False
                chkTransmittoDP.Enabled = False
                leFirm.Enabled = False
                ctxtLdCode.Enabled = False
                ctxtCdslBoId.Enabled = False
                ctxtNsdlBoId.Enabled = False
                chkDefaultBankChange.Enabled = True
                btnnsdlverify.Enabled = True
                btncdslverify.Enabled = True


                LoadTheGridWithEdit(m_pSubMenuOption)
                ' Multi-firm grids are editable only when mcmultifirm is not A("No").
                If mcmultifirm = A("No") Then
                    grVwMultifirmDetails.OptionsBehavior.Editable = False
                    grpMFDetails.Enabled = False
                    Me.grvwMFBankDetails.OptionsBehavior.Editable = False
                Else
                    grVwMultifirmDetails.OptionsBehavior.Editable = True
                    grpMFDetails.Enabled = True
                    Me.grvwMFBankDetails.OptionsBehavior.Editable = True
                End If

            Catch ex As Exception
                LogError(ex, Me)
            End Try
        End If


    End Sub

End Class
