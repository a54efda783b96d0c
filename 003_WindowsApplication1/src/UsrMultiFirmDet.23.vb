' Supplies the event handlers for a multi-firm details user control: F2 lookups for a depository
' ID, a bank MICR code and sub-broker codes, a button that opens the bank master, and copying of a
' UPI ID into the bank grid. Every handler first requires gTopMenu.pcClientCode to be non-empty,
' so nothing happens until a client is loaded. The search handlers set the global gcFrmCaption and
' gcSearchCaption before showing a modal search form and clear the frame caption afterwards.
' Results come back as delimited strings that are split and written into this control's grids and
' textboxes or into gTopMenu.loUsrLDDetails. With Option Compare Text, string comparisons in this
' file ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Although only ctxtMFDPID is wired here, the sender's Tag decides the target: one tag writes
    ''' the result into this control, and any other tag writes it into the depository fields of
    ''' gTopMenu.loUsrLDDetails.
    ''' </summary>
    Private Sub ctxtMFDPID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtMFDPID.KeyDown
        Dim cliForm As New frmCommonSearch
        Try
            If gTopMenu.pcClientCode <> "" Then
                If e.KeyCode = Keys.F2 Then
                    ' These globals are set before the dialog is shown, and the frame caption is
                    ' reset right after it closes, so they hold these values only for this one
                    ' search.
                    gcFrmCaption = gcObjHand.GetString(1163340)
                    ' sender is a late-bound Object, and Option Compare Text makes this Tag
                    ' comparison case-insensitive.
                    If sender.tag = gcObjHand.GetString(1713180) Then
                        gcSearchCaption = gTopMenu.mcdpfirmcode
                    Else
                        gcSearchCaption = gTopMenu.loUsrLDDetails.leldfirmname.EditValue.ToString
                    End If
                    cliForm.ShowDialog(Me)
                    gcFrmCaption = ""
                    If cliForm.pcSearchRetString <> "" Then
                        ' The return string is tab-separated, with field 1 holding the code and
                        ' field 0 the name. For "ABC DEPOSITORY" & vbTab & "IN300" the textbox
                        ' gets IN300 and the label gets the name.
                        Dim laArr() = Split(cliForm.pcSearchRetString, vbTab)
                        If sender.tag = gcObjHand.GetString(1713180) Then
                            Me.ctxtMFDPID.Text = laArr(1).ToString
                            Me.lblmfdpname.Visible = True
                            Me.lblmfdpname.Location = New Point(700, 18)
                            ' PadLeft(26) right-aligns names shorter than 26 characters inside a
                            ' fixed width and leaves longer names unchanged.
                            lblmfdpname.Text = laArr(0).ToString.PadLeft(26)
                        Else
                            gTopMenu.loUsrLDDetails.ctxtdpid.Text = laArr(1).ToString
                            gTopMenu.loUsrLDDetails.lblldDepositoryname.Text = laArr(0).ToString.PadLeft(26)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            gsbErrHandler(ex, Nothing)
        Finally
            ' The search form is disposed in every case, whether or not F2 was pressed or the
            ' dialog was shown.
            cliForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The sender's Tag chooses what the bank master starts with: the firm selected in the LD
    ''' details control with the multi-firm flag False, or gTopMenu.pclddpid with the flag True.
    ''' </summary>
    Private Sub btnmfnewbank_Click(sender As Object, e As EventArgs) Handles btnMFnewbank.Click
        If gTopMenu.pcClientCode <> "" Then
            Try
                If sender.tag = gcObjHand.GetString(1413369) Then
                    frmbankmas.pcDefaultfirm = gTopMenu.loUsrLDDetails.leldfirmname.EditValue
                    frmbankmas.mbcalledfrommultifirm = False
                Else
                    frmbankmas.pcDefaultfirm = gTopMenu.pclddpid
                    frmbankmas.mbcalledfrommultifirm = True
                End If

                ' The bank master opens as a non-modal MDI child of frmMain, so this handler
                ' returns at once and does not wait for its result.
                frmbankmas.MdiParent = frmMain
                frmbankmas.Show()
            Catch ex As Exception
                gsbErrHandler(ex, Nothing)
            End Try
        End If
    End Sub

    Private Sub lblMFSegment_Click(sender As Object, e As EventArgs) Handles lblMFSegment.Click

    End Sub

    ''' <summary>
    ''' The UPI text is written to grid row 0 only once a bank name is chosen. e.Cancel is never
    ''' set, so validation never keeps focus in the box.
    ''' </summary>
    Private Sub ctxtmfbankupiid_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtmfbankupiid.Validating
        If gTopMenu.pcClientCode <> "" Then
            Try
                If Me.leMFbankname.EditValue Is Nothing OrElse Me.leMFbankname.EditValue.ToString.Trim = "" Then
                    Exit Sub
                End If
                Me.grVwMFBankDetails.SetRowCellValue(0, "BANKUPI", Me.ctxtmfbankupiid.Text)
            Catch ex As Exception
                gsbErrHandler(ex, Nothing)
            End Try
        End If

    End Sub

    Private Sub ctxtMFbankmicr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtMFbankmicr.KeyDown
        If gTopMenu.pcClientCode <> "" Then
            Try
                If e.KeyCode = Keys.F2 Then
                    ' The F2 browse is handed off entirely to
                    ' gTopMenu.gsbBrowseBankFromBankMaster.
                    gTopMenu.gsbBrowseBankFromBankMaster(gcObjHand.GetString(1763965))
                    Exit Sub
                End If
            Catch ex As Exception
                gsbErrHandler(ex, Nothing)
            End Try
        End If
    End Sub

    Private Sub RepoMFbankMICR_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles RepoMFbankMICR.KeyDown
        Dim pcQuery As String
        Dim clsObj As FrmCommonBrowse
        Dim lnSelectedRowHandle As Integer

        Try
            clsObj = New FrmCommonBrowse
            pcQuery = ""

            ' The lookup runs only when the focused grid column is BANKMICR and the key is F2.
            ' Other keys pass through without any action.
            If Me.grVwMFBankDetails.FocusedColumn.FieldName = "BANKMICR" Then

                If e.KeyCode = Keys.F2 Then
                    ' The row handle is captured before the modal browse, so the results go to the
                    ' row that was focused when F2 was pressed.
                    lnSelectedRowHandle = Me.grVwMFBankDetails.FocusedRowHandle
                    If gTopMenu.pcClientCode = "" Then
                        Exit Sub
                    End If

                    pcQuery = gcObjHand.GetString(1712088)
                    pcQuery += gcObjHand.GetString(1712456)
                    pcQuery += gcObjHand.GetString(1712569)
                    pcQuery += gcObjHand.GetString(1712670)
                    pcQuery += gcObjHand.GetString(1712808)
                    pcQuery += gcObjHand.GetString(1712913)

                    ' When gcSqlEncrypt converts to 1, a random number is appended to the query,
                    ' the plain query is logged, and only then is it encrypted. A non-numeric
                    ' gcSqlEncrypt makes CDbl throw, and the Catch block handles that.
                    If CDbl(gcSqlEncrypt) = 1 Then
                        gcRandomNo = CStr(Rnd())
                        pcQuery = pcQuery & gcObjHand.GetString(38018) & gcRandomNo
                        Logger.WriteLog(LogCategory.Sql, gcObjHand.GetString(38023) & pcQuery)
                        pcQuery = CommonCryptoEngine.EncryptSql(pcQuery, gcObjHand.GetString(38056))
                    End If

                    clsObj.pcBrowFormCap = gcObjHand.GetString(1142649)
                    clsObj.Width = 100
                    clsObj.pcBrowQuery = pcQuery
                    clsObj.mbmultivalue = True
                    clsObj.StartPosition = FormStartPosition.Manual
                    clsObj.Location = New Point(100, 200)
                    Dim dg As DialogResult = clsObj.ShowDialog(Me)

                    Dim larr() = Split(clsObj.pcBrowRetString, gcObjHand.GetString(4386))
                    ' An empty return, such as a cancelled browse, leaves the row unchanged.
                    ' Otherwise the trimmed MICR and IFSC are written into the same row.
                    If clsObj.pcBrowRetString <> "" Then
                        Me.grVwMFBankDetails.SetRowCellValue(lnSelectedRowHandle, "BANKMICR", clsObj.pcBrowRetString.ToString.Trim)
                        Me.grVwMFBankDetails.SetRowCellValue(lnSelectedRowHandle, "BANKIFSC", clsObj.pcBrowRetStringifsc.ToString.Trim)
                    End If
                End If

            End If

        Catch ex As Exception
            gsbErrHandler(ex, Me)
        Finally
            If clsObj IsNot Nothing Then clsObj.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' F2 search for a broker code in the first sub-broker grid. A negative focused row handle
    ''' stops the handler before any lookup.
    ''' </summary>
    Private Sub RepoleMfbrokcode_KeyDown(sender As Object, e As KeyEventArgs) Handles RepoleMfbrokcode.KeyDown
        Dim f = New frmCommonSearch
        Dim lnFound As Integer = 0

        Try
            If gTopMenu.pcClientCode <> "" Then
                If Me.grVwMFSubbrk1and2.FocusedRowHandle < 0 Then
                    Exit Sub
                End If
                If e.KeyCode = Keys.F2 Then
                    gcFrmCaption = gcObjHand.GetString(1168029)

                    gcSearchCaption = Me.grVwMFSubbrk1and2.GetRowCellValue(Me.grVwMFSubbrk1and2.FocusedRowHandle, "LBROKERCODE").ToString.Trim
                    ' LocateByValue returns the handle of the matching row in grvwmfotherdet, or a
                    ' negative value if there is none. Without a match the search still opens, but
                    ' a match with a blank BROKTRANSNATURE shows a message and cancels the search.
                    lnFound = Me.grvwmfotherdet.LocateByValue("LBROKERCODE", Me.grVwMFSubbrk1and2.GetRowCellValue(Me.grVwMFSubbrk1and2.FocusedRowHandle, "LBROKERCODE").ToString)

                    If lnFound >= 0 Then
                        ' gcBroktransnature is a global, and it keeps this trimmed value after the
                        ' handler ends.
                        gcBroktransnature = Me.grvwmfotherdet.GetRowCellValue(lnFound, "BROKTRANSNATURE").ToString.Trim
                        If gcBroktransnature = "" Then
                            Dim dsa As DialogResult = XtraMessageBox.Show(gcObjHand.GetString(1763890) & gcSearchCaption, Me.Text)
                            Exit Sub
                        End If
                    End If
                    Dim dg As DialogResult = f.ShowDialog(Me)
                    gcFrmCaption = ""
                    If f.pcSearchRetString <> "" Then
                        Dim larrRetstring() = Split(f.pcSearchRetString, vbTab)
                        ' Only the first tab-separated field of the search result is written,
                        ' through the late-bound sender, into the active editor.
                        sender.text = larrRetstring(0)
                    End If
                End If
            End If
        Catch ex As Exception
            gsbErrHandler(ex, Nothing)
        Finally
            f.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as RepoleMfbrokcode_KeyDown but for the third and fourth sub-broker grid. It
    ''' checks against the same grvwmfotherdet rows.
    ''' </summary>
    Private Sub RepoleMfbrokcode1_KeyDown(sender As Object, e As KeyEventArgs) Handles RepoleMfbrokcode1.KeyDown
        Dim f = New frmCommonSearch
        Dim lnFound As Integer = 0
        Try
            If gTopMenu.pcClientCode <> "" Then
                If Me.grVwMFSubbrk3and4.FocusedRowHandle < 0 Then
                    Exit Sub
                End If
                If e.KeyCode = Keys.F2 Then
                    gcFrmCaption = gcObjHand.GetString(1168029)

                    gcSearchCaption = Me.grVwMFSubbrk3and4.GetRowCellValue(Me.grVwMFSubbrk3and4.FocusedRowHandle, "LBROKERCODE").ToString.Trim
                    lnFound = Me.grvwmfotherdet.LocateByValue("LBROKERCODE", Me.grVwMFSubbrk3and4.GetRowCellValue(Me.grVwMFSubbrk3and4.FocusedRowHandle, "LBROKERCODE").ToString)

                    If lnFound >= 0 Then
                        gcBroktransnature = Me.grvwmfotherdet.GetRowCellValue(lnFound, "BROKTRANSNATURE").ToString.Trim
                        If gcBroktransnature = "" Then
                            Dim dsa As DialogResult = XtraMessageBox.Show(gcObjHand.GetString(1763890) & gcSearchCaption, Me.Text)
                            Exit Sub
                        End If


                    End If

                    Dim dg As DialogResult = f.ShowDialog(Me)
                    gcFrmCaption = ""
                    If f.pcSearchRetString <> "" Then
                        Dim larrRetstring() = Split(f.pcSearchRetString, vbTab)
                        sender.text = larrRetstring(0)
                    End If
                End If
            End If
        Catch ex As Exception
            gsbErrHandler(ex, Nothing)
        Finally
            f.Dispose()
        End Try
    End Sub
End Class
