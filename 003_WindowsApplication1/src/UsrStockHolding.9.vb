' Handles data entry on a stock-holding user control. Cheque details are checked against existing
' transactions before the cheque grid is refreshed. An F2 search fills the series code from
' pending transactions, and that series code then drives the deposit bank lookup in the shared
' Validating handler. The total amount box filters keystrokes, and the joint-holder PAN boxes and
' holding type are validated. Option Compare Text makes every string = and <> here
' case-insensitive, which affects the menu, status, holding-type and PAN-code checks. Handler
' errors go to SendErrorMail and are not rethrown.
Option Compare Text
Imports System.ComponentModel

Partial Public Class UsrStockHolding
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Used by the duplicate-cheque lookup. The Validating handler calls it with no null check, so
    ''' it needs a value before that handler runs in the update menu.
    ''' </summary>
    Dim _validate As clsValidate

#Region "data entry events"
    ''' <summary>
    ''' Six cheque and bank editors share this handler, so sender may be any of them. It never sets
    ''' e.Cancel, so focus can still leave an editor when a check fails. A failed check instead
    ''' shows a message, moves focus and exits before setchequegriddetails runs.
    ''' </summary>
    Private Sub ctxtChequeNumber_Validating(sender As Object, e As CancelEventArgs) Handles lestockBankname.Validating, ddpChequeDate.Validating, ctxtChequeNumber.Validating, ctxtSeriesCode.Validating, ctxtDepositBankCode.Validating, ctxtBankAccNumber.Validating
        Try
            ' Runs only in the update menu. A union of two selects finds this cheque number for
            ' the current client where either the cheque amount or the FAST charge amount is
            ' non-zero, with single quotes doubled in both values. A non-empty result counts as a
            ' duplicate and also locks the bank charge grid.
            If PrjPub.gCurSession.gCurMenuID = gUpdateMenuName Then
                Call setgridtotalamtreadonly()
                Dim flg As Object = checkReceiptEntry()
                Dim loccchqdet As String = ""
                Dim loccchqentered As String = ""
                loccchqdet = loccchqdet & "select mnpcheqnumber from TrnSDTransactions where MnpCommonClientNumber = '" & Replace(CType(PrjPub.gCurSession.mnpcommonclientnumber, String), "'", "''")
                loccchqdet = loccchqdet & "' and mnpcheqnumber = '" & Replace(Me.ctxtChequeNumber.Text.Trim, "'", "''") & "' and mnpchequeamount <> 0"
                loccchqdet = loccchqdet & " union "
                loccchqdet = loccchqdet & "select mnpcheqnumber from TrnSDTransactions where MnpCommonClientNumber = '" & Replace(CType(PrjPub.gCurSession.mnpcommonclientnumber, String), "'", "''")
                loccchqdet = loccchqdet & "' and mnpcheqnumber = '" & Replace(Me.ctxtChequeNumber.Text.Trim, "'", "''") & "' and MnpChargeFASTAmount <> 0"
                loccchqentered = _validate.GetRecord(loccchqdet, 0)
                If loccchqentered <> "" Then
                    Dim result = PrjPub.ShowCustomMessageBox("Entered cheque number already exists for the selected folio.", G_CONFIG_APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    If ctxtChequeNumber.Focus() Then
                    End If
                    Me.GrVwBankChgDet.OptionsBehavior.Editable = False
                    Exit Sub
                End If

            End If
            ' When the sender's text equals the deposit status, ignoring case, the deposit bank is
            ' taken from the series code. An empty bank clears the series so the user must pick
            ' another, and the grid is not refreshed.
            If (PrjPub.gCurSession.gCurMenuID = gUpdateMenuName) Or (PrjPub.gCurSession.gCurMenuID = gPendingCheqMenuName) Then
                If sender.Text = clxTrnChqStsDep Then
                    Me.ctxtDepositBankCode.Text = getbankcodefromchqseries(ctxtSeriesCode.Text)
                    If Me.ctxtDepositBankCode.Text.Trim = "" Then
                        PrjPub.ShowCustomMessageBox("Deposit bank is not set up for the selected cheque series.", G_CONFIG_APP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                        Me.ctxtSeriesCode.Text = ""
                        If Me.ctxtSeriesCode.Focus() Then
                        End If
                        Exit Sub
                    End If
                End If
            End If
            ' Reached only when no check above exited. In menus other than update and pending,
            ' both checks are skipped and this always runs.
            setchequegriddetails()
        Catch ex As Exception
            SendErrorMail(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Only F2 does anything, and only once the main form has a current client number.
    ''' </summary>
    Private Sub ctxtSeriesCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtSeriesCode.KeyDown
        Dim _chqcmnsearch As New frmCommonSearch
        Try
            If My.Forms.frmMain.gbfcurrentclientnumber = "" Then
                Exit Sub
            End If


            If e.KeyCode = Keys.F2 Then

                Using _frmChqInv As New frmCommonSearch
                Dim _locsql As String
                _locsql = ""

                ' Lists pending transactions for the bank named in the main form's firm-name
                ' editor. Rows must have a non-zero amount and a cheque number and serial number
                ' that are not null.
                _locsql = _locsql & "select mnpchequeserialnumber sno, mnpchequebankname bankName, mnpcheqnumber chqno from TrnPendingSDTransactions where "
                _locsql = _locsql & "MnpChequeBankName = '" & Replace(My.Forms.frmMain.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim, "'", "''") & "'"
                _locsql = _locsql & " and mnpchequeamount <> 0"
                _locsql = _locsql & " and mnpcheqnumber is not null"
                _locsql = _locsql & " and mnpchequeserialnumber is not null"

                ' When the branch centre matches the user's default centre, rows from the user's
                ' location or from head office qualify; otherwise only head office rows do. Both
                ' branches accept a null recon flag or the pending-cheque value.
                If PrjPub.gBranchCentreCode = PrjPub.csUserDefLocn.bfcOUserCentreCode Then
                    _locsql = _locsql & " and (MnpOfficeLocationCode = '" & _
                                                            Replace(PrjPub.gUserLocationCode.Trim, "'", "''") & "'"
                    _locsql = _locsql & " or MnpOfficeLocationCode = '" & _
                                  gHeadOffice & "')"
                    _locsql = _locsql & " and ( MnpReconFlag is null or  MnpReconFlag = '" & gPendingCheqOptVal & "')"
                Else
                    _locsql = _locsql & " and MnpOfficeLocationCode = '" & _
                                                            gHeadOffice & "'"
                    _locsql = _locsql & " and ( MnpReconFlag is null or  MnpReconFlag = '" & gPendingCheqOptVal & "')"
                End If

                With _frmChqInv
                    PrjPub.gPosttoAccount = ""
                    .pcSearchFormCap = "Stockholding Bank Details for avl.for deposit   "
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = "Serial No.|120~BankName|250~Cheque No.|120"
                    .SearchSQL = _locsql
                    Dim A = .ctxtSreachText.Text.ToUpper
                    Dim resutl As DialogResult = .ShowDialog()
                    ' An empty ResultList means nothing was picked, and leaving here still
                    ' disposes the form through Using. Otherwise the return string is split on
                    ' gSepChar and its first field becomes the series code.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    Dim _arrstrsplidid() As String
                    _arrstrsplidid = Split(_frmChqInv.pcSearchRetString, gSepChar)
                    Me.ctxtSeriesCode.Text = _arrstrsplidid(0).ToString
                End With
                End Using
            End If
        Catch ex As Exception
            SendErrorMail(ex, Nothing)
        Finally
            _chqcmnsearch.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs the DECIMAL rule on each key against a pattern made of the current trimmed text
    ''' followed by '.{n}', where n is gcsDecPlaces. A rejected key is replaced with Chr(0) instead
    ''' of being typed.
    ''' </summary>
    Private Sub ctxttotalchqamount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxttotalchqamount.KeyPress
        Try
            Dim _pblValidate As clsValidate.CustomValidationRule = New clsValidate.CustomValidationRule()
            Dim _validateflag As Boolean = _pblValidate.Validate(sender, e.KeyChar, sender.Text.Trim & (".{" & gcsDecPlaces & "}"), "DECIMAL", False)
            If (Not _validateflag) Then
                e.KeyChar = Chr(0)
            End If
        Catch ex As Exception
            SendErrorMail(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Serves the second and third PAN boxes and does nothing while the client details form has an
    ''' empty mCucat. Every failure sets e.Cancel and refocuses the box, so the user stays there
    ''' until the value passes.
    ''' </summary>
    Private Sub ctxtmfclientpan3_Validating(sender As Object, e As CancelEventArgs) Handles ctxtmfclientpan3.Validating, ctxtmfclientpan2.Validating
        Dim _pblValidate As clsValidate.CustomValidationRule = New clsValidate.CustomValidationRule()
        Dim _validateflag As Boolean = False
        Dim _valstockno As String = "VAL-STOCKNO"
        Dim _slsktrnsno As String = "SLNO"

        Try
            If (My.Forms.frmClientDetails.mCucat = "") Then
                Exit Sub
            End If

            ' The length rule reads the trimmed Text.
            If sender.Text.ToString.Trim <> "" And Not (sender.Text.ToString.Trim.Length = 10) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("PAN Number should 10 Character.. !!!", Me.Text)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

            ' Empty text skips the format checks. A 10-character value is checked in slices of 5,
            ' 4 and 1 characters. Text shorter than 10 is already stopped by the length rule
            ' above.
            If sender.Text.ToString <> "" Then
                ' The first and last slices use the SLNO rule and the middle slice uses
                ' VAL-STOCKNO. For a 10-character value this means characters 0-4, 5-8 and 9.
                _validateflag = _pblValidate.Validate(sender, sender.Text.ToString.Substring(0, 5), _slsktrnsno, "PAN", False)
                If _validateflag = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("5 Character PAN Invalid.. !", "Investor PopUp")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
                _validateflag = _pblValidate.Validate(sender, sender.Text.ToString.Substring(5, 4), _valstockno, "PAN", False)
                If _validateflag = False Then
                    Dim result1 = DevExpress.XtraEditors.XtraMessageBox.Show("4 Digit PAN Invalid.. ! ", "Investor PopUp")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

                _validateflag = _pblValidate.Validate(sender, sender.Text.ToString.Substring(9, 1), _slsktrnsno, "PAN", False)
                If _validateflag = False Then
                    Dim result1 = DevExpress.XtraEditors.XtraMessageBox.Show("1 Character PAN Invalid.. !", "Investor PopUp")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If

                ' Characters at zero-based positions 3 and 4 must be one of the listed pairs.
                ' Under Option Compare Text the test ignores case, so for example 'CO' or 'co'
                ' passes as 'Co'.
                Dim _passvalue As String = sender.Text.Substring(3, 2)

                If (_passvalue <> "PN") And (_passvalue <> "TR") And (_passvalue <> "SA") And (_passvalue <> "LT") And (_passvalue <> "Co") And (_passvalue <> "AO") And (_passvalue <> "AP") And (_passvalue <> "__") And (_passvalue <> "AL") And (_passvalue <> "HU") Then
                    Dim result1 = DevExpress.XtraEditors.XtraMessageBox.Show(" 4th and 5th Position PAN Invalid.. !", "Investor PopUp")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            SendErrorMail(ex, Nothing)
        End Try


    End Sub
#End Region

#Region "drop down events"
    ''' <summary>
    ''' 'Single' matches in any case. Choosing it clears and disables the second and third holder
    ''' names and PANs. Any other type only re-enables them, keeping whatever text they already
    ''' held.
    ''' </summary>
    Private Sub lestockholdingtype_Validating(sender As Object, e As CancelEventArgs) Handles lestockholdingtype.Validating
        If lestockholdingtype.Text = "Single" Then
            Me.ctxtmfclientname2.Text = ""
            Me.ctxtmfclientname3.Text = ""
            Me.ctxtmfclientpan2.Text = ""
            Me.ctxtmfclientpan3.Text = ""
            Me.ctxtmfclientname2.Enabled = False
            Me.ctxtmfclientname3.Enabled = False
            Me.ctxtmfclientpan2.Enabled = False
            Me.ctxtmfclientpan3.Enabled = False
        Else
            Me.ctxtmfclientname2.Enabled = True
            Me.ctxtmfclientname3.Enabled = True
            Me.ctxtmfclientpan2.Enabled = True
            Me.ctxtmfclientpan3.Enabled = True
        End If

    End Sub
#End Region
End Class
