' These form methods work on the depository grid loUsrLDDetails.grVwdpdetails: they check whether
' an ISIN and depository pair is already listed, add a new row filled from a database lookup,
' check a purchase limit, and put focus back on the innermost active editor. Every query follows
' the same steps: when gnpServiceidentification is 1, a random token is added after
' gcSqlTokenSeparator, the plain text is logged, and the text is encrypted before it is run.
' Option Compare Text makes every string "=" in this file case-insensitive, so ISIN matches ignore
' case.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Returns True when any grid row's trimmed ISIN and depository equal the trimmed arguments.
    ''' The loop does not stop at a match, so the result reflects every row. Rows whose ISIN cell is
    ''' Nothing are skipped. If an exception occurs, gsubErrorHandler runs and the value assigned so
    ''' far is returned.
    ''' </summary>
    Private Function fbolCheckIsinAdded(ByVal pnpisincode As String, ByVal pnpcdslqdp As String) As Boolean
        Try
            fbolCheckIsinAdded = False

            ' Example: a row holding " INE001 " with depository "CDSL" matches the arguments
            ' "ine001" and "CDSL", because both sides are trimmed and the comparison ignores case.
            For i As Integer = 0 To loUsrLDDetails.grVwdpdetails.RowCount - 1 Step 1

                If loUsrLDDetails.grVwdpdetails.GetRowCellValue(i, gcColIsin) IsNot Nothing Then
                    If loUsrLDDetails.grVwdpdetails.GetRowCellValue(i, gcColIsin).ToString.Trim = pnpisincode.Trim And loUsrLDDetails.grVwdpdetails.GetRowCellValue(i, gcColDepository).ToString.Trim = pnpcdslqdp.Trim Then
                        fbolCheckIsinAdded = True
                    End If
                End If

            Next
        Catch ex As Exception
            gsubErrorHandler(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Finds the control that really holds focus and re-enables tabbing to it if it, or its parent,
    ''' is a DevExpress TextEdit, DateEdit, LookUpEdit or CheckEdit. When both tests pass, the
    ''' parent is focused last and keeps the focus.
    ''' </summary>
    Private Sub fsubfoucuscontrol()
        Dim ll As Object
        ll = ActiveControl

        ' ActiveControl of a container is often itself a container, so the loop follows the chain
        ' down to the first control that is not a ContainerControl.
        While TypeOf ll Is ContainerControl
            ll = CType(ll, ContainerControl).ActiveControl
        End While

        ' The parent is checked as well, so an editor is still handled when focus sits on a child
        ' control inside it.
        Dim ctrl As Object = ll.Parent
        If TypeOf ll Is DevExpress.XtraEditors.TextEdit Or TypeOf ll Is DevExpress.XtraEditors.DateEdit Or TypeOf ll Is DevExpress.XtraEditors.LookUpEdit Or TypeOf ll Is DevExpress.XtraEditors.CheckEdit Then
            ll.TabStop = True
            ll.Focus()
        End If

        If TypeOf ctrl Is DevExpress.XtraEditors.TextEdit Or TypeOf ctrl Is DevExpress.XtraEditors.DateEdit Or TypeOf ctrl Is DevExpress.XtraEditors.LookUpEdit Or TypeOf ctrl Is DevExpress.XtraEditors.CheckEdit Then
            ctrl.TabStop = True
            ctrl.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reads max_purchase_val for the setup row whose id is mnpcommonclientnumber. It returns True
    ''' when there is no row, or when the value is blank and stampdutycharges is already 0. It
    ''' returns False after a message when a limit value exists, or when the value is blank but
    ''' stamp duty charges had been set (those charges are reset to 0). There is no As clause, so
    ''' the result is an Object, and it is Nothing if an exception is handled.
    ''' </summary>
    Private Function fObjUpdatepurchasechallancode(ByVal pblnapply As Boolean)
        Try
            Dim lcstr As String = ""
            Dim lcdpcode As String = ""
            Dim ldtQuery As DataTable = Nothing
            Dim lcCMBroker As String = ""

            lcstr = String.Empty

            ' The id is concatenated without quotes, so it is compared as a number.
            lcstr = "Select max_purchase_val from cmbroker_dp_setup where id=" & mnpcommonclientnumber & " "

            If gnpServiceidentification = 1 Then
                ' Rnd yields a Single in [0, 1). The shared gcRandomToken is overwritten by every
                ' query built this way.
                gcRandomToken = CStr(Rnd())
                lcstr = lcstr & gcSqlTokenSeparator & gcRandomToken
                Logger.WriteLog(LogCategory.DEBUG, gcSqlLogPrefix & lcstr)
                lcstr = CommonCryptoEngine.EncryptSql(lcstr, gcSqlCryptoKey)
            End If

            ldtQuery = gfunGetDataTable(lcstr, gccConnString, gnpVersionControl, gacgnpSerialKey(0), lcCMBroker, gnpServiceidentification)

            If ldtQuery.Rows.Count > 0 Then
                If ldtQuery.Rows(0)("max_purchase_val").ToString.Trim = "" Then
                    If loUsrStockHolding.stampdutycharges <> 0 Then
                        loUsrStockHolding.stampdutycharges = 0
                        XtraMessageBox.Show(gcMsgNoPurchaseLimit, gcMsgCaptionPurchase)
                        ldtQuery.Dispose()
                        Return False
                    End If
                Else
                    ' pblnapply only selects which of the two message texts is shown. The method
                    ' returns False in both cases.
                    If pblnapply Then
                        Dim ldgDialogestatus As DialogResult = XtraMessageBox.Show(gcMsgPurchaseExceedApply1 & lcdpcode & gcMsgPurchaseExceedApply2, gcMsgCaptionPurchase)
                    Else
                        XtraMessageBox.Show(gcMsgPurchaseExceed1 & lcdpcode & gcMsgPurchaseExceed2, gcMsgCaptionPurchase)
                    End If
                    ldtQuery.Dispose()
                    Return False
                End If
                ldtQuery.Dispose()
            End If
            Return True
        Catch ex As Exception
            gsubErrorHandler(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Looks up an ISIN record for the client and firm, then appends it as a new grid row unless a
    ''' row with the same ISIN and depository already exists. Values are written to the row whose
    ''' handle the caller passes, so the caller must pass the handle of the row meant to receive
    ''' them.
    ''' </summary>
    Private Sub fSubAddIsinQuantity(ByVal pnpCurrentRowhandle As Integer)
        Dim lcstr As String = ""
        Dim lcclientToId As String = ""
        Dim lcclientCMBroker As String = ""
        Dim lcclientDpId As String = ""
        Dim lnpTotalExecution As Integer = 0
        Dim lnpbalance As Integer = 0
        Dim ldtQuery As DataTable = New DataTable()
        Dim lblnvalidate As Boolean = False

        lcstr = String.Empty
        ' Doubling single quotes keeps the value inside its quoted literal; for example, A'B
        ' becomes A''B.
        lcstr = "SELECT dpname, dpid, isin, CCMNAME FROM cmbroker_dp_setup where id='" & Replace(gfrmClientMaster.lcstockdummy, "'", "''") & "'"
        If gnpServiceidentification = 1 Then
            gcRandomToken = CStr(Rnd())
            lcstr = lcstr & gcSqlTokenSeparator & gcRandomToken
            Logger.WriteLog(LogCategory.DEBUG, gcSqlLogPrefix & lcstr)
            lcstr = CommonCryptoEngine.EncryptSql(lcstr, gcSqlCryptoKey)
        End If
        lcclientToId = moValidator.GetRecord(lcstr, CInt(gnpServiceidentification))
        ' An empty lookup result falls back to mnpcommonclientnumber as the client id used in the
        ' ISIN query.
        If lcclientToId = "" Then
            lcclientToId = mnpcommonclientnumber
        End If
        lcstr = String.Empty
        lcstr += gcSqlIsinPart01
        lcstr += gcSqlIsinPart02
        lcstr += gcSqlIsinPart03
        lcstr += gcSqlIsinPart04
        lcstr += gcSqlIsinPart05
        lcstr += gcSqlIsinPart06
        lcstr += gcSqlIsinPart07
        lcstr += gcSqlIsinPart08
        lcstr += gcSqlIsinPart09
        lcstr += gcSqlIsinPart10
        lcstr += gcSqlIsinPart11
        lcstr = lcstr & gcSqlIsinToId & Replace(lcclientToId, "'", "''") & gcSqlIsinToIdEnd
        lcstr += gcSqlIsinPart12
        ' The same firm name is used for both the from bound and the to bound.
        lcstr = lcstr & gcSqlIsinFirmFrom & Replace(loUsrLDDetails.leldfirmname.EditValue.ToString, "'", "''") & "'"
        lcstr = lcstr & gcSqlIsinFirmTo & Replace(loUsrLDDetails.leldfirmname.EditValue.ToString, "'", "''") & "'"

        ' Under Option Compare Text, "true" or "TRUE" in setup slot 16 also enables the extra
        ' filter.
        If gaoClientSetup(16) = "True" Then
            lcstr += gcSqlIsinSetupFilter
        End If

        lcstr += gcSqlIsinEnd
        If gnpServiceidentification = 1 Then
            gcRandomToken = CStr(Rnd())
            lcstr = lcstr & gcSqlTokenSeparator & gcRandomToken
            Logger.WriteLog(LogCategory.DEBUG, gcSqlLogPrefix & lcstr)
            lcstr = CommonCryptoEngine.EncryptSql(lcstr, gcSqlCryptoKey)
        End If
        ldtQuery = gfunGetDataTable(lcstr, gccConnString, gnpVersionControl, gacgnpSerialKey(0), lcclientCMBroker, gnpServiceidentification)

        ' Only the first result row is used. A result with no rows shows gcMsgIsinNotFound and
        ' adds nothing.
        If ldtQuery.Rows.Count > 0 Then
            For i As Integer = 0 To loUsrLDDetails.grVwdpdetails.RowCount - 1 Step 1
                If loUsrLDDetails.grVwdpdetails.GetRowCellValue(i, gcColIsin).ToString().Trim() = ldtQuery.Rows(0)(gcColIsin).ToString().Trim() And loUsrLDDetails.grVwdpdetails.GetRowCellValue(i, gcColDepository).ToString().Trim() = ldtQuery.Rows(0)(gcColDepository).ToString().Trim() Then
                    lnpTotalExecution += 1
                End If

                ' The method returns at the first matching row, so the grid is left unchanged and
                ' ldtQuery is not disposed on that path.
                If lnpTotalExecution >= 1 Then
                    lblnvalidate = True
                    Return
                End If
            Next
            If lblnvalidate = False Then
                ' AddNewRow followed by UpdateCurrentRow commits the new row before the cell
                ' values are set.
                loUsrLDDetails.grVwdpdetails.AddNewRow()
                Dim llbol As Boolean = DirectCast(loUsrLDDetails.grVwdpdetails, DevExpress.XtraGrid.Views.Grid.GridView).UpdateCurrentRow()
                ' Most string columns are trimmed. gcColDp04 and gcColDp08 are copied as untrimmed
                ' strings, and the columns passed without ToString keep their database types.
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColIsin, ldtQuery.Rows(0)(gcColIsin).ToString().Trim())
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDepository, ldtQuery.Rows(0)(gcColDepository).ToString().Trim())
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp03, ldtQuery.Rows(0)(gcColDp03).ToString().Trim())
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp04, ldtQuery.Rows(0)(gcColDp04).ToString())
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp05, ldtQuery.Rows(0)(gcColDp05).ToString().Trim())

                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp06, ldtQuery.Rows(0)(gcColDp06).ToString().Trim())
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp07, ldtQuery.Rows(0)(gcColDp07).ToString().Trim())
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp08, ldtQuery.Rows(0)(gcColDp08).ToString())
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp09, ldtQuery.Rows(0)(gcColDp09).ToString().Trim())
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp10, ldtQuery.Rows(0)(gcColDp10))
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp11, ldtQuery.Rows(0)(gcColDp11))
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp12, ldtQuery.Rows(0)(gcColDp12).ToString().Trim())
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp13, ldtQuery.Rows(0)(gcColDp13))
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp14, ldtQuery.Rows(0)(gcColDp14).ToString().Trim())
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp15, ldtQuery.Rows(0)(gcColDp15).ToString().Trim())
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp16, ldtQuery.Rows(0)(gcColDp16))
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp17, ldtQuery.Rows(0)(gcColDp17))
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp18, ldtQuery.Rows(0)(gcColDp18).ToString().Trim())
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp19, ldtQuery.Rows(0)(gcColDp19))
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp20, ldtQuery.Rows(0)(gcColDp20))
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp21, ldtQuery.Rows(0)(gcColDp21))
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp22, ldtQuery.Rows(0)(gcColDp22))
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp23, ldtQuery.Rows(0)(gcColDp23))
                loUsrLDDetails.grVwdpdetails.SetRowCellValue(pnpCurrentRowhandle, gcColDp24, ldtQuery.Rows(0)(gcColDp24))
            End If

            ldtQuery.Dispose()
        Else
            XtraMessageBox.Show(gcMsgIsinNotFound, gcMsgCaptionIsin, MessageBoxButtons.OK)
        End If
    End Sub

End Class
