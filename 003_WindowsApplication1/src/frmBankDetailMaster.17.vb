' Validates the bank fields of the bank detail form as the user leaves each text box, copying the
' typed values into row 0 of the local bank grid (grVwldbankdetails) or the MF bank grid
' (grvwMFBankDetails). Each handler does nothing further when mcLdCode is empty. When mcmultifirm
' is "FALSE", the local handlers also copy their values onto the MF controls and grid. The MICR
' handler also derives the IFSC, account type code, product and default-mode flag, and can copy
' the data into the CDSL/NSDL fields; the MF account number handler rejects duplicates through a
' query built by ApFunctions. Option Compare Text makes all string comparisons here
' case-insensitive, including the bank names and Select Case labels.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlClient
Imports CCMService.Entity
Imports CCMService.Authentication
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Imports Renci.SshNet
Imports WindowsApplication1.clsMasterRepository
Imports WindowsApplication1.clsMasterEntry

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements WindowsApplication1.IMenuDetails


    ''' <summary>
    ''' Writes the local branch code into row 0 of the local grid only when both the bank name and
    ''' the branch code are filled, so an empty entry leaves the grids unchanged. In single-firm
    ''' mode it also copies the code to the MF branch box and the MF grid.
    ''' </summary>
    Private Sub ctxtldbrcode_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtldbrcode.Validating
        Try
            If mcLdCode = "" Then
                Exit Sub
            End If


            If leldBankName.Text <> "" Then
                If ctxtldbrcode.Text <> "" Then
                    grVwldbankdetails.SetRowCellValue(0, liBankBrcode, ctxtldbrcode.Text)
                    If mcmultifirm = "FALSE" Then
                        ' sender is the local branch box, read late-bound, so this is the same
                        ' text as ctxtldbrcode.Text.
                        ctxtMFbrcode.Text = sender.Text
                        grvwMFBankDetails.SetRowCellValue(0, liBankBrcode, ctxtMFbrcode.Text)
                    End If
                End If


            End If
        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub
    Private Sub ctxtldbankmicr_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtldbankmicr.Validating
        Dim ingcount As Int32 = 0
        ' The old IFSC is saved and the cell blanked before the mcLdCode check and outside the
        ' Try. So the cell is cleared even when the handler then exits, and an exception here does
        ' not reach ManageException.
        Dim lcPrevIFSC As String = Convert.ToString(grVwldbankdetails.GetRowCellValue(0, liBankIFSCCode))
        grVwldbankdetails.SetRowCellValue(0, liBankIFSCCode, "")
        If mcLdCode = "" Then
            Exit Sub
        End If
        Try

            ' For this company code the default-mode flag changes only when row 0 had an IFSC
            ' before this validation. An ICICI bank gives YES; otherwise a non-empty MICR gives NO
            ' and an empty one gives N.A. The text box and the grid cell are kept in step.
            If gaCompanyDetails(16) = "IN300118" Then
                If lcPrevIFSC.Trim <> "" Then
                    If leldBankName.EditValue.ToString.Trim = "ICICI BANK LTD" Then
                        leldbankdefaultmode.Text = "YES"
                        leldbankdefaultmode.EditValue = "YES"
                        grVwldbankdetails.SetRowCellValue(0, liBankDefModeFlag, "YES")
                    Else
                        If ctxtldbankmicr.Text <> "" Then
                            leldbankdefaultmode.Text = "NO"
                            leldbankdefaultmode.EditValue = "NO"
                            grVwldbankdetails.SetRowCellValue(0, liBankDefModeFlag, "NO")
                        Else
                            leldbankdefaultmode.Text = "N.A"
                            leldbankdefaultmode.EditValue = "N.A"
                            grVwldbankdetails.SetRowCellValue(0, liBankDefModeFlag, "N.A")
                        End If

                    End If
                End If
            End If
            ' This company code uses the same flag rule without needing a previous IFSC and
            ' accepts either spelling of the ICICI name; under the text compare, "icici bank ltd"
            ' matches too.
            If gaCompanyDetails(16) = "IN301022" Then
                If leldBankName.EditValue.ToString.Trim = "ICICI BANK LTD" Or leldBankName.EditValue.ToString.Trim = "ICICI BANK LIMITED" Then
                    leldbankdefaultmode.Text = "YES"
                    leldbankdefaultmode.EditValue = "YES"
                    grVwldbankdetails.SetRowCellValue(0, liBankDefModeFlag, "YES")
                Else
                    If ctxtldbankmicr.Text <> "" Then
                        leldbankdefaultmode.Text = "NO"
                        leldbankdefaultmode.EditValue = "NO"
                        grVwldbankdetails.SetRowCellValue(0, liBankDefModeFlag, "NO")
                    Else
                        leldbankdefaultmode.Text = "N.A"
                        leldbankdefaultmode.EditValue = "N.A"
                        grVwldbankdetails.SetRowCellValue(0, liBankDefModeFlag, "N.A")
                    End If
                End If
            End If
            If leldBankName.Text <> "" Then

                If ctxtldbankmicr.Text <> "" Then
                    CallExecute("SELECT IFSC_CODE FROM CDSL_BANK_MICR_MASTER", stringreaderresult, "IFSC_CODE")

                    grVwldbankdetails.OptionsBehavior.Editable = True
                    grVwldbankdetails.SetRowCellValue(0, localbankmicrno, ctxtldbankmicr.Text)
                    grVwldbankdetails.SetRowCellValue(0, liaccountcode, leldbankactype.Text)
                    ' Because the IFSC cell was blanked on entry, the IFSC is filled again here on
                    ' each MICR validation. It comes from stringreaderfind when that is non-empty,
                    ' otherwise from getIFSCCode for the typed MICR.
                    If grVwldbankdetails.GetRowCellValue(0, liBankIFSCCode).ToString.Trim = "" Or grVwldbankdetails.GetRowCellValue(0, liBankIFSCCode).ToString.Trim Is Nothing Then
                        If stringreaderfind = "" Then
                            grVwldbankdetails.SetRowCellValue(0, liBankIFSCCode, getIFSCCode(ctxtldbankmicr.Text))
                        Else
                            grVwldbankdetails.SetRowCellValue(0, liBankIFSCCode, stringreaderfind)
                        End If
                    End If

                    ' Maps the account type text to its numeric code; for example "Current" gives
                    ' 2 under the text compare. Any other text leaves mnBankAccountType at
                    ' whatever value it last held, and that value is still written to the grid.
                    Select Case leldbankactype.Text
                        Case "SAVINGS"
                            mnBankAccountType = 1
                        Case "CURRENT"
                            mnBankAccountType = 2
                        Case "OTHERS"
                            mnBankAccountType = 3
                        Case "CC/OD"
                            mnBankAccountType = 4
                    End Select

                    grVwldbankdetails.SetRowCellValue(0, liBankType, mnBankAccountType)
                    ' Product code 0 with abbreviation "NEFT" is the fixed default for every MICR
                    ' entry, matching the product lookup set further down.
                    grVwldbankdetails.SetRowCellValue(0, liProdcd, 0)
                    grVwldbankdetails.SetRowCellValue(0, lidescabb, "NEFT")

                    ' A blank transfer-track bank id becomes "N.A", so a blank MF row below takes
                    ' "N.A" from this row rather than an empty value.
                    If grVwldbankdetails.GetRowCellValue(0, litransferetrackbankid).ToString.Trim = "" Then
                        grVwldbankdetails.SetRowCellValue(0, litransferetrackbankid, "N.A")
                    End If
                    ' Answering Yes copies the MICR, IFSC and account number into the depository
                    ' fields chosen by ConstIntLdCode. Code 3 fills the cdsl fields, 5 fills the
                    ' nsdl fields and the nsdl bank name, and 7 fills both sets; any other code
                    ' copies nothing. The IFSC copied is stringreaderfind rather than the grid
                    ' cell, so a getIFSCCode result is not carried over.
                    If XtraMessageBox.Show("Do you want to update same data in CDSL/NSDL Master ?", "CDSL / NSDL Details", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        If ConstIntLdCode = 3 Then
                            ctxtcdslBankMICR.Text = ctxtldbankmicr.Text
                            ctxtcdslIFSC.Text = stringreaderfind
                            ' The cdsl bank label takes stringreaderupiacno, not the selected bank
                            ' name.
                            lblcdslBankName.Text = stringreaderupiacno
                        ElseIf ConstIntLdCode = 5 Then
                            ctxtnsdlMICRNo.Text = ctxtldbankmicr.Text
                            ctxtnsdlIFSCCode.Text = stringreaderfind
                        ElseIf ConstIntLdCode = 7 Then
                            ctxtcdslBankMICR.Text = ctxtldbankmicr.Text
                            ctxtnsdlMICRNo.Text = ctxtldbankmicr.Text
                            ctxtcdslIFSC.Text = stringreaderfind
                            ctxtnsdlIFSCCode.Text = stringreaderfind
                            lblcdslBankName.Text = stringreaderupiacno
                        End If

                        If ConstIntLdCode = 3 Then
                            ctxtcdslacno.Text = ctxtldbankacno.Text
                        ElseIf ConstIntLdCode = 5 Then
                            ctxtnsdlBankName.Text = leldBankName.Text
                            ctxtnsdlacno.Text = ctxtldbankacno.Text
                        ElseIf ConstIntLdCode = 7 Then
                            ctxtnsdlBankName.Text = leldBankName.Text
                            ctxtcdslacno.Text = ctxtldbankacno.Text
                            ctxtnsdlacno.Text = ctxtldbankacno.Text
                        End If

                    End If
                    leldproddesc.EditValue = 0
                    leldproddesc.Text = "NEFT"

                    ' Only a single-firm setup with mnAssetmanagementflg set copies the local bank
                    ' into the MF box and row 0 of the MF grid. VB's And evaluates both
                    ' conditions.
                    If mcmultifirm = "FALSE" And mnAssetmanagementflg = True Then
                        ctxtMFbankmicr.Text = sender.Text

                        leMFproddesc.EditValue = 0
                        leMFproddesc.Text = "NEFT"

                        With grvwMFBankDetails


                            .SetRowCellValue(0, localbankname, leldBankName.Text)
                            .SetRowCellValue(0, localbankmicrno, ctxtldbankmicr.Text)
                            .SetRowCellValue(0, liProdcd, 0)
                            .SetRowCellValue(0, lidescabb, "NEFT")
                            ' The MF row keeps its own transfer-track id when it has one and takes
                            ' the local row's id only when blank.
                            If .GetRowCellValue(0, litransferetrackbankid).ToString.Trim = "" Then
                                .SetRowCellValue(0, litransferetrackbankid, grVwldbankdetails.GetRowCellValue(0, litransferetrackbankid).ToString)
                            End If
                            .SetRowCellValue(0, liBankPoaFlag, leldbankpoaflag.Text)
                            .SetRowCellValue(0, liaccountcode, leldbankactype.Text)
                            .SetRowCellValue(0, liBankType, mnBankAccountType)
                            .SetRowCellValue(0, liBankDefModeFlag, leldbankdefaultmode.Text)
                            ' Serial number 1 and unique number 0 are fixed for this copied row.
                            .SetRowCellValue(0, liBankSrNo, 1)
                            .SetRowCellValue(0, liBankuniqueNo, 0)
                        End With
                    End If

                End If
            End If
        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Needs both mcLdCode and an MF bank name. For a non-empty account number, it stores the
    ''' number in the MF grid and checks it against existing records, cancelling validation on a
    ''' duplicate.
    ''' </summary>
    Private Sub ctxtMFbankacno_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtMFbankacno.Validating

        Try
            Dim dtMFBank As New DataTable

            If mcLdCode = "" Then
                Exit Sub
            End If
            If leMFBankName.EditValue.ToString.Trim = "" Then
                Exit Sub
            End If
            If ctxtMFbankacno.Text <> "" Then
                ' This write must come before the query is built, because the account number
                ' passed to validateBankInPayreco is read back from this cell, along with the
                ' account type and bank name.
                grvwMFBankDetails.SetRowCellValue(0, liMFBankAcno, ctxtMFbankacno.Text)
                Dim bstrValidateQuery As String = ApFunctions.validateBankInPayreco(ConnFor_Payreco, 1, grvwMFBankDetails.GetRowCellValue(0, liMFBankAcctype).ToString.Trim, ctxtLdCode.Text.Trim, grvwMFBankDetails.GetRowCellValue(0, liMFBankname).ToString.Trim, grvwMFBankDetails.GetRowCellValue(0, liMFBankAcno).ToString.Trim, ConstLdCode)

                Dim objclsValidate As New clsValidate

                If leMFBankName.Text <> "" Then
                    If ctxtMFbankacno.Text = "" Then
                        Dim dres As DialogResult = XtraMessageBox.Show("Please Enter Bank Account No", "iCORE")
                        e.Cancel = True
                        ctxtMFbankacno.Focus()
                    Else
                        If checkDuplicateRecord("MFBANKMASTER", leMFBankName.Text.ToString.Trim, ctxtMFbankacno.Text.ToString.Trim) = True Then
                        End If
                    End If

                End If

                ' GetRecord runs the built query; any non-empty result means this bank and account
                ' already exist. Setting e.Cancel keeps focus in the box until the number changes.
                Dim bstrValue As String = objclsValidate.GetRecord(bstrValidateQuery, CInt(ConstLdCode))

                If bstrValue <> "" Then
                    Dim dres As DialogResult = XtraMessageBox.Show("Duplicate Record Found, Please Check", "iCORE" & Text)
                    e.Cancel = True
                    ctxtMFbankacno.Focus()
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the MF branch code to row 0 of the MF grid when both the MF bank name and the branch
    ''' code are filled. In single-firm mode sender is this same box, so the second write stores the
    ''' same value.
    ''' </summary>
    Private Sub ctxtMFbrcode_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ctxtMFbrcode.Validating
        Try
            If mcLdCode = "" Then
                Exit Sub
            End If
            If leMFBankName.Text <> "" Then
                If ctxtMFbrcode.Text <> "" Then
                    grvwMFBankDetails.SetRowCellValue(0, liBankBrcode, ctxtMFbrcode.Text)
                    If mcmultifirm = "FALSE" Then
                        ctxtMFbrcode.Text = sender.Text
                        grvwMFBankDetails.SetRowCellValue(0, liBankBrcode, ctxtMFbrcode.Text)
                    End If
                End If

            End If
        Catch ex As Exception
            ManageException(ex, Me)
        End Try
    End Sub
End Class
