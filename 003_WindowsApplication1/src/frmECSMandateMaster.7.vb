' Loads one ECS mandate into the form's editors and grid, and turns menu clicks into events.
' getECSMandateDetails runs query kind 8 to fill the bank, date and limit fields. It then runs
' query kind 11, keyed on the Leboid value that the first step set, to fill the holder and contact
' fields. Finally it calls setFRECS, which runs query kind 10 and binds the result to the grid.
' AID and DetailID are shared fields that each of these steps overwrites in turn, so the value
' from the last step that supplied one wins. Clear resets the controls and the menu, then reloads
' through the same path.
Option Compare Text

Imports TORVEDOR.clsCommon
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.BO
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports System.Net.Mail
Imports Chilkat


Partial Public Class frmECSMandateMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Private Methods"

    Private Sub getECSMandateDetails(vOId As String, vdpType As String)
        Try
            Dim strquery As String = ""
            Dim dt As DataTable
            Dim flag As String = ""
            strquery = BOVAR.getECSMandate(mf.AppLevel, 8, Cmbdptype.Text, vOId, mf.ClientID)
            dt = objData.GetQueryDetails(strquery, mf.ConnectionString, mf.ProviderName, mf.SchemaNames(0), flag, mf.ClientID)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    ' A row value equal to cc or ct selects DemateDpType; any other value, blank
                    ' included, selects OtherBankDpType. Option Compare Text makes these matches
                    ' case-insensitive.
                    If dt.Rows(0)(csc).ToString.Trim = cc Or dt.Rows(0)(csc).ToString.Trim = ct Then
                        Cmbdptype.Text = DemateDpType 'Dptype' 10.11.2019 for demate dpid add
                    Else
                        Cmbdptype.Text = OtherBankDpType    'Dptype'
                    End If
                    ctxtbankholdername.Text = dt.Rows(0)(cgh).ToString.Trim
                    ' CDate throws on blank or unparsable text. Control then jumps to the Catch,
                    ' so the remaining fields, the second query and the grid refresh are all
                    ' skipped.
                    Decsmandatetodate.DateTime = CDate(dt.Rows(0)(chd).ToString.Trim)
                    Decsmandatefromdate.DateTime = CDate(dt.Rows(0)(cfd).ToString.Trim)
                    Ctxtbankaccnumber.Text = dt.Rows(0)(cgl).ToString.Trim
                    Ctxtbankmicr.Text = dt.Rows(0)(Cah).ToString.Trim
                    Ctxtbankname.Text = dt.Rows(0)(cdn).ToString.Trim
                    Ntxtdebitupperlimit.Text = dt.Rows(0)(cfv)
                    Ctxtbankbranchname.Text = dt.Rows(0)(cha).ToString.Trim
                    Lefrequency.EditValue = dt.Rows(0)(cgd).ToString.Trim
                    Lebankacctype.EditValue = dt.Rows(0)(cfe).ToString.Trim
                    Ledebittype.EditValue = dt.Rows(0)(cfh).ToString.Trim
                    Ctxtremark.Text = dt.Rows(0)(cgj).ToString.Trim
                    Leboid.EditValue = dt.Rows(0)(cfk)
                    AID = dt.Rows(0)(cgf).ToString.Trim
                    DetailID = dt.Rows(0)(cde).ToString.Trim
                    Cmbstatus.Text = dt.Rows(0)(colStatus).ToString.Trim
                    ' The text is converted with CDbl. Zero checks the copy box and any other
                    ' number unchecks it; blank or non-numeric text throws into the Catch.
                    If CDbl(dt.Rows(0)(clm).ToString.Trim) = 0 Then
                        Chkcopydivbankdetails.Checked = True
                    Else
                        Chkcopydivbankdetails.Checked = False
                    End If
                    ' The untrimmed cfd text is compared with cms, unlike the trimmed value used
                    ' for the from-date above.
                    If dt.Rows(0)(cfd).ToString = cms Then
                        Chkuntilcancel.Checked = True
                    Else
                        Chkuntilcancel.Checked = False
                    End If
                End If
            End If

            ' The second lookup reuses dt and flag. If the first query returned no rows, Leboid
            ' keeps whatever value it already held, and that value becomes the key.
            dt = Nothing
            Dim strquery1 As String = ""
            flag = ""
            strquery = ""
            strquery1 = BOVAR.getECSMandate(mf.AppLevel, 11, "", Convert.ToString(Leboid.EditValue).Trim, mf.ClientID)
            dt = objData.GetQueryDetails(strquery1, mf.ConnectionString, mf.ProviderName, mf.SchemaNames(0), flag, mf.ClientID)
            If dt IsNot Nothing Then
                If dt.Rows.Count > 0 Then
                    Ctxtclientname.Text = dt.Rows(0)(cbc).ToString.Trim
                    ctxtsecondholdername.Text = dt.Rows(0)(chg).ToString.Trim
                    Ctxtthirdholdername.Text = dt.Rows(0)(chh).ToString.Trim
                    Ctxtmobileno.Text = dt.Rows(0)(chi).ToString.Trim
                    ctxtemailid.Text = dt.Rows(0)(cdk).ToString.Trim
                    AID = dt.Rows(0)(colAID).ToString.Trim
                    DetailID = dt.Rows(0)(cde).ToString.Trim
                End If
            End If

            ' The grid refresh runs even when both lookups returned nothing.
            setFRECS(Leboid.EditValue)
            dt = Nothing

        Catch ex As Exception
            mf.ShowError(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Runs query kind 10 for the given id and shows the result in grvwECSMandate. It also updates
    ''' AID, DetailID, the verify box and the authorise menu item.
    ''' </summary>
    Private Sub setFRECS(ByVal vOid As String)
        Dim strquery1 As String = ""
        Dim dt As DataTable
        Dim flag As String = ""

        Dim voIDValue As String
        ' A Nothing id becomes an empty string, so Trim is never called on Nothing.
        If vOid IsNot Nothing Then
            voIDValue = vOid.Trim()
        Else
            voIDValue = ""
        End If

        strquery1 = BOVAR.getECSMandate(mf.AppLevel, 10, "", voIDValue, mf.ClientID)

        dt = objData.GetQueryDetails(strquery1, mf.ConnectionString, mf.ProviderName, mf.SchemaNames(0), flag, mf.ClientID)
        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                grConECSMandate.DataSource = dt
                ' Columns 0 to 6 are shown at width 120 with VisibleIndex i+1, so column 0 sits in
                ' position 1; columns 7 and up are hidden.
                For i = 0 To grvwECSMandate.Columns.Count - 1
                    If i <= 6 Then
                        grvwECSMandate.Columns(i).Visible = True
                        grvwECSMandate.Columns(i).Width = 120
                        grvwECSMandate.Columns(i).VisibleIndex = i + 1
                    Else
                        grvwECSMandate.Columns(i).Visible = False
                    End If
                Next
                mf.SetGridCaption(grvwECSMandate)
                ' The filter hides rows whose VoucherNo is null or blank. RowCount below counts
                ' only the rows that pass this filter.
                Dim strfilter As String = "(isnull(VoucherNo,'') != '')"
                mf.SetGridFilter(grvwECSMandate, strfilter)
                If grvwECSMandate.Columns.Count > 0 Then
                    ' With one visible row, the count summary is set only if column 1 is
                    ' non-blank; with two or more rows it is always set; with none it is not set.
                    If (grvwECSMandate.RowCount) = 1 Then
                        If (grvwECSMandate.GetRowCellValue(0, grvwECSMandate.Columns(1))).ToString.Trim <> "" Then
                            grvwECSMandate.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, " Count= {0}")
                        End If
                    ElseIf (grvwECSMandate.RowCount) > 1 Then
                        grvwECSMandate.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, " Count= {0}")
                    End If
                End If
                Me.BringToFront()
                mf.SetGridLayout()
                ' AID and DetailID are replaced only by non-blank values, so values set earlier by
                ' getECSMandateDetails survive blanks.
                If dt.Rows(0)(cbh).ToString.Trim <> "" Then
                    AID = dt.Rows(0)(cbh).ToString.Trim
                End If
                If dt.Rows(0)(colDetailID).ToString.Trim <> "" Then
                    DetailID = dt.Rows(0)(colDetailID).ToString.Trim
                End If
                ' A non-blank cjl marks the mandate verified and locks the box; blank unlocks it
                ' for the user.
                If dt.Rows(0)(cjl).ToString.Trim <> "" Then
                    Chkverify.Checked = True
                    Chkverify.Enabled = False
                Else
                    Chkverify.Checked = False
                    Chkverify.Enabled = True
                End If
            Else

            End If
            ' This runs even when the query returned no rows, using whatever Chkverify state was
            ' left. The menu item named cbe is disabled while the verify box is checked.
            If frmLevel = cbe Then
                For i As Integer = 0 To BRMainMenu.Items.Count - 1
                    Select Case BRMainMenu.Items(i).Name
                        Case cbe
                            If Chkverify.Checked = True Then
                                BRMainMenu.Items(i).Enabled = False
                            Else
                                BRMainMenu.Items(i).Enabled = 1
                            End If
                    End Select
                Next
            End If
        End If
        dt = Nothing
    End Sub

