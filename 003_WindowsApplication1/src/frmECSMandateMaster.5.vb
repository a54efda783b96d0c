' Handles the cancel, save, search, Escape-to-quit and load actions of the ECS mandate form, with
' the form's mode held in the shared fields pcOperationRecord, pcOperations and blnAllowClose.
' Cancel, once confirmed, switches the record to "cancel" in view mode and runs the save routine.
' That routine turns the form's controls into a list of label=value strings, passes them to
' SaveDataWithIdGeneration for CPD_ECS_C_Mandate, and then reloads the record through
' PopulateData. Query fills a common search dialog from getECSMandate and loads the chosen row.
' Option Compare Text makes every string comparison here, such as bar item tags, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.Spreadsheet.Charts
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports TorveDor.ZENSATROEnumList
Imports DevExpress.XtraBars
Imports TorveDor
Imports CCMService.Entity
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports System.ServiceModel.Channels
Imports CCMService.Common

Partial Public Class frmECSMandateMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub brCancel_ItemClick() Handles Me.CancelClick
        ' Closing stays blocked from here on; only a successful save in btSave_ItemClick sets the
        ' flag back to True.
        blnAllowClose = False
        Dim MyResultString As String
        Try
            ' The dialog result is held as a string, so the Select Case below matches on its
            ' numeric value: vbYes matches Yes, and 2 is the Cancel button's value.
            MyResultString = XtraMessageBox.Show("cancel", pcMessageCaption & Me.Text, MessageBoxButtons.YesNoCancel)
            Select Case MyResultString
                Case vbYes
                    ' Setting "cancel" here makes btSave_ItemClick take its cancel branch for the
                    ' verification fields, and "View" makes it call PopulateData afterwards unless
                    ' pcInsert holds "View".
                    pcOperationRecord = "cancel"
                    pcOperations = "View"
                    btSave_ItemClick()
                    LoadDefaultValues()
                    LD_EnableDisableToolBar(brMainMenu, "cancel")
                    LD_EnableChange(Me, False)
                    ' Bar item tags are late-bound Objects; the items tagged cancel are disabled
                    ' and every other item is enabled.
                    For Each p_BarItem As Object In brMainMenu.Items
                        If p_BarItem.Tag = "cancel" Then
                            p_BarItem.Enabled = False
                        Else
                            p_BarItem.Enabled = True
                        End If
                    Next

                Case vbNo
                    LD_EnableChange(Me, True)
                    Exit Sub

                ' Cancel only clears and locks the controls and saves nothing.
                Case 2
                    LD_ClearControls(Me)
                    LD_EnableChange(Me, False)
                    For Each p_BarItem As Object In brMainMenu.Items
                        If p_BarItem.Tag = "cancel" Then
                            p_BarItem.Enabled = False
                        Else
                            p_BarItem.Enabled = True
                        End If
                    Next
            End Select
        Catch ex As Exception
            ResolveAppException(ex, Me)
        End Try
    End Sub

    Private Sub btSave_ItemClick()
        Try
            Dim cqString As String
            ' The date is formatted as ten characters, year-month-day, and is later written into
            ' the verification fields.
            cqString = DateTime.Now.ToString("yyyy-MM-dd")

            WaitForm.Instance.Visible = True
            Dim Sqlarray As New ArrayList()

            ' Entries are read as label=value strings in the order built here, and the first entry
            ' is a single space.
            Sqlarray.Add(" ")
            Sqlarray.Add("Operation=" & pcOperationRecord)
            ' The Compcode entry carries the operation mode, while the company code goes to the
            ' save call as its own argument.
            Sqlarray.Add("Compcode=" & pcOperations)

            Sqlarray.Add("Oid=" & Leboid.Text)
            Sqlarray.Add("Organizationunique=" & pnOrganizationUnique)
            Sqlarray.Add("bankid=" & celebankid)
            ' IIf evaluates both branches and sends 0 when the copy-bank-details box is checked
            ' and 1 otherwise.
            Sqlarray.Add("isMicr:=" & IIf(Chkcopydivbankdetails.Checked, 0, 1))

            Sqlarray.Add("MICR Code=" & Ctxtbankmicr.Text.ToString.Trim())
            Sqlarray.Add("Branch Name=" & Ctxtbankbranchname.Text.ToString.Trim())
            Sqlarray.Add("Account Holder Name=" & ctxtbankholdername.Text.ToString.Trim())
            Sqlarray.Add("Bank Name=" & Ctxtbankname.Text.ToString.Trim())

            Sqlarray.Add("Bank Branch Name=" & Ctxtbankbranchname.Text.ToString.Trim())
            Sqlarray.Add("Account No=" & Ctxtbankaccnumber.Text.ToString.Trim())
            Sqlarray.Add("Account Type=" & Lebankacctype.EditValue)
            Sqlarray.Add("Debit Upper Limit=" & Ntxtdebitupperlimit.Text)
            Sqlarray.Add("ECS/Physical=" & Ledebittype.EditValue)
            Sqlarray.Add("Frequency=" & Lefrequency.EditValue)
            Sqlarray.Add("Transaction Id=" & "")

            Sqlarray.Add("Status=" & Cmbstatus.Text)
            Sqlarray.Add("Remark=" & Ctxtremark.Text.ToString.Trim())
            ' Substring(0, 10) keeps only the date part of the editor text; text shorter than ten
            ' characters throws, and the Catch below handles it.
            Sqlarray.Add("Mandate From Date=" & Decsmandatefromdate.Text.ToString.Substring(0, 10))
            Sqlarray.Add("Mandate To Date=" & Decsmandatetodate.Text.ToString.Substring(0, 10))

            ' A cancel stores the login id and today's date in the verified remark and date, and
            ' leaves the by-user and confirmation fields empty. Any other operation puts the login
            ' id in the by-user field and the date in the remark instead.
            If pcOperationRecord = "cancel" Then
                Sqlarray.Add("Confirmation Date=")
                Sqlarray.Add("Veried By User Id=")
                Sqlarray.Add("Verified User Remark=" & cqLoginId.ToString().Trim())
                Sqlarray.Add("Veried Date=" & cqString.ToString())
            Else
                Sqlarray.Add("Veried By User Id=" & cqLoginId.ToString().Trim())
                Sqlarray.Add("Verified User Remark=" & cqString.ToString())
                Sqlarray.Add("Confirmation Date=")
                Sqlarray.Add("Verified Date=")
            End If

            Sqlarray.Add("Confirmation Remark= " & cqLoginId.ToString().Trim())
            ' The open effective-to date uses the trimmed date part, while From Date and To Date
            ' send the full trimmed editor text.
            Sqlarray.Add("Open Effective To Date=" & Decsmandatetodate.Text.ToString.Substring(0, 10))
            Sqlarray.Add("From Date=" & Decsmandatefromdate.Text.ToString.Trim())
            Sqlarray.Add("To Date=" & Decsmandatetodate.Text.ToString.Trim())

            WaitForm.Instance.Visible = False
            Dim retstr As String
            ' The result starts with a two-character status followed by a message; for example,
            ' "OKSaved" is treated as success and shows "Saved".
            retstr = SaveDataWithIdGeneration("CPD_ECS_C_Mandate", Sqlarray, cqLoginId, pcCompanyCode, pcSessionInfo(0), 1)
            ' A result shorter than two characters would throw here and be handled by
            ' ResolveAppException.
            If retstr.Substring(0, 2) <> "OK" Then
                XtraMessageBox.Show(retstr.Substring(2), pcMessageCaption & Me.Text, MessageBoxButtons.OK)
            Else
                Dim resultmsg As DialogResult
                resultmsg = XtraMessageBox.Show(retstr.Substring(2), pcMessageCaption & Me.Text, MessageBoxButtons.OK)

                ' Closing is allowed again only after a successful save.
                blnAllowClose = True
            End If
            ' For any mode other than insert, the record is reloaded from the stored data so the
            ' form shows what was saved.
            If pcOperations <> pcInsert Then
                PopulateData(Leboid.EditValue, pnOrganizationUnique)
            End If

        Catch ex As Exception
            ResolveAppException(ex, Me)
        End Try
    End Sub
    '   Function to display the Common Search Form screen for this screen
    Private Sub brQuery_ItemClick() Handles Me.QueryClick
        Dim SearchHelper As New frmCommonSearch
        Try
            Dim strgetdetails As String = ""

            strgetdetails = getECSMandate(cqGorganisation, 9, "", "", pcDecryptSqls)

            ' When pcDecryptSqls is "19", the query text comes back encrypted; after decryption
            ' only the part before the first Chr(19) is kept.
            If pcDecryptSqls = "19" Then

                strgetdetails = CCMService.Common.CommonCryptoEngine.DecryptSql(strgetdetails, pcSystemName)
                Dim s() As String = Split(strgetdetails, Chr(19), , CompareMethod.Text)
                strgetdetails = s(0)

            End If
            ' The shared return string is cleared so a stale value from an earlier search is not
            ' read.
            pcSearchRetStringCls = ""
            With SearchHelper
                .pcSearchFormCap = "Search Box" & Me.Text
                .StartPosition = FormStartPosition.CenterParent

                .SearchSQL = strgetdetails
                .OrderBy = " order by a.Description"
                .SearchFiledsList = "Organization,Account No,Client Code,Holder Name"
            End With
            SearchHelper.grvwSearch.OptionsView.ColumnAutoWidth = False
            SearchHelper.grvwSearch.OptionsView.ShowAutoFilterRow = True
            Dim resultmsg As DialogResult = SearchHelper.ShowDialog(Me)

            ' The selected row comes back joined by pcDelimResult; the first part is the record id
            ' and the second the organization unique, the same pair that save passes to
            ' PopulateData, so at least two parts are needed.
            If SearchHelper.pcSearchRetString <> "" Then

                Dim retvalue() As String
                retvalue = Split(SearchHelper.pcSearchRetString, pcDelimResult, , CompareMethod.Text)
                PopulateData(retvalue(0).Trim, retvalue(1).Trim)
            End If
        Catch ex As Exception
            ResolveAppException(ex, Me)
        Finally
            ' Disposing in Finally frees the dialog even when loading the selected record fails.
            SearchHelper.Dispose()
        End Try
    End Sub
    '   When Esc btn is Pressed, quit the screen
    Private Sub frmECSMandateMaster_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Any key press blocks closing; only Escape, confirmed with Yes, allows it again.
            blnAllowClose = False
            If e.KeyCode = Keys.Escape Then

                ' Escape asks for confirmation only in View or New mode; in any other mode it does
                ' nothing beyond blocking close.
                If pcOperations = "View" Or pcOperations = "New" Then

                    Select Case XtraMessageBox.Show("ESC pressed to quit", ConfirmCloseCaption & Me.Text, MessageBoxButtons.YesNo)
                        Case System.Windows.Forms.DialogResult.Yes

                            ResetScreen()
                            blnAllowClose = True

                        Case Else

                    End Select

                End If

            End If
        Catch ex As Exception
            ResolveAppException(ex, Me)
        End Try
    End Sub
    '   default load function on this screen
    Private Sub frmECSMandateMaster_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The window's close button is disabled so the form is left through the toolbar or Escape,
        ' and the View branch disables it again after building its toolbar.
        LD_DisableCloseButton(Me.Handle)
        Dim SqlQuery As String = ""
        Try
            ' View mode builds an edit/delete toolbar, locks every control, disables the Verify
            ' item and hides the verify label. Any other mode builds a cancel-only toolbar, shows
            ' the verify controls, allows closing and loads default values.
            If pcOperationRecord = "View" Then

                blnAllowClose = False
                Me.Top = 0
                Me.Left = 0

                Dim TbarAddArray As New ArrayList()
                Dim TbarDeleteArray As New ArrayList()


                TbarAddArray.Add(tbEdit)
                TbarAddArray.Add(tbDelete)
                ' Plain strings in this array sit beside the tbEdit and tbDelete items and are
                ' handed to LD_ToolBar as they are.
                TbarAddArray.Add("Cancel")
                TbarAddArray.Add("HiderowVerify")
                TbarAddArray.Add(" ")
                TbarAddArray.Add("hiderowverify")
                TbarAddArray.Add(" ")
                TbarAddArray.Add(" ")

                Leboid.Enabled = False
                Ctxtclientname.Enabled = False
                ctxtsecondholdername.Enabled = False
                Ctxtthirdholdername.Enabled = False
                ctxtemailid.Enabled = False
                Ctxtmobileno.Enabled = False

                LD_ToolBar(Me, brMainMenu, BarMainMenu, TbarAddArray)
                LD_EnableChange(Me, False)
                ' Because of Option Compare Text, tags such as "verify" or "VERIFY" are disabled
                ' as well.
                For Each p_BarItem As Object In brMainMenu.Items
                    If p_BarItem.Tag = "Verify" Then
                        p_BarItem.Enabled = False
                    Else
                        p_BarItem.Enabled = True
                    End If
                Next
                LD_DisableCloseButton(Me.Handle)
                LblVerify.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                ctxtsecondholdername.Enabled = False
                WaitForm.Instance.Visible = False


            Else
                blnAllowClose = True
                LblVerify.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                Chkverify.Visible = True
                Me.Top = 0
                Me.Left = 0

                Dim TbarAddArray As New ArrayList()
                Dim TbarDeleteArray As New ArrayList()

                ' This entry carries a key, an icon path and the caption Cancel, separated by a
                ' comma and a bar, for LD_ToolBar to read.
                TbarAddArray.Add("buttonionRemove,toolbarimages/pulour6.ico|Cancel")
                TbarAddArray.Add("hiderowverify")
                TbarAddArray.Add(" ")
                TbarAddArray.Add(" ")

                LD_ToolBar(Me, brMainMenu, BarMainMenu, TbarAddArray)
                Ctxtclientname.Enabled = False
                ctxtsecondholdername.Enabled = False
                Ctxtthirdholdername.Enabled = False
                ctxtemailid.Enabled = False
                Ctxtmobileno.Enabled = False
                Cmbdptype.Enabled = False
                ' The identifying and holder fields stay locked in this mode, so only the bank and
                ' mandate details can be edited.
                Leboid.Enabled = False
                Cmbstatus.Enabled = False

                LoadDefaultValues()
            End If

            ' Control settings are applied after either branch has finished, so they work on the
            ' final toolbar and enabled state.
            ApplyControlSettings()

            Exit Sub

        Catch ex As Exception
            ResolveAppException(ex, Me)
        End Try

    End Sub
End Class
