' Option Compare Text makes every string comparison and Select Case in this file ignore case. The
' code shows or hides two "other details" tab pages and their group boxes as checkboxes change,
' and checks typed country, pin code and city values against database tables. Each gated checkbox
' asks checkdata with its own number before going on. It then puts a new user control on the tab
' page, calls showOtherdetails, and re-enables the group of every checkbox still ticked. Unticking
' disables that box's group and hides the page once none of the page's groups is enabled.
Option Compare Text

Imports CDSLUpload
Imports CCMSUpdate.ScreenUpdateBll
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports DevExpress.XtraEditors

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Ticking the client status box can rebuild the whole first details page. Unticking only
    ''' changes the existing control's group flags and the page's visibility.
    ''' </summary>
    Private Sub chkclstatus_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkclstatus.CheckStateChanged
        If chkclstatus.Checked = True Then
            ' When checkdata(7) returns True, the tick is undone. Setting Checked to False raises
            ' CheckStateChanged again, so this handler runs once more through its Else branch
            ' against whatever lousrOtherDetails currently holds.
            If checkdata(7) = True Then
                chkclstatus.Checked = False
                Exit Sub
            Else
                tbpageOtherdetails.PageVisible = True
                ' A new usrOtherDetails replaces the field before the page is emptied. The old
                ' control is then reachable only through the page's Controls, which
                ' DisposePageControls handles before Clear detaches them. Without the dispose
                ' step, Clear would remove the old control from the page without disposing it.
                Me.lousrOtherDetails = New usrOtherDetails
                Me.lousrOtherDetails.Dock = DockStyle.Fill
                DisposePageControls(Me.tbpageOtherdetails)
                Me.tbpageOtherdetails.Controls.Clear()
                Me.tbpageOtherdetails.Controls.Add(Me.lousrOtherDetails)
                ' showOtherdetails is called only after the new control is both in the field and
                ' on the page, so it sees the control that will be shown.
                showOtherdetails()
                Me.lousrOtherDetails.grpclientstatus.Enabled = True

                ' The new instance keeps none of the Enabled flags set on the one it replaced.
                ' This chain therefore restores the group for every other ticked box. For example,
                ' with margin trading and SEBI retain already ticked, ticking client status ends
                ' with those three groups enabled.
                If chkMarginTrading.Checked = True Then
                    Me.lousrOtherDetails.grpMarginTrading.Enabled = True
                End If
                If chkSebiretain.Checked = True Then
                    Me.lousrOtherDetails.grpsebiretain.Enabled = True
                End If

                If chkpromotional.Checked = True Then
                    Me.lousrOtherDetails.grpPromotionSms.Enabled = True
                End If

                If chkAnnualIncome.Checked = True Then
                    Me.lousrOtherDetails.grpIncomeDetails.Enabled = True
                End If

                If chkauthorequest.Checked = True Then
                    Me.lousrOtherDetails.grprunningauthodetails.Enabled = True
                End If
                If chkclstatus.Checked = True Then
                    Me.lousrOtherDetails.grpclientstatus.Enabled = True
                End If
                If chkOnlineDiet.Checked = True Then
                    Me.lousrOtherDetails.grpOnlineDiet.Enabled = True
                End If
                If chkMobileTrading.Checked = True Then
                    Me.lousrOtherDetails.grpMobileTrading.Enabled = True
                End If
                If chkSchemecode.Checked = True Then
                    Me.lousrOtherDetails.grpSchemecode.Enabled = True
                End If
            End If
        Else
            ' Unticking only switches off this box's own group on the current control. The other
            ' groups keep whatever state the last rebuild gave them.
            Me.lousrOtherDetails.grpclientstatus.Enabled = False
            ' The page is hidden only when all ten group flags are False, grpODITDiet included.
            ' For example, if client status was the last enabled group, unticking it hides the
            ' page; if grpMarginTrading is still enabled, the page stays visible.
            If Me.lousrOtherDetails.grpMarginTrading.Enabled = False And Me.lousrOtherDetails.grpsebiretain.Enabled = False And Me.lousrOtherDetails.grpPromotionSms.Enabled = False And Me.lousrOtherDetails.grpIncomeDetails.Enabled = False And Me.lousrOtherDetails.grpOnlineDiet.Enabled = False And Me.lousrOtherDetails.grprunningauthodetails.Enabled = False And Me.lousrOtherDetails.grpclientstatus.Enabled = False And Me.lousrOtherDetails.grpMobileTrading.Enabled = False And Me.lousrOtherDetails.grpODITDiet.Enabled = False And Me.lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This works like the client status handler, gated by checkdata(16), and ends with
    ''' grpOnlineDiet enabled on a freshly built control.
    ''' </summary>
    Private Sub chkOnlineDiet_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOnlineDiet.CheckStateChanged
        If chkOnlineDiet.Checked = True Then
            If checkdata(16) = True Then
                chkOnlineDiet.Checked = False
                Exit Sub
            Else
                tbpageOtherdetails.PageVisible = True
                Me.lousrOtherDetails = New usrOtherDetails
                Me.lousrOtherDetails.Dock = DockStyle.Fill
                DisposePageControls(Me.tbpageOtherdetails)
                Me.tbpageOtherdetails.Controls.Clear()
                Me.tbpageOtherdetails.Controls.Add(Me.lousrOtherDetails)
                showOtherdetails()
                ' This group is set before the chain runs, and set again inside it, because the
                ' box is ticked at this point.
                Me.lousrOtherDetails.grpOnlineDiet.Enabled = True
                If chkMarginTrading.Checked = True Then
                    Me.lousrOtherDetails.grpMarginTrading.Enabled = True
                End If
                If chkSebiretain.Checked = True Then
                    Me.lousrOtherDetails.grpsebiretain.Enabled = True
                End If

                If chkpromotional.Checked = True Then
                    Me.lousrOtherDetails.grpPromotionSms.Enabled = True
                End If

                If chkAnnualIncome.Checked = True Then
                    Me.lousrOtherDetails.grpIncomeDetails.Enabled = True
                End If

                If chkauthorequest.Checked = True Then
                    Me.lousrOtherDetails.grprunningauthodetails.Enabled = True
                End If
                If chkclstatus.Checked = True Then
                    Me.lousrOtherDetails.grpclientstatus.Enabled = True
                End If
                If chkOnlineDiet.Checked = True Then
                    Me.lousrOtherDetails.grpOnlineDiet.Enabled = True
                End If
                If chkMobileTrading.Checked = True Then
                    Me.lousrOtherDetails.grpMobileTrading.Enabled = True
                End If
                If chkSchemecode.Checked = True Then
                    Me.lousrOtherDetails.grpSchemecode.Enabled = True
                End If
            End If

        Else
            ' Disabling grpOnlineDiet first means the visibility test below counts this box as
            ' already off.
            Me.lousrOtherDetails.grpOnlineDiet.Enabled = False
            If Me.lousrOtherDetails.grpMarginTrading.Enabled = False And Me.lousrOtherDetails.grpsebiretain.Enabled = False And Me.lousrOtherDetails.grpPromotionSms.Enabled = False And Me.lousrOtherDetails.grpIncomeDetails.Enabled = False And Me.lousrOtherDetails.grpOnlineDiet.Enabled = False And Me.lousrOtherDetails.grprunningauthodetails.Enabled = False And Me.lousrOtherDetails.grpclientstatus.Enabled = False And Me.lousrOtherDetails.grpMobileTrading.Enabled = False And Me.lousrOtherDetails.grpODITDiet.Enabled = False And Me.lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This works like the client status handler, gated by checkdata(30), and enables
    ''' grpMobileTrading after the rebuild.
    ''' </summary>
    Private Sub chkMobileTrading_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMobileTrading.CheckStateChanged
        If chkMobileTrading.Checked = True Then
            If checkdata(30) = True Then
                chkMobileTrading.Checked = False
                Exit Sub
            Else
                tbpageOtherdetails.PageVisible = True
                Me.lousrOtherDetails = New usrOtherDetails
                Me.lousrOtherDetails.Dock = DockStyle.Fill
                DisposePageControls(Me.tbpageOtherdetails)
                Me.tbpageOtherdetails.Controls.Clear()
                Me.tbpageOtherdetails.Controls.Add(Me.lousrOtherDetails)
                showOtherdetails()
                Me.lousrOtherDetails.grpMobileTrading.Enabled = True

                If chkMarginTrading.Checked = True Then
                    Me.lousrOtherDetails.grpMarginTrading.Enabled = True
                End If
                If chkSebiretain.Checked = True Then
                    Me.lousrOtherDetails.grpsebiretain.Enabled = True
                End If

                If chkpromotional.Checked = True Then
                    Me.lousrOtherDetails.grpPromotionSms.Enabled = True
                End If

                If chkAnnualIncome.Checked = True Then
                    Me.lousrOtherDetails.grpIncomeDetails.Enabled = True
                End If

                If chkauthorequest.Checked = True Then
                    Me.lousrOtherDetails.grprunningauthodetails.Enabled = True
                End If
                If chkclstatus.Checked = True Then
                    Me.lousrOtherDetails.grpclientstatus.Enabled = True
                End If
                If chkOnlineDiet.Checked = True Then
                    Me.lousrOtherDetails.grpOnlineDiet.Enabled = True
                End If
                If chkMobileTrading.Checked = True Then
                    Me.lousrOtherDetails.grpMobileTrading.Enabled = True
                End If
                If chkSchemecode.Checked = True Then
                    Me.lousrOtherDetails.grpSchemecode.Enabled = True
                End If
            End If
        Else
            ' Disabling happens before the ten-flag test, so unticking the last ticked box on the
            ' page hides it.
            Me.lousrOtherDetails.grpMobileTrading.Enabled = False
            If Me.lousrOtherDetails.grpMarginTrading.Enabled = False And Me.lousrOtherDetails.grpsebiretain.Enabled = False And Me.lousrOtherDetails.grpPromotionSms.Enabled = False And Me.lousrOtherDetails.grpIncomeDetails.Enabled = False And Me.lousrOtherDetails.grpOnlineDiet.Enabled = False And Me.lousrOtherDetails.grprunningauthodetails.Enabled = False And Me.lousrOtherDetails.grpclientstatus.Enabled = False And Me.lousrOtherDetails.grpMobileTrading.Enabled = False And Me.lousrOtherDetails.grpODITDiet.Enabled = False And Me.lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This works like the client status handler, gated by checkdata(32), and enables grpSchemecode
    ''' on the rebuilt control.
    ''' </summary>
    Private Sub chkSchemecode_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSchemecode.CheckStateChanged
        If chkSchemecode.Checked = True Then
            If checkdata(32) = True Then
                chkSchemecode.Checked = False
                Exit Sub
            Else
                tbpageOtherdetails.PageVisible = True
                Me.lousrOtherDetails = New usrOtherDetails
                Me.lousrOtherDetails.Dock = DockStyle.Fill
                DisposePageControls(Me.tbpageOtherdetails)
                Me.tbpageOtherdetails.Controls.Clear()
                Me.tbpageOtherdetails.Controls.Add(Me.lousrOtherDetails)
                showOtherdetails()
                Me.lousrOtherDetails.grpSchemecode.Enabled = True
                If chkMarginTrading.Checked = True Then
                    Me.lousrOtherDetails.grpMarginTrading.Enabled = True
                End If
                If chkSebiretain.Checked = True Then
                    Me.lousrOtherDetails.grpsebiretain.Enabled = True
                End If

                If chkpromotional.Checked = True Then
                    Me.lousrOtherDetails.grpPromotionSms.Enabled = True
                End If

                If chkAnnualIncome.Checked = True Then
                    Me.lousrOtherDetails.grpIncomeDetails.Enabled = True
                End If

                If chkauthorequest.Checked = True Then
                    Me.lousrOtherDetails.grprunningauthodetails.Enabled = True
                End If
                If chkclstatus.Checked = True Then
                    Me.lousrOtherDetails.grpclientstatus.Enabled = True
                End If
                If chkOnlineDiet.Checked = True Then
                    Me.lousrOtherDetails.grpOnlineDiet.Enabled = True
                End If
                If chkMobileTrading.Checked = True Then
                    Me.lousrOtherDetails.grpMobileTrading.Enabled = True
                End If
                If chkSchemecode.Checked = True Then
                    Me.lousrOtherDetails.grpSchemecode.Enabled = True
                End If

            End If
        Else
            ' The same hide rule applies: the page disappears only when all ten group flags on the
            ' current control are False.
            Me.lousrOtherDetails.grpSchemecode.Enabled = False
            If Me.lousrOtherDetails.grpMarginTrading.Enabled = False And Me.lousrOtherDetails.grpsebiretain.Enabled = False And Me.lousrOtherDetails.grpPromotionSms.Enabled = False And Me.lousrOtherDetails.grpIncomeDetails.Enabled = False And Me.lousrOtherDetails.grpOnlineDiet.Enabled = False And Me.lousrOtherDetails.grprunningauthodetails.Enabled = False And Me.lousrOtherDetails.grpclientstatus.Enabled = False And Me.lousrOtherDetails.grpMobileTrading.Enabled = False And Me.lousrOtherDetails.grpODITDiet.Enabled = False And Me.lousrOtherDetails.grpSchemecode.Enabled = False Then
                tbpageOtherdetails.PageVisible = False
            Else
                tbpageOtherdetails.PageVisible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when the lookup for the requested kind finds a match. A failed lookup
    ''' shows an error box and returns False. A kind not listed below, or a path that never reaches
    ''' a Return, falls out of the function with the Boolean default of False.
    ''' </summary>
    Public Function ValidateEntry(ByVal mcCheckValue As String, Optional ByVal mcText As String = "", Optional ByRef mcTooltip As String = "", Optional ByVal lccalledfrom As String = "", Optional ByVal lcaddvalue1 As String = "") As Boolean
        Dim lcSqlStrinG As String = ""
        Dim oDS As DataTable
        Dim lcErrMsg As String = ""
        Dim lcoDs As String
        Try
            ' Because of Option Compare Text, "country", "Country" and "COUNTRY" all select the
            ' first case.
            Select Case mcCheckValue
                Case "COUNTRY"
                    lcSqlStrinG = ""
                    ' Single quotes in the typed value are doubled before it goes into the
                    ' literal. For example, Côte d'Ivoire becomes 'Côte d''Ivoire'. The SQL side
                    ' upper-cases and trims the stored description, but mcText is inserted as
                    ' typed.
                    lcSqlStrinG = lcSqlStrinG & "SELECT UPPER(TRIM(CCOUNTRYDESC)) FROM TBLCCMKRACOUNTRY WHERE UPPER(TRIM(CCOUNTRYDESC))='" & Replace(mcText, "'", "''") & "' "
                    oDS = LD_DataTable(lcSqlStrinG, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
                    ' If LD_DataTable returns Nothing, neither message nor Return runs. Control
                    ' reaches the end of the function and the caller gets False without any error
                    ' box.
                    If Not oDS Is Nothing Then
                        If oDS.Rows.Count > 0 Then
                            Return True
                        Else
                            XtraMessageBox.Show("Enter Correct Country", "ZENSATRO" & " - " & " Error")
                            Return False
                        End If
                    End If
                    oDS = Nothing
                Case "CDSLPIN"
                    lcSqlStrinG = ""
                    ' The pin table is read through the CMCDSLLINK database link under the DPCDSL
                    ' owner, with the pin compared exactly after quote doubling.
                    lcSqlStrinG = lcSqlStrinG & "SELECT TBLPINMASTER.CPINCODE  "
                    lcSqlStrinG = lcSqlStrinG & "FROM DPCDSL.TBLPINMASTER@CMCDSLLINK "
                    lcSqlStrinG = lcSqlStrinG & "WHERE CPINCODE='" & Replace(mcText, "'", "''") & "'"
                    lcoDs = movalidate.GetRecord(lcSqlStrinG)
                    ' GetRecord's result is compared to an empty string to mean no matching row,
                    ' which triggers the F2 help hint.
                    If lcoDs = "" Then
                        XtraMessageBox.Show("Enter Correct Pin Code, Press F2 for help", "ZENSATRO" & " - " & " Error")
                        Return False
                    Else
                        Return True
                    End If

                Case "CITY"
                    lcSqlStrinG = ""
                    lcSqlStrinG = lcSqlStrinG & "select  tblldbsestatecity.ccitydesc  from tblldbsestatecity@cmldlink"
                    ' The city and the state are both trimmed and upper-cased in VB, then
                    ' quote-doubled, to match the trim(upper()) applied to the columns. The state
                    ' name comes from mcTooltip, so a City check needs the state passed in that
                    ' ByRef argument.
                    lcSqlStrinG = lcSqlStrinG & " where trim(upper(tblldbsestatecity.ccitydesc))='" & Replace(Trim(UCase(mcText)), "'", "''") & "'"
                    lcSqlStrinG = lcSqlStrinG & " and trim(upper(tblldbsestatecity.cstatedesc))='" & Replace(Trim(UCase(mcTooltip)), "'", "''") & "'"
                    lcoDs = movalidate.GetRecord(lcSqlStrinG)
                    If lcoDs = "" Then
                        XtraMessageBox.Show("Enter Correct City, Press F2 for help", "ZENSATRO" & " - " & " Error")
                        Return False
                    Else
                        Return True
                    End If
            End Select
        Catch ex As Exception
            ' After CatchOperations handles the exception, the function ends without a Return and
            ' yields False.
            CatchOperations(ex, Nothing)
        End Try

    End Function

    ''' <summary>
    ''' The check entry page has no checkdata gate. Ticking always builds a new usrCheckEntry and
    ''' fills it through showcheckentrydetails. Unticking hides the page and leaves the control in
    ''' place.
    ''' </summary>
    Private Sub chkCheckEntry_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCheckEntry.CheckStateChanged
        If chkCheckEntry.Checked = True Then
            tabpagecheckentry.PageVisible = True
            Me.lousrcheckentry = New usrCheckEntry
            Me.lousrcheckentry.Dock = DockStyle.Fill
            DisposePageControls(Me.tabpagecheckentry)
            Me.tabpagecheckentry.Controls.Clear()
            Me.tabpagecheckentry.Controls.Add(Me.lousrcheckentry)
            showcheckentrydetails()
        Else
            tabpagecheckentry.PageVisible = False
        End If
    End Sub

    Private Sub chkUserDefined_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUserDefined.CheckStateChanged
        If chkUserDefined.Checked = True Then
            ' When checkdata(34) returns True, the tick is reverted. The re-raised event then
            ' takes the Else branch and simply hides the page.
            If checkdata(34) = True Then
                chkUserDefined.Checked = False
                Exit Sub
            Else

                tabpageUserDefined.PageVisible = True

                ' The same dispose, clear and add order as the other pages is used, so the
                ' previous UsrUserDefined is disposed before the new one is shown.
                Me.lousruserdefined = New UsrUserDefined
                Me.lousruserdefined.Dock = DockStyle.Fill
                DisposePageControls(Me.tabpageUserDefined)
                Me.tabpageUserDefined.Controls.Clear()
                Me.tabpageUserDefined.Controls.Add(Me.lousruserdefined)

                showUserDefinedDetails()
            End If

        Else
            ' Unlike the details pages, this page is hidden outright, since only this checkbox
            ' controls it.
            tabpageUserDefined.PageVisible = False
        End If

    End Sub

    ''' <summary>
    ''' This drives the second details page, built from UsrOtherDetails2, gated by checkdata(35).
    ''' After the rebuild, the Aadhaar layout group and the groups of the other four ticked boxes on
    ''' that page are re-enabled.
    ''' </summary>
    Private Sub chkAdharUpdate_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAdharUpdate.CheckStateChanged
        If chkAdharUpdate.Checked = True Then
            If checkdata(35) = True Then
                chkAdharUpdate.Checked = False
                Exit Sub
            Else
                tbpageOtherdetails2.PageVisible = True
                Me.lousrOtherDetails2 = New UsrOtherDetails2
                Me.lousrOtherDetails2.Dock = DockStyle.Fill
                DisposePageControls(Me.tbpageOtherdetails2)
                Me.tbpageOtherdetails2.Controls.Clear()
                Me.tbpageOtherdetails2.Controls.Add(Me.lousrOtherDetails2)
                ' showOtherdetails is called here as well, after the second page's control is
                ' added, with the same ordering as on the first page.
                showOtherdetails()
                Me.lousrOtherDetails2.layctrlgrpaadhar.Enabled = True
                ' The box is ticked at this point, so this test always passes and repeats the
                ' assignment above. It keeps the list matching the other handlers for this page.
                If chkAdharUpdate.Checked = True Then
                    Me.lousrOtherDetails2.layctrlgrpaadhar.Enabled = True
                End If
                If chkInternetTrading.Checked = True Then
                    Me.lousrOtherDetails2.latctrlgrpInternettrading.Enabled = True
                End If
                If chkCategoryChange.Checked = True Then
                    Me.lousrOtherDetails2.latctrlgrpclientcategory.Enabled = True
                End If
                If chkLocationChange.Checked = True Then
                    Me.lousrOtherDetails2.layctrllocationchange.Enabled = True
                End If
                If chkkraCoparcener.Checked = True Then
                    Me.lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = True
                End If
            End If
        Else
            ' The second page is hidden only when all five of its layout groups are disabled on
            ' the current control. For example, unticking Aadhaar while internet trading is still
            ' enabled keeps the page visible.
            Me.lousrOtherDetails2.layctrlgrpaadhar.Enabled = False
            If Me.lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False And Me.lousrOtherDetails2.layctrlgrpaadhar.Enabled = False And Me.lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False And Me.lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = False And Me.lousrOtherDetails2.layctrllocationchange.Enabled = False Then
                tbpageOtherdetails2.PageVisible = False
            Else
                tbpageOtherdetails2.PageVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is gated by checkdata(36) and rebuilds the second page as the Aadhaar handler does. It
    ''' then decides which category editors can be used from the value the new control shows.
    ''' </summary>
    Private Sub chkCategoryChange_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCategoryChange.CheckStateChanged
        If chkCategoryChange.Checked = True Then
            If checkdata(36) = True Then
                chkCategoryChange.Checked = False
                Exit Sub
            Else
                tbpageOtherdetails2.PageVisible = True
                Me.lousrOtherDetails2 = New UsrOtherDetails2
                Me.lousrOtherDetails2.Dock = DockStyle.Fill
                DisposePageControls(Me.tbpageOtherdetails2)
                Me.tbpageOtherdetails2.Controls.Clear()
                Me.tbpageOtherdetails2.Controls.Add(Me.lousrOtherDetails2)
                showOtherdetails()
                Me.lousrOtherDetails2.latctrlgrpclientcategory.Enabled = True

                ' The EditValue is read after showOtherdetails has run on the new control.
                ' "Individual" enables only the category lookup, and "NRI" also enables
                ' leStockNriCategory. Any other value, including an empty one, disables both
                ' editors.
                If Me.lousrOtherDetails2.lelduccclientcategory.EditValue = "Individual" Then
                    Me.lousrOtherDetails2.lelduccclientcategory.Enabled = True

                ElseIf Me.lousrOtherDetails2.lelduccclientcategory.EditValue = "NRI" Then
                    Me.lousrOtherDetails2.lelduccclientcategory.Enabled = True
                    Me.lousrOtherDetails2.leStockNriCategory.Enabled = True
                Else
                    Me.lousrOtherDetails2.lelduccclientcategory.Enabled = False
                    Me.lousrOtherDetails2.leStockNriCategory.Enabled = False
                End If
                ' This restores the groups of the other ticked second-page boxes, because the new
                ' control has just replaced the previous one.
                If chkAdharUpdate.Checked = True Then
                    Me.lousrOtherDetails2.layctrlgrpaadhar.Enabled = True
                End If
                If chkInternetTrading.Checked = True Then
                    Me.lousrOtherDetails2.latctrlgrpInternettrading.Enabled = True
                End If
                If chkCategoryChange.Checked = True Then
                    Me.lousrOtherDetails2.latctrlgrpclientcategory.Enabled = True
                End If
                If chkLocationChange.Checked = True Then
                    Me.lousrOtherDetails2.layctrllocationchange.Enabled = True
                End If
                If chkkraCoparcener.Checked = True Then
                    Me.lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = True
                End If
            End If
        Else
            ' Disabling the category group first makes the five-group test below treat this box as
            ' off.
            Me.lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False
            If Me.lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False And Me.lousrOtherDetails2.layctrlgrpaadhar.Enabled = False And Me.lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False And Me.lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = False And Me.lousrOtherDetails2.layctrllocationchange.Enabled = False Then
                tbpageOtherdetails2.PageVisible = False
            Else
                tbpageOtherdetails2.PageVisible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is gated by checkdata(38). It rebuilds the second page and enables the internet trading
    ''' group, then restores the other ticked groups in the same order as the Aadhaar and category
    ''' handlers.
    ''' </summary>
    Private Sub chkInternetTrading_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInternetTrading.CheckStateChanged
        If chkInternetTrading.Checked = True Then
            If checkdata(38) = True Then
                chkInternetTrading.Checked = False
                Exit Sub
            Else
                tbpageOtherdetails2.PageVisible = True
                Me.lousrOtherDetails2 = New UsrOtherDetails2
                Me.lousrOtherDetails2.Dock = DockStyle.Fill
                DisposePageControls(Me.tbpageOtherdetails2)
                Me.tbpageOtherdetails2.Controls.Clear()
                Me.tbpageOtherdetails2.Controls.Add(Me.lousrOtherDetails2)
                showOtherdetails()
                Me.lousrOtherDetails2.latctrlgrpInternettrading.Enabled = True

                If chkAdharUpdate.Checked = True Then
                    Me.lousrOtherDetails2.layctrlgrpaadhar.Enabled = True
                End If
                If chkInternetTrading.Checked = True Then
                    Me.lousrOtherDetails2.latctrlgrpInternettrading.Enabled = True
                End If
                If chkCategoryChange.Checked = True Then
                    Me.lousrOtherDetails2.latctrlgrpclientcategory.Enabled = True
                End If
                If chkLocationChange.Checked = True Then
                    Me.lousrOtherDetails2.layctrllocationchange.Enabled = True
                End If
                If chkkraCoparcener.Checked = True Then
                    Me.lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = True
                End If
            End If
        Else
            ' Only the internet trading group is switched off here. The page stays visible while
            ' any of the other four second-page groups remains enabled.
            Me.lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False
            If Me.lousrOtherDetails2.latctrlgrpclientcategory.Enabled = False And Me.lousrOtherDetails2.layctrlgrpaadhar.Enabled = False And Me.lousrOtherDetails2.latctrlgrpInternettrading.Enabled = False And Me.lousrOtherDetails2.layctrlgrpkraadditionaldt.Enabled = False And Me.lousrOtherDetails2.layctrllocationchange.Enabled = False Then
                tbpageOtherdetails2.PageVisible = False
            Else
                tbpageOtherdetails2.PageVisible = True
            End If
        End If
    End Sub

End Class
