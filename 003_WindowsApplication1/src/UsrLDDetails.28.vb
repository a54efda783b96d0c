' Option Compare Text makes every string comparison below case-insensitive, so "no" and "NO" match
' "No". Validation handlers for a client detail user control keep dependent fields in step with
' the selected lookup values: the bank grid's POA flag and HRT checkbox, the per-scrip funding
' limit, the STP provider code, and the matching multi-firm copies. Each handler exits at once
' when the owning form's lcEntryLevel is empty. The firm-name handler does most of the work: after
' an optional PAN check it reloads firm details, re-runs the dependent lookup handlers, requeries
' the multi-firm grid and then calls further validation routines in a fixed order. Exceptions are
' passed to UpdateErrorLog and not rethrown.
Option Compare Text
Imports CCMService
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Declared WithEvents so handlers can be attached to it; the firm-name handler clears its data
    ''' source and then calls its validating handler.
    ''' </summary>
    Friend WithEvents leldclientpoacategory As DevExpress.XtraEditors.LookUpEdit

#Region "Events used in UsrLDDetails"


    ''' <summary>
    ''' An empty or "No" selection writes "No" to LDPOAFLAG in row 0 of the bank grid and unchecks
    ''' HRT. Any other text writes "Yes".
    ''' </summary>
    Private Sub leldbankpoaflag_Validating(sender As Object, e As CancelEventArgs) Handles leldbankpoaflag.Validating
        Try
            '10012022 While opeaning client master from second screen we are validating code 
            If loFrmClientMaster.lcEntryLevel = "" Then
                Exit Sub
            End If
            '10012022
            If leldbankpoaflag.Text = "" Or leldbankpoaflag.Text = "No" Then
                CType(grVwldbankdetails, GridView).SetRowCellValue(0, "LDPOAFLAG", "No")
                chkHRT.Checked = False
            Else
                CType(grVwldbankdetails, GridView).SetRowCellValue(0, "LDPOAFLAG", "Yes")
                ' HRT is checked only when config value 16 is "Y"; otherwise the checkbox keeps
                ' its previous state.
                If gaConfigValues(16) = "Y" Then
                    chkHRT.Checked = True
                End If
            End If

            'appliuing  the same modification in SBLD Accounts also
            If gcMultiFirmFlag = "Yes" And loFrmClientMaster.chksamebankaccount Then

                ' This runs only in multi-firm mode with the same-bank-account option set.
                ' EditValue is assigned twice, and the later assignment at the cast line leaves
                ' the display text as the final EditValue.
                loFrmClientMaster.loUsrMultiFirm.leMFbankpoa.EditValue = leldbankpoaflag.EditValue
                loFrmClientMaster.loUsrMultiFirm.leMFbankpoa.Text = leldbankpoaflag.Text
                CType(loFrmClientMaster.loUsrMultiFirm.leMFbankpoa, LookUpEdit).EditValue = leldbankpoaflag.Text

                ' Row 0 of the multi-firm bank grid takes the multi-firm lookup's text, which now
                ' equals this control's text.
                CType(loFrmClientMaster.loUsrMultiFirm.grVwMFBankDetails, GridView).SetRowCellValue(0, "LDPOAFLAG", loFrmClientMaster.loUsrMultiFirm.leMFbankpoa.Text)


            End If
        Catch ex As Exception
            ' The exception is logged and the validation is not cancelled, so focus can still
            ' leave the control.
            Call UpdateErrorLog(ex, Nothing)

        End Try
    End Sub

    Private Sub leldfirmname_Validating(sender As Object, e As CancelEventArgs) Handles leldfirmname.Validating
        Dim loDtMultifirmdetails As DataTable
        Dim lcerrormsg As String = String.Empty
        Dim lcquery As String = String.Empty
        Try
            '10012022 While opeaning client master from second screen we are validating code 
            If loFrmClientMaster.lcEntryLevel = "" Then
                Exit Sub
            End If
            '10012022

            CType(grVwfirmdetails, GridView).OptionsBehavior.Editable = False
            ' If EditValue is Nothing, ToString throws and the catch block logs the error. A blank
            ' firm name skips all of the refresh work below.
            If leldfirmname.EditValue.ToString.Trim <> "" Then

                If loFrmClientMaster.lcEntryLevel <> "" Then



                    Dim blpanexists As Boolean
                    ' The PAN check runs only when the dummy-record option is unchecked. If it
                    ' fails, the user is sent to the PAN field on the general info tab and no firm
                    ' details are loaded.
                    If loFrmClientMaster.loUsrGenInfo.chkcreatedummyrecord.CheckState = CheckState.Unchecked Then

                        Me.Cursor = Cursors.WaitCursor

                        'Screen Level Checking in Client Master
                        blpanexists = loFrmClientMaster.Checkpaninld(leldfirmname.EditValue.Trim)
                        If blpanexists = False Then
                            Me.Cursor = Cursors.Arrow
                            loFrmClientMaster.TabControl.SelectedTabPage = loFrmClientMaster.tabgeneralinfo
                            loFrmClientMaster.loUsrGenInfo.ctxtGenpan.Focus()
                            Exit Sub
                        End If

                        Me.Cursor = Cursors.Arrow
                    End If

                    LoadLDFirmDetails(leldfirmname.EditValue.ToString.Trim, "No")

                    ' Each dependent lookup's data source is set to Nothing before its validating
                    ' handler is called directly with this event's sender and args.
                    leldbankname.Properties.DataSource = Nothing
                    leldbankname_Validating(sender, e)
                    leldbankproddesc.Properties.DataSource = Nothing
                    leldbankproddesc_Validating(sender, e)

                    leldclientpoacategory.Properties.DataSource = Nothing
                    leldclientpoacategory_Validating(sender, e)
                    'on multifirm loaduserwise it asking once save for firmname dropdown purpose we are loading the grid again

                    If gcMultiFirmFlag = "Yes" Then
                        ' The grid is unbound first, so it stays empty if the query returns no
                        ' rows.
                        loFrmClientMaster.loUsrMultiFirm.grConMultifirmDetails.DataSource = Nothing

                        lcquery = String.Empty

                        lcquery += ""
                        ' The query returns one label per distinct firm: name, " - ", then
                        ' Collateral for '1', Non-Collateral for '2' and Both for any other value.
                        ' For example, pickup '2' gives "ABC - Non-Collateral".
                        lcquery += "Select distinct LDFIRMNAME || ' - ' || Case When LDNBFCFINANCIALPICKUP = '1' Then 'Collateral' When LDNBFCFINANCIALPICKUP = '2' Then 'Non-Collateral' Else 'Both' End From LD_CLIENTCONTACTS " & vbCrLf
                        ' Single quotes are doubled, so O'Neil becomes O''Neil inside the SQL
                        ' literal.
                        lcquery += " Where LDUSERID = '" & leldfirmname.EditValue.ToString().Replace("'", "''") & "'"

                        ' When cbonsedl is 1, a random number is appended after a semicolon, the
                        ' plain query is logged and the query is then encrypted under a named key.
                        ' The same flag is passed to Fill_data.
                        If cbonsedl = 1 Then
                            lcMultifirmencsegment = Rnd()
                            lcquery = lcquery + ";" + lcMultifirmencsegment
                            Logger.WriteLog(Common.LogCategory.Administration, "" & lcquery)
                            lcquery = Common.CommonCryptoEngine.EncryptSql(lcquery, "GETEntireClientDetailWithMultifirmSeg")
                        End If
                        loDtMultifirmdetails = oDataAccess.Fill_data(lcquery, gcNewschema, GCCDBClientid, GCCDBCenterID(0), lcerrormsg, cbonsedl)


                        If Not (loDtMultifirmdetails Is Nothing) Then
                            If (loDtMultifirmdetails.Rows.Count > 0) Then
                                ' Column 0 gets the form's lcedit editor and is made editable,
                                ' together with the whole view.
                                loFrmClientMaster.loUsrMultiFirm.grConMultifirmDetails.DataSource = loDtMultifirmdetails.DefaultView
                                CType(loFrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails, DevExpress.XtraGrid.Views.Base.ColumnView).Columns(0).ColumnEdit = loFrmClientMaster.lcedit
                                CType(loFrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails, DevExpress.XtraGrid.Views.Base.ColumnView).Columns(0).OptionsColumn.AllowEdit = True
                                CType(loFrmClientMaster.loUsrMultiFirm.grVwMultifirmDetails.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = True

                            End If
                        End If
                        loDtMultifirmdetails = Nothing

                    End If

                    ' The email and mobile checks both run against the selected firm. Each passes
                    ' the field's AccessibleDescription, not its text.
                    loFrmClientMaster.checkemailidinld(loFrmClientMaster.loUsrGenInfo.ctxtGencorreemail.Properties.AccessibleDescription, "LD", leldfirmname.EditValue)
                    loFrmClientMaster.checkemailidinld(loFrmClientMaster.loUsrGenInfo.ctxtGenmobileno.Properties.AccessibleDescription, "LD", leldfirmname.EditValue)

                    loFrmClientMaster.ShowLabelidentifier(leldfirmname.EditValue.ToString.Trim)
                    ' entering to general to back office setup auto populate terminalid & downcode fields
                    If ctxtldowncode.Text.ToString.Trim = "" And ctxtldterminalID.Text.ToString.Trim = "" Then
                        ctxtldowncode.Text = loFrmClientMaster.ctxtClientCode.Text.ToString.Trim
                        ctxtldterminalID.Text = loFrmClientMaster.ctxtClientCode.Text.ToString.Trim
                    End If

                End If

                ' These follow-up routines run for any non-blank firm name, after the detail
                ' reload and the multi-firm refresh.
                UsrLDDetails_Sure_AgainValidating(sender, e)

                UsrLDDetails_CurrencyValidating(sender, e)

                UsrLDDetails_SegmentValidating(sender, e)

                leldlongterm_HandleCreated(sender, e)

                leldmobilefamily_HandleCreated(sender, e)

                leldEmailFamily_HandleCreated(sender, e)

                ' added because if user login temp to live (who commit database will have 0 permission detail) he can not view the grid that is handle for that 
                usrLDDetails_Contact_AgainValidating(sender, e)
                ' Config value 16 also controls the HRT default; stock holding details are
                ' refreshed only when it is empty.
                If gaConfigValues(16) = "" Then
                    goUsrMultiFirm.UsrCtrlStockDet.SetStockHoldetails()
                End If
            End If
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            Call UpdateErrorLog(ex, Nothing)

        End Try


    End Sub
#End Region

    ''' <summary>
    ''' A "Non-Collateral" pickup disables the per-scrip funding limit. Any other value enables it
    ''' and moves focus to it while validation is still running.
    ''' </summary>
    Private Sub leldNBFCfinancialpickup_Validating(sender As Object, e As CancelEventArgs) Handles leldNBFCfinancialpickup.Validating
        Try
            '10012022 While opeaning client master from second screen we are validating code 
            If loFrmClientMaster.lcEntryLevel = "" Then
                Exit Sub
            End If
            '10012022
            If leldNBFCfinancialpickup.Text = "Non-Collateral" Then
                ntxtlimitfundingperscrip.Enabled = False
            Else
                ntxtlimitfundingperscrip.Enabled = True
                ntxtlimitfundingperscrip.Focus()

            End If

        Catch ex As Exception
            Call UpdateErrorLog(ex, Nothing)


        End Try


    End Sub


    ''' <summary>
    ''' Runs after validation and maps display text to a stored code: Broker 1, Bank 2, Bank +
    ''' Broker 3, Adhaar 4, Other APs 5 and None 0. Any other text leaves EditValue unchanged.
    ''' </summary>
    Private Sub leldstpprovider_Validated(sender As Object, e As EventArgs) Handles leldstpprovider.Validated
        Try
            '10012022 While opeaning client master from second screen we are validating code 
            If loFrmClientMaster.lcEntryLevel = "" Then
                Exit Sub
            End If
            '10012022

            If leldstpprovider.Text = "Broker" Then
                leldstpprovider.EditValue = 1
            ElseIf leldstpprovider.Text = "Bank" Then
                leldstpprovider.EditValue = 2
            ElseIf leldstpprovider.Text = "Bank + Broker" Then
                leldstpprovider.EditValue = 3
            ElseIf leldstpprovider.Text = "Adhaar" Then
                leldstpprovider.EditValue = 4
            ElseIf leldstpprovider.Text = "Other APs" Then
                leldstpprovider.EditValue = 5
            ElseIf leldstpprovider.Text = "None" Then
                leldstpprovider.EditValue = 0
            End If
        Catch ex As Exception
            Call UpdateErrorLog(ex, Nothing)
        End Try
    End Sub


    Private Sub leldbankactype_MouseWheel(sender As Object, e As MouseEventArgs) Handles leldbankactype.MouseWheel


    End Sub

End Class
