' Saves a power-of-attorney master record by sending it for authorization, and lets the user look
' up an existing record. On save, three grids are written to tilde- or pipe-delimited text files
' under the temp path, all with one timestamp suffix. After a Yes/No/Cancel prompt, the file names
' and form fields go as "~name~value" entries to a stored-procedure call whose reply starts with a
' two-character status. The Yes and Cancel branches reload the display through LD_POAcm_FillDet,
' LD_UinqRefFormat and LD_Display. pnMode holds the form's state between calls, and Option Compare
' Text makes the string comparisons here case-insensitive.
Option Compare Text
Imports System.IO
Partial Public Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private mP_ToolBar As LDToolBar
    ''' <summary>
    ''' Rows used by the Cancel branch, where the first row's item 0 is the depository and item 1
    ''' the unique reference.
    ''' </summary>
    Dim dtFetchData As DataTable
    Private mP_ComFun As LDcommonFunctions
    ''' <summary>
    ''' Sent to the procedure as ~pnMode~, set to "V" after a successful save and "C" after Cancel.
    ''' </summary>
    Dim pnMode As String

    Private Sub btnMLSave_Click() Handles Me.SaveClick
        Dim flnamep As String
        Dim flnameacms As String
        Dim flnameasign As String
        Dim cdt As String
        Dim pAuthName As String
        Dim lcRow As String
        Dim flcPOACMD As String
        Dim pBOAUTHTYPE As String
        Try
            pAuthName = ""
            flnameacms = ""
            flnameasign = ""
            lcRow = ""
            pBOAUTHTYPE = "N"
            ' A single suffix shared by all three file names, so the files from one save can be
            ' matched to each other.
            cdt = Format(Now, "dd-MMM-yyyy_hhmmss") + ".txt"
            flnamep = ""
            ' The email is checked only when it is not blank, and an invalid one aborts before the
            ' wait form opens or any file is written.
            If ctxtEmailID.Text.Trim <> "" Then
                If mP_ComFun.LD_EmailCheck(ctxtEmailID.Text, False) = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Email ID   ", "  " + Me.Text, MessageBoxButtons.OK)
                    ctxtEmailID.Focus()
                    Exit Sub
                End If

            End If

            ' The Finally block closes this wait form on every exit, including the early Exit Sub
            ' paths after the prompt.
            WaitForm.Instance("Saving...", Me) = True


            ' The parts are joined with single spaces, so an empty middle name gives two spaces,
            ' e.g. "A", "", "B" becomes "A  B".
            pAuthName = ctxtFirstName.Text + " " + ctxtMiddleName.Text + " " + ctxtLastName.Text

            flnameacms = "POAAS_" + cdt
            flnameasign = "POANS_" + cdt

            ' Each file is opened in overwrite mode (append False) and written with the system
            ' default encoding.
            Dim stwpa As StreamWriter = New StreamWriter(LDFuncLib.PhyTempPath + "\" + flnameacms, False, System.Text.Encoding.Default)
            Dim stwHPA As StreamWriter = New StreamWriter(LDFuncLib.PhyTempPath + "\" + flnameasign, False, System.Text.Encoding.Default)

            'Transfer data to Authorised Signatures
            For i As Integer = 0 To grVwAuthSign.RowCount - 1
                lcRow = ""
                For j As Integer = 0 To grVwAuthSign.Columns.Count - 1
                    ' Each cell is trimmed and has any "~" removed, so the tilde stays an
                    ' unambiguous separator, and every field ends with one, e.g. cells "X " and
                    ' "a~b" give "X~ab~".
                    lcRow = lcRow + grVwAuthSign.GetRowCellValue(i, grVwAuthSign.Columns(j).FieldName).ToString.Trim.Replace("~", "") + "~"
                Next
                stwpa.WriteLine(lcRow)
                lcRow = ""
            Next
            ' A "$$$" line ends the data, after zero or more rows.
            stwpa.WriteLine("$$$")
            stwpa.Close()

            'Transfer data to no of authorized signatures
            lcRow = ""
            For i As Integer = 0 To grVWNumofSignatures.RowCount - 1
                lcRow = ""
                For j As Integer = 0 To grVWNumofSignatures.Columns.Count - 1
                    lcRow = lcRow + grVWNumofSignatures.GetRowCellValue(i, grVWNumofSignatures.Columns(j).FieldName).ToString.Trim.Replace("~", "") + "~"
                Next
                stwHPA.WriteLine(lcRow)
                lcRow = ""
            Next
            stwHPA.WriteLine("$$$")
            stwHPA.Close()

            ' Commits any cell still being edited, so GetRowCellValue below reads the new value
            ' rather than the old one.
            GrVwPOACMdetails.CloseEditor()

            flcPOACMD = "POACM_" + cdt
            Dim stwFCMpa As StreamWriter = New StreamWriter(LDFuncLib.PhyTempPath + "\" + flcPOACMD, False, System.Text.Encoding.Default)

            lcRow = ""
            Dim dtTempGridDate As DevExpress.XtraGrid.Views.Grid.GridView = GrVwPOACMdetails
            For i As Integer = 0 To GrVwPOACMdetails.RowCount - 1
                lcRow = ""
                ' Five columns in fixed order, each followed by "|", and this file ends with "###"
                ' instead of "$$$".
                lcRow &= GrVwPOACMdetails.GetRowCellValue(i, "POACMDID") & "|"
                lcRow &= GrVwPOACMdetails.GetRowCellValue(i, "POACMSLID") & "|"
                lcRow = lcRow + GrVwPOACMdetails.GetRowCellValue(i, "COMPNAME").ToString.Trim + "|"
                lcRow = lcRow + GrVwPOACMdetails.GetRowCellValue(i, "POACMGROUP").ToString.Trim + "|"
                lcRow &= GrVwPOACMdetails.GetRowCellValue(i, "POACMTYPE") & "|"

                stwFCMpa.WriteLine(lcRow)
            Next
            stwFCMpa.WriteLine("###")
            stwFCMpa.Close()
            dtTempGridDate = Nothing

            Dim pnOption As String
            ' The DialogResult is kept as a string and compared with the vbYes, vbNo and vbCancel
            ' constants, which share its numeric values.
            pnOption = DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure want to proceed with Authorizer login details ?", "  " + Me.Text, MessageBoxButtons.YesNoCancel)

            If pnOption = vbYes Then
                ' A missing file ends the save without a message, and the Finally still closes the
                ' wait form.
                If LDFuncLib.LD_FileExists(LDFuncLib.PhyTempPath, flnameacms) = False Then Exit Sub
                If LDFuncLib.LD_FileExists(LDFuncLib.PhyTempPath, flnameasign) = False Then Exit Sub
                If LDFuncLib.LD_FileExists(LDFuncLib.PhyTempPath, flcPOACMD) = False Then Exit Sub
                Dim hshParam As ArrayList = New ArrayList
                With hshParam
                    .Add("~pnFormName~frmMasterPOA")
                    .Add("~pnMode~" + pnMode)
                    .Add("~pnDP~" + leDP.Text)
                    .Add("~pnPOAREF~" + ctxtUniqueRef.Text)
                    .Add("~pnMasterID~" + ctxtMasterPOAID.Text)
                    .Add("~pnStatus~" & leStatus.EditValue)
                    .Add("~pnSubStatus~" & leSubStatus.EditValue)
                    .Add("~pnCW~" & IIf(chkConfWaived.CheckState = CheckState.Checked, "Y", "N"))
                    .Add("~pnToStatement~" & leStatement.EditValue)
                    .Add("~pnPAN~" + ctxtPANNumber.Text)
                    ' A blank signature count is sent as 0.
                    .Add("~pnNSign~" & IIf(ntxtNoofSignatures.Text.Trim = "", 0, ntxtNoofSignatures.Text))
                    .Add("~pnFullName~" + pAuthName)
                    .Add("~pnAdd1~" + ctxtAddress1.Text)
                    .Add("~pnAdd2~" + ctxtAddress2.Text)
                    .Add("~pnAdd3~" + ctxtAddress3.Text)
                    .Add("~pnCity~" + ctxtCity.Text)
                    .Add("~pnState~" + Convert.ToString(leStatename.EditValue).Trim)
                    .Add("~pnCountry~" + ctxtCountry.Text)
                    .Add("~pnPinNo~" + ctxtPinCode.Text)
                    .Add("~pnTelephone~" + ctxtTeleNumber.Text)
                    .Add("~pnFaxNo~" + ctxtFaxNumber.Text)
                    .Add("~pnEmailID~" + ctxtEmailID.Text)
                    .Add("~pnTitle~" + leTitle.Text)
                    .Add("~pnSuffix~" + ctxtSuffix.Text)
                    .Add("~pnMName~" + ctxtMiddleName.Text)
                    .Add("~pnLName~" + ctxtLastName.Text)
                    .Add("~pnOccup~" & leOccupation.EditValue)
                    .Add("~pnPanExemp~" + ctxtPANExemption.Text)
                    .Add("~pnTaxFlag~" & 1)
                    .Add("~pnauthid~")
                    .Add("~pnASFile~" + flnameacms)
                    .Add("~pnpCurDate~" + LDFuncLib.pcCurDate)
                    .Add("~pnBOAuthType~" + pBOAUTHTYPE)
                    .Add("~pnNSFile~" + flnameasign)
                    ' The first character of the combo text is sent, e.g. "1 ..." sends "1", and a
                    ' blank combo sends "2".
                    If cmbPOATypeFlag.Text.Trim = "" Then
                        .Add("~pcSLID~2")
                    Else
                        .Add("~pcSLID~" + cmbPOATypeFlag.Text.Substring(0, 1))
                    End If
                    If cmbMappingFlag.Text.Trim = "" Then
                        .Add("~pcFLMFLAG~" & 0)
                    Else
                        ' Val of the first character gives 0 when it is not a digit, the same
                        ' value a blank combo sends.
                        .Add("~pcFLMFLAG~" & Val(cmbMappingFlag.Text.Substring(0, 1)))
                    End If
                    .Add("~pcPOACMD~" + flcPOACMD)
                End With
                'Send Request For Authorizer
                Dim lcMsgStr As String = LD_POA_Prc_Generic("PKG_POA.PRC_MASTERPOA_AUTH", hshParam, LDFuncLib.pcUserName, LDFuncLib.ncNetConnect, LDFuncLib.ConnObj(0), 1)

                ' Closed here, before the message box, so the wait form does not stay up over the
                ' result.
                WaitForm.Instance("Close", Nothing) = False

                If lcMsgStr.Substring(0, 2) <> "00" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcMsgStr.Substring(2), "  " + Me.Text, MessageBoxButtons.OK)
                    ' On failure the form keeps its edits and pnMode, so the user can correct the
                    ' record and save again.
                    Exit Sub
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcMsgStr.Substring(2), "  " + Me.Text, MessageBoxButtons.OK)
                End If
                hshParam.Clear()

                ' After success the record is reloaded by its unique reference, the toolbar moves
                ' to its Edit state, the controls are locked and the mode becomes view.
                LD_POAcm_FillDet()
                Call LD_UinqRefFormat(ctxtUniqueRef.Text)
                Call LD_Display(leDP.Text, ctxtUniqueRef.Text)
                mP_ToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
                mP_ComFun.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
                pnMode = "V"
            ElseIf pnOption = vbNo Then
                ' No leaves the controls editable, and the temp files already written stay in
                ' place.
                mP_ComFun.LD_EnableChange(Me, True)
            ElseIf pnOption = vbCancel Then
                ' Cancel drops the edits, locks the controls and enables every menu item except
                ' the one captioned "Edit".
                pnMode = "C"
                mP_ComFun.LD_EnableChange(Me, False)
                For Each mnuDet As Object In brMainMenu.Items
                    If mnuDet.caption = "Edit" Then
                        mnuDet.enabled = False
                    Else
                        mnuDet.enabled = True
                    End If
                Next
                LD_POAcm_FillDet()
                ' Shows the first fetched record again, but only when there is one.
                If dtFetchData.Rows.Count > 0 Then
                    Call LD_UinqRefFormat(dtFetchData.Rows(0).Item(1).ToString)
                    Call LD_Display(dtFetchData.Rows(0).Item(0), dtFetchData.Rows(0).Item(1).ToString)
                End If
                DNFillDisplay.Enabled = True
            End If
        Catch ex As Exception
            Call LDFuncLib.ShowError(ex, Me)
        Finally
            WaitForm.Instance("Close", Nothing) = False
        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared search dialog modally, then splits its "#"-separated return value, where
    ''' s(1) is the unique reference and pnNetPosition is the navigator row.
    ''' </summary>
    Private Sub DevBtnSearch_Click() Handles Me.SearchClick
        Try
            Dim frm As New frmCommonSearch
            Dim result As DialogResult

            ' Set before ShowDialog so the value is in place while the search form runs.
            LDFuncLib.pcSearchFormName = "frmMasterPOA"
            result = frm.ShowDialog(Me)
            Dim s() As String = Split(frm.pcSearchRetString, "#")

            ' An empty return string splits into one empty element, which equals Nothing in VB, so
            ' a search that returns nothing exits here.
            If s(0) = Nothing Then Exit Sub
            Call LD_UinqRefFormat(s(1))
            DNFillDisplay.Position = frm.pnNetPosition

        Catch ex As Exception
            Call LDFuncLib.ShowError(ex, Me)
        End Try
    End Sub
End Class
