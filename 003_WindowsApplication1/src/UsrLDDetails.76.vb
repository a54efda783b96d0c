' Event handlers for a details user control that push what is entered here into
' FrmACMasterEntryCorp and its child controls, and that open frmCommonSearch when F2 is pressed.
' The search handlers hand their settings to the dialog through shared globals (gcSearchType,
' gcSearchText, gcFirmCode). They read its answer from pcSearchRetString, a "~"-separated string
' with the name at index 0 and the code at index 1. The Validating and Validated handlers copy
' status, authorisation type or risk profile into grid rows on other controls, but only under set
' parameter and account-type conditions. Option Compare Text makes every "=" and "<>" string
' comparison here case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Writes the trimmed status text into the "status" column of the last row (index RowCount - 1,
    ''' so row 2 of a 3-row grid) of grvwcdd and of grvwcddother. This happens only for the
    ''' corporate LD type, only where that grid's saved flag is True, and only when gnAccountType is
    ''' 1, 3 or 5.
    ''' </summary>
    Private Sub leldatuthoclientstatus_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leldatuthoclientstatus.Validating
        If gaParameters(16) = UIConstants.ACTypeLDCorporate Then
            If FrmACMasterEntryCorp.mlSpecDetailsSaved = True Then
                If gnAccountType = 1 Or gnAccountType = 3 Or gnAccountType = 5 Then
                    FrmACMasterEntryCorp.loUsrSpecDetails.grvwcdd.SetRowCellValue((FrmACMasterEntryCorp.loUsrSpecDetails.grvwcdd.RowCount - 1), "status", leldatuthoclientstatus.Text.Trim())
                End If
            End If

            If FrmACMasterEntryCorp.mlSpecOtherDetailsSaved = True Then
                If gnAccountType = 1 Or gnAccountType = 3 Or gnAccountType = 5 Then
                    FrmACMasterEntryCorp.loUsrSpecDetails.grvwcddother.SetRowCellValue((FrmACMasterEntryCorp.loUsrSpecDetails.grvwcddother.RowCount - 1), "status", leldatuthoclientstatus.Text.Trim())
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all three reference-code boxes, and sender.Name decides which code/name
    ''' pair gets filled.
    ''' </summary>
    Private Sub ctxtldreferencecode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtldreferencecode2.KeyDown, ctxtldreferencecode3.KeyDown, ctxtldreferencecode1.KeyDown
        Dim lofrmcommonsearch As New frmCommonSearch
        Try
            ' Exit Sub inside the Try still runs the Finally block, so the search form is disposed
            ' on this early return as well.
            If FrmACMasterEntryCorp.mcSponsorId = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                ' The search settings travel through globals rather than arguments. gcSearchType
                ' is cleared right after the dialog closes so that a later search does not inherit
                ' it.
                gcSearchType = "REFERENCESEARCH"
                ' sender is typed Object, so .Text and .Name are late-bound, and UCase sends the
                ' typed text as upper case.
                gcSearchText = UCase(sender.Text)
                gcFirmCode = leldfirmname.EditValue.Trim()
                lofrmcommonsearch.ShowDialog(Me)
                gcSearchType = ""
                If lofrmcommonsearch.pcSearchRetString <> "" Then
                    ' For a return such as "ABC LTD~R001", words(0) = "ABC LTD" goes to the name
                    ' box and words(1) = "R001" goes to the code box. An empty return leaves every
                    ' box unchanged.
                    Dim words As String() = Split(lofrmcommonsearch.pcSearchRetString, "~")

                    If sender.Name = ctxtldreferencecode1.Name Then
                        ctxtldreferencecode1.Text = words(1).ToString()
                        ' PadRight(24) adds trailing spaces up to 24 characters and leaves longer
                        ' names untouched.
                        ctxtldreferencename1.Text = words(0).ToString().PadRight(24)
                    ElseIf sender.Name = ctxtldreferencecode2.Name Then
                        ctxtldreferencecode2.Text = words(1).ToString()
                        ctxtldreferencename2.Text = words(0).ToString().PadRight(24)
                    ElseIf sender.Name = ctxtldreferencecode3.Name Then
                        ctxtldreferencecode3.Text = words(1).ToString()
                        ctxtldreferencename3.Text = words(0).ToString().PadRight(24)
                    End If
                End If
            End If
        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        Finally
            lofrmcommonsearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The branch on sender's name fills either the multi-firm DP id box, with mcdpfirmcode as the
    ''' firm code, or this control's DP id box and depository label, with leldfirmname's value as
    ''' the firm code. In both cases the form needs a sponsor id first.
    ''' </summary>
    Private Sub ctxtdpid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ctxtdpid.KeyDown
        Dim lofrmcommonsearch As New frmCommonSearch
        Try
            If FrmACMasterEntryCorp.mcSponsorId = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                gcSearchType = "CDSLDPSEARCH"
                ' Option Compare Text makes this name match case-insensitive.
                If sender.Name = FrmACMasterEntryCorp.loUsrMultiFirm.ctxtMFDPID.Name Then
                    gcFirmCode = FrmACMasterEntryCorp.mcdpfirmcode
                Else
                    gcFirmCode = leldfirmname.EditValue.ToString()
                End If
                lofrmcommonsearch.ShowDialog(Me)
                gcSearchType = ""
                If lofrmcommonsearch.pcSearchRetString <> "" Then
                    Dim words As String() = Split(lofrmcommonsearch.pcSearchRetString, "~")

                    If sender.Name = FrmACMasterEntryCorp.loUsrMultiFirm.ctxtMFDPID.Name Then
                        FrmACMasterEntryCorp.loUsrMultiFirm.ctxtMFDPID.Text = words(1).ToString()
                        FrmACMasterEntryCorp.loUsrMultiFirm.lblmfdpname.Visible = True
                        ' The multi-firm label is made visible and moved to the fixed point (700,
                        ' 18) before it gets the name. PadLeft(26) adds leading spaces so that
                        ' names shorter than 26 characters end flush right.
                        FrmACMasterEntryCorp.loUsrMultiFirm.lblmfdpname.Location = New Point(700, 18)
                        FrmACMasterEntryCorp.loUsrMultiFirm.lblmfdpname.Text = words(0).ToString().PadLeft(26)
                    Else
                        ctxtdpid.Text = words(1).ToString()
                        lblldDepositoryname.Text = words(0).ToString().PadLeft(26)
                    End If

                End If
            End If
        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        Finally
            lofrmcommonsearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the lookup only on the first handle creation, when it has no DataSource yet, so a
    ''' recreated handle does not add the column a second time.
    ''' </summary>
    Private Sub leldauthorizationtype_HandleCreated(sender As Object, e As System.EventArgs) Handles leldauthorizationtype.HandleCreated
        Dim lsquery As String = String.Empty
        Dim loerr As String = String.Empty

        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    lsquery = " select instrumentname,instrumentcode from masdeliveryinstruments where cdslpaymenttype ='N' "

                    ' When gbIsEncrypted is 1, a random suffix (gcRandomStringUQ plus Rnd(), a
                    ' Single in [0, 1)) is appended and the plain query is logged. The query is
                    ' then encrypted with the class's full type name. The same flag goes to
                    ' fnPopulateSelectableCombo with it.
                    If gbIsEncrypted = 1 Then
                        gbRandom = Rnd()
                        lsquery = lsquery & gcRandomStringUQ & gbRandom
                        Logger.WriteLog(LogCategory.Information, "leldauthorizationtype_HandleCreated " & lsquery)
                        lsquery = CommonCryptoEngine.EncryptSql(lsquery, Me.GetType().FullName)
                    End If

                    .Properties.DataSource = fnPopulateSelectableCombo(lsquery, pcDpConnectionString, gcDbProvider, gaDbSchemas(0), loerr, gbIsEncrypted).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("authorisationtype", 10, "Authorisation Type"))
                    .Properties.ValueMember = "authorisationtype"
                    .Properties.DisplayMember = "authorisationtype"
                    .Properties.ImmediatePopup = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
                ' A blank lookup gets EditValue set to String.Empty, so the Validated handler's
                ' EditValue.ToString() sees an empty string here and not Nothing.
                If leldauthorizationtype.Text = "" Then
                    leldauthorizationtype.EditValue = String.Empty
                    leldauthorizationtype.Text = String.Empty
                End If
            End With
        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the trimmed authorisation type into every multi-firm other-details row whose
    ''' relationshipname is not blank. This needs gaParameters(16) to differ from "112", the account
    ''' type to be one of the four NRI types, and the grid to be bound with at least one row.
    ''' Example: with 3 rows where row 1 has a blank relationship, rows 0 and 2 are updated.
    ''' </summary>
    Private Sub leldauthorizationtype_Validated(sender As Object, e As System.EventArgs) Handles leldauthorizationtype.Validated
        Try
            If gaParameters(16) <> "112" Then
                If FrmACMasterEntryCorp.leAcType.Text.Trim() = AccountTypeLDNRI Or FrmACMasterEntryCorp.leAcType.Text.Trim() = AccountTypeLDNRINR Or FrmACMasterEntryCorp.leAcType.Text.Trim() = AccountTypeLDNRINRO Or FrmACMasterEntryCorp.leAcType.Text.Trim() = AccountTypeLDNRIRPT Then
                    If FrmACMasterEntryCorp.loUsrMultiFirm.grconmfotherdet.DataSource IsNot Nothing Then
                        If FrmACMasterEntryCorp.loUsrMultiFirm.grvwmfotherdet.RowCount > 0 Then
                            Dim lnrowcount As Integer = FrmACMasterEntryCorp.loUsrMultiFirm.grvwmfotherdet.RowCount - 1
                            ' lnrowcount is the last row index, so the loop visits each row once,
                            ' 0 through RowCount - 1.
                            For lnRow As Integer = 0 To lnrowcount
                                If FrmACMasterEntryCorp.loUsrMultiFirm.grvwmfotherdet.GetRowCellValue(lnRow, "relationshipname").ToString().Trim() <> "" Then
                                    FrmACMasterEntryCorp.loUsrMultiFirm.grvwmfotherdet.SetRowCellValue(lnRow, "authorisationtype", leldauthorizationtype.EditValue.ToString().Trim())
                                End If
                            Next
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same conditions and row filter as the authorisation-type handler, but it writes to the
    ''' "risktype" column. EditValue is stored as it stands, untrimmed and not converted to a
    ''' string.
    ''' </summary>
    Private Sub leldclientriskprofile_Validated(sender As Object, e As System.EventArgs) Handles leldclientriskprofile.Validated
        Try
            If gaParameters(16) <> "112" Then
                If FrmACMasterEntryCorp.leAcType.Text.Trim() = AccountTypeLDNRI Or FrmACMasterEntryCorp.leAcType.Text.Trim() = AccountTypeLDNRINR Or FrmACMasterEntryCorp.leAcType.Text.Trim() = AccountTypeLDNRINRO Or FrmACMasterEntryCorp.leAcType.Text.Trim() = AccountTypeLDNRIRPT Then
                    If FrmACMasterEntryCorp.loUsrMultiFirm.grconmfotherdet.DataSource IsNot Nothing Then
                        If FrmACMasterEntryCorp.loUsrMultiFirm.grvwmfotherdet.RowCount > 0 Then
                            Dim lnrowcount As Integer = FrmACMasterEntryCorp.loUsrMultiFirm.grvwmfotherdet.RowCount - 1
                            For lnRow As Integer = 0 To lnrowcount
                                ' A row is skipped, not cleared, when its relationshipname trims
                                ' to an empty string.
                                If FrmACMasterEntryCorp.loUsrMultiFirm.grvwmfotherdet.GetRowCellValue(lnRow, "relationshipname").ToString().Trim() <> "" Then
                                    FrmACMasterEntryCorp.loUsrMultiFirm.grvwmfotherdet.SetRowCellValue(lnRow, "risktype", leldclientriskprofile.EditValue)
                                End If
                            Next
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

End Class