#End Region

#Region "popup menu"

    ''' <summary>
    ''' Raises exactly one event per recognised item Name; unmatched names do nothing. Exceptions
    ''' from the event handlers are shown through mf.ShowError.
    ''' </summary>
    Private Sub popupMenuDetails(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case cak
                    RaiseEvent NewEntry()
                Case [cae]
                    RaiseEvent SaveEntry()
                Case c0k
                    RaiseEvent ViewEntry()
                Case itmEdit
                    RaiseEvent EditEntry()
                Case itmDelete
                    RaiseEvent DeleteEntry()
                Case cj
                    RaiseEvent VerifyEntry()
                Case itmUndo
                    RaiseEvent UndoEntry()
                Case cq
                    RaiseEvent RefreshEntry()
                Case cbe
                    RaiseEvent AuthoriseEntry()
            End Select
        Catch ex As Exception
            mf.ShowError(ex, Me)
        End Try
    End Sub

#End Region

#Region "Clear"

    ''' <summary>
    ''' Empties the entry mode, clears and locks the controls, and enables every menu item except
    ''' itmEdit. It then reloads the mandate through getECSMandateDetails.
    ''' </summary>
    Private Sub Clear()
        Try
            strEntryMode = ""
            objCommon.LD_ClearControls(Me)
            objCommon.LD_EnableChange(Me, False)
            For i As Integer = 0 To BRMainMenu.Items.Count - 1
                If BRMainMenu.Items(i).Name = itmEdit Then
                    BRMainMenu.Items(i).Enabled = False
                Else
                    BRMainMenu.Items(i).Enabled = True
                End If
            Next
            ' dt here is the form-level table. If it has rows, the mandate is reloaded for
            ' Leboid.Text; otherwise it is reloaded with an empty id.
            If dt.Rows.Count > 0 Then
                getECSMandateDetails(Leboid.Text, mf.UserId)
            Else
                getECSMandateDetails("", "")
            End If
            ' The reload above has already read Cmbdptype.Text, so emptying the choices and
            ' disabling the combo afterwards does not affect that load.
            Cmbdptype.Properties.Items.Clear()
            Cmbdptype.Enabled = False
        Catch ex As Exception
            mf.ShowError(ex, Me)
        End Try
    End Sub

#End Region

#Region "Cmbdptype_Validating"

    Private Sub Cmbdptype_Validating(sender As System.Object, e As System.EventArgs) Handles Cmbdptype.Validating
        Try
            ' While txtvalidationparam is true, validation is skipped entirely and Leboid's state
            ' is left unchanged.
            If txtvalidationparam Then
                Exit Sub
            End If
            Leboid.Enabled = True
            ' OtherBankDpType limits Leboid to 8 characters; any other text, blank included,
            ' allows 16.
            If Cmbdptype.Text = OtherBankDpType Then
                Leboid.Properties.MaxLength = 8
            Else
                Leboid.Properties.MaxLength = 16
            End If
            If Cmbdptype.Text <> "" Then
            End If
        Catch ex As Exception
            mf.ShowError(ex, Me)
        End Try
    End Sub

#End Region

End Class
