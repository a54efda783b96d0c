' Runs when the MF bank MICR box is validated and fills row 0 of the primary bank grid
' (grVwldbankdetails) and the MF bank grid (grvwMFBankDetails) from the form's bank editors. For
' login codes "097" and "017" it first picks the primary default clearing mode from the bank name
' and MICR. When a primary bank name and MICR are both present, it fills the primary row, copies
' the MICR into the CDSL/NSDL boxes according to mnIFSC, and in multi-firm mode also fills the MF
' row. Without a primary bank name, only the MF row is filled. Option Compare Text makes every
' string comparison here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports ZENSATRO_DLL


Imports System.Data.OleDb
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports System.Security
Imports System.Text.Json


Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When this is empty the validation handler returns at once and nothing on the form changes.
    ''' </summary>
    Dim mcConbank As String
    ''' <summary>
    ''' Only 3, 5 and 7 have an effect: 3 copies the primary MICR to the CDSL box, 5 to the NSDL box
    ''' and 7 to both; any other value copies nothing.
    ''' </summary>
    Dim mnIFSC As Integer
    ''' <summary>
    ''' Passed to ReadSingleValue together with the IFSCCODE column name.
    ''' </summary>
    Dim msIFSC As String
    ''' <summary>
    ''' In multi-firm mode, True makes the MF row take its bank name, POA flag, account type and
    ''' clearing mode from the primary editors; False takes them from the MF editors.
    ''' </summary>
    Dim mbfrmaddnewbank As Boolean

    Private Sub ctxtMFbankmicr_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtMFbankmicr.Validating
        If Me.mcConbank = "" Then Exit Sub
        Try
            ' The clearing mode is set only when row 0 already has a non-blank account number. For
            ' example, with code "097" and the SBI bank name it becomes DR; with another bank and
            ' a non-empty primary MICR it becomes CR; otherwise it is NOT ENABLED.
            If cENDTABLEETfety.eLoginData(16) = "097" Then
                ' If the cell value is Nothing, ToString throws, so the handler goes straight to
                ' the Catch and ShowError.
                If grVwldbankdetails.GetRowCellValue(0, "ACCOUNTNUMBER").ToString.Trim <> "" Then
                    ' The mode is written to the editor's Text, to its EditValue and to the grid
                    ' cell so that all three show the same value.
                    If Me.leldBankName.EditValue.ToString.Trim = cENDTABLEETfety.eBankData(ENM_BANKDATA.pg_sbibank) Then
                        Me.leldbankdefaultmode.Text = "ELECTRONIC CLEARING SERVICE (DR)"
                        Me.leldbankdefaultmode.EditValue = "ELECTRONIC CLEARING SERVICE (DR)"
                        grVwldbankdetails.SetRowCellValue(0, "BANKCLEARINGMODE", "ELECTRONIC CLEARING SERVICE (DR)")
                    ElseIf Me.ctxtldbankmicr.Text <> "" Then
                        Me.leldbankdefaultmode.Text = "ELECTRONIC CLEARING SERVICE (CR)"
                        Me.leldbankdefaultmode.EditValue = "ELECTRONIC CLEARING SERVICE (CR)"
                        grVwldbankdetails.SetRowCellValue(0, "BANKCLEARINGMODE", "ELECTRONIC CLEARING SERVICE (CR)")
                    Else
                        Me.leldbankdefaultmode.Text = "NOT ENABLED"
                        Me.leldbankdefaultmode.EditValue = "NOT ENABLED"
                        grVwldbankdetails.SetRowCellValue(0, "BANKCLEARINGMODE", "NOT ENABLED")
                    End If
                End If
            End If
            ' This rule is the same as the "097" block, except that CITI BANK also gets DR.
            ' Because of Option Compare Text, "Citi Bank" matches as well.
            If cENDTABLEETfety.eLoginData(16) = "017" Then
                If grVwldbankdetails.GetRowCellValue(0, "ACCOUNTNUMBER").ToString.Trim <> "" Then
                    If Me.leldBankName.EditValue.ToString.Trim = cENDTABLEETfety.eBankData(ENM_BANKDATA.pg_sbibank) Or Me.leldBankName.EditValue.ToString.Trim = "CITI BANK" Then
                        Me.leldbankdefaultmode.Text = "ELECTRONIC CLEARING SERVICE (DR)"
                        Me.leldbankdefaultmode.EditValue = "ELECTRONIC CLEARING SERVICE (DR)"
                        grVwldbankdetails.SetRowCellValue(0, "BANKCLEARINGMODE", "ELECTRONIC CLEARING SERVICE (DR)")
                    ElseIf Me.ctxtldbankmicr.Text <> "" Then
                        Me.leldbankdefaultmode.Text = "ELECTRONIC CLEARING SERVICE (CR)"
                        Me.leldbankdefaultmode.EditValue = "ELECTRONIC CLEARING SERVICE (CR)"
                        grVwldbankdetails.SetRowCellValue(0, "BANKCLEARINGMODE", "ELECTRONIC CLEARING SERVICE (CR)")
                    Else
                        Me.leldbankdefaultmode.Text = "NOT ENABLED"
                        Me.leldbankdefaultmode.EditValue = "NOT ENABLED"
                        grVwldbankdetails.SetRowCellValue(0, "BANKCLEARINGMODE", "NOT ENABLED")
                    End If
                End If
            End If

            ' If a bank name is present but the primary MICR is empty, neither grid is touched
            ' past the clearing-mode step.
            If Me.leldBankName.Text <> "" Then
                If Me.ctxtldbankmicr.Text <> "" Then
                    ReadSingleValue("select BNAME,IFSCCODE from bankmaster", Me.msIFSC, "IFSCCODE")
                    grVwldbankdetails.OptionsBehavior.Editable = True
                    grVwldbankdetails.SetRowCellValue(0, "BMICRCODE", Me.ctxtldbankmicr.Text)
                    grVwldbankdetails.SetRowCellValue(0, "ACCOUNTTYPECOD", Me.leldbankactype.Text)
                    ' Only a blank account number is replaced, using FormatBankAccount on the MF
                    ' MICR text, so a number already entered stays when the field is validated
                    ' again.
                    If grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "ACCOUNTNUMBER").ToString.Trim = "" Then
                        grVwldbankdetails.SetRowCellValue(0, "ACCOUNTNUMBER", FormatBankAccount(Me.ctxtMFbankmicr.Text))
                    End If
                    ' The mapping is CURRENT A/C→1, SAVING A/C→2, LOAN→3, CASH CREDIT→4. Text is
                    ' compared case-insensitively, so "saving a/c" gives 2. Any other text leaves
                    ' mnBankAccountType at whatever value it held before.
                    Select Case Me.leldbankactype.Text
                        Case "CURRENT A/C"
                            Me.mnBankAccountType = 1
                        Case "SAVING A/C"
                            Me.mnBankAccountType = 2
                        Case "LOAN"
                            Me.mnBankAccountType = 3
                        Case "CASH CREDIT"
                            Me.mnBankAccountType = 4
                    End Select
                    grVwldbankdetails.SetRowCellValue(0, "ACCOUNTTYPEID", Me.mnBankAccountType)
                    ' DEFAULTFLAG and CASHORDIV are reset on every pass through this branch,
                    ' whatever they held before.
                    grVwldbankdetails.SetRowCellValue(0, "DEFAULTFLAG", 0)
                    grVwldbankdetails.SetRowCellValue(0, "CASHORDIV", "")
                    ' A blank DP place becomes "NA", which also gives the MF row something to copy
                    ' below.
                    If grVwldbankdetails.GetRowCellValue(0, "DPPLACE").ToString.Trim = "" Then
                        grVwldbankdetails.SetRowCellValue(0, "DPPLACE", "NA")
                    End If
                    If Me.mnIFSC = 3 Then
                        Me.ctxtcdslBankMICR.Text = Me.ctxtldbankmicr.Text
                    ElseIf Me.mnIFSC = 5 Then
                        Me.ctxtnsdlMICRNo.Text = Me.ctxtldbankmicr.Text
                    ElseIf Me.mnIFSC = 7 Then
                        Me.ctxtcdslBankMICR.Text = Me.ctxtldbankmicr.Text
                        Me.ctxtnsdlMICRNo.Text = Me.ctxtldbankmicr.Text
                    End If
                    ' The product description is cleared every time the primary row is refilled.
                    Me.leldproddesc.EditValue = 0
                    Me.leldproddesc.Text = ""
                    ' sender is ctxtMFbankmicr, the only control named in the Handles clause, so
                    ' this line writes the box's own text back into it. This branch reuses the
                    ' mnBankAccountType value worked out from the primary account type above.
                    If Me.mcmultifirm = "YES" And Me.mbfrmaddnewbank Then
                        Me.ctxtMFbankmicr.Text = sender.Text
                        Me.leMFproddesc.EditValue = 0
                        Me.leMFproddesc.Text = ""
                        Me.grvwMFBankDetails.SetRowCellValue(0, "BANKNAME", Me.leldBankName.Text)
                        Me.grvwMFBankDetails.SetRowCellValue(0, "BMICRCODE", Me.ctxtMFbankmicr.Text)
                        Me.grvwMFBankDetails.SetRowCellValue(0, "DEFAULTFLAG", 0)
                        Me.grvwMFBankDetails.SetRowCellValue(0, "CASHORDIV", "")
                        If Me.grvwMFBankDetails.GetRowCellValue(0, "DPPLACE").ToString.Trim = "" Then
                            ' By this point the primary row's DP place is non-blank, because a
                            ' blank value was already replaced with "NA".
                            Me.grvwMFBankDetails.SetRowCellValue(0, "DPPLACE", grVwldbankdetails.GetRowCellValue(0, "DPPLACE").ToString)
                        End If
                        Me.grvwMFBankDetails.SetRowCellValue(0, "BANKPOAFLAG", Me.leldbankpoaflag.Text)
                        Me.grvwMFBankDetails.SetRowCellValue(0, "ACCOUNTTYPECOD", Me.leldbankactype.Text)
                        Me.grvwMFBankDetails.SetRowCellValue(0, "ACCOUNTTYPEID", Me.mnBankAccountType)
                        Me.grvwMFBankDetails.SetRowCellValue(0, "BANKCLEARINGMODE", Me.leldbankdefaultmode.Text)
                        ' Every branch that fills the MF row sets MAPINID to 1 and
                        ' MapinPasswordChange to 0.
                        Me.grvwMFBankDetails.SetRowCellValue(0, "MAPINID", 1)
                        Me.grvwMFBankDetails.SetRowCellValue(0, "MapinPasswordChange", 0)
                    ElseIf Me.mcmultifirm = "YES" And Not Me.mbfrmaddnewbank Then
                        Me.ctxtMFbankmicr.Text = sender.Text
                        Me.leMFproddesc.EditValue = 0
                        Me.leMFproddesc.Text = ""
                        Me.grvwMFBankDetails.SetRowCellValue(0, "BANKNAME", Me.leMFBankName.Text)
                        Me.grvwMFBankDetails.SetRowCellValue(0, "BMICRCODE", Me.ctxtMFbankmicr.Text)
                        If Me.grvwMFBankDetails.GetRowCellValue(Me.grvwMFBankDetails.FocusedRowHandle, "ACCOUNTNUMBER").ToString.Trim = "" Then
                            Me.grvwMFBankDetails.SetRowCellValue(0, "ACCOUNTNUMBER", FormatBankAccount(Me.ctxtMFbankmicr.Text))
                        End If
                        Me.grvwMFBankDetails.SetRowCellValue(0, "DEFAULTFLAG", 0)
                        Me.grvwMFBankDetails.SetRowCellValue(0, "CASHORDIV", "")
                        If Me.grvwMFBankDetails.GetRowCellValue(0, "DPPLACE").ToString.Trim = "" Then
                            Me.grvwMFBankDetails.SetRowCellValue(0, "DPPLACE", grVwldbankdetails.GetRowCellValue(0, "DPPLACE").ToString)
                        End If
                        Me.grvwMFBankDetails.SetRowCellValue(0, "BANKPOAFLAG", Me.leMFbankpoaflag.Text)
                        Me.grvwMFBankDetails.SetRowCellValue(0, "ACCOUNTTYPECOD", Me.leMFbankactype.Text)
                        Select Case Me.leMFbankactype.Text
                            Case "CURRENT A/C"
                                Me.mnBankAccountType = 1
                            Case "SAVING A/C"
                                Me.mnBankAccountType = 2
                            Case "LOAN"
                                Me.mnBankAccountType = 3
                            Case "CASH CREDIT"
                                Me.mnBankAccountType = 4
                        End Select
                        Me.grvwMFBankDetails.SetRowCellValue(0, "ACCOUNTTYPEID", Me.mnBankAccountType)
                        Me.grvwMFBankDetails.SetRowCellValue(0, "BANKCLEARINGMODE", Me.leMFbankdefaultmode.Text)
                        Me.grvwMFBankDetails.SetRowCellValue(0, "MAPINID", 1)
                        Me.grvwMFBankDetails.SetRowCellValue(0, "MapinPasswordChange", 0)
                    End If
                End If
            Else
                ' With no primary bank name, only the MF row is filled from the MF editors. Unlike
                ' the branches above, no DP place is copied or defaulted, and the primary grid
                ' stays as it is.
                With grvwMFBankDetails
                    ReadSingleValue("select BNAME,IFSCCODE from bankmaster", Me.msIFSC, "IFSCCODE")
                    .SetRowCellValue(0, "BANKNAME", Me.leMFBankName.Text)
                    .SetRowCellValue(0, "BMICRCODE", Me.ctxtMFbankmicr.Text)
                    If grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "ACCOUNTNUMBER").ToString.Trim = "" Then
                        grvwMFBankDetails.SetRowCellValue(0, "ACCOUNTNUMBER", FormatBankAccount(Me.ctxtMFbankmicr.Text))
                    End If
                    .SetRowCellValue(0, "DEFAULTFLAG", 0)
                    .SetRowCellValue(0, "CASHORDIV", "")
                    .SetRowCellValue(0, "BANKPOAFLAG", Me.leMFbankpoaflag.Text)
                    .SetRowCellValue(0, "ACCOUNTTYPECOD", Me.leMFbankactype.Text)
                    Select Case Me.leMFbankactype.Text
                        Case "CURRENT A/C"
                            Me.mnBankAccountType = 1
                        Case "SAVING A/C"
                            Me.mnBankAccountType = 2
                        Case "LOAN"
                            Me.mnBankAccountType = 3
                        Case "CASH CREDIT"
                            Me.mnBankAccountType = 4
                    End Select
                    .SetRowCellValue(0, "ACCOUNTTYPEID", Me.mnBankAccountType)
                    .SetRowCellValue(0, "BANKCLEARINGMODE", Me.leMFbankdefaultmode.Text)
                    .SetRowCellValue(0, "MAPINID", 1)
                    .SetRowCellValue(0, "MapinPasswordChange", 0)
                    Me.leMFproddesc.EditValue = 0
                    Me.leMFproddesc.Text = ""
                End With
            End If
        Catch ex As Exception
            ' An exception stops the fill partway through, and any cells already set keep their
            ' new values.
            ShowError(ex, Me)
        End Try
    End Sub

End Class
