' Loads a derivative instrument's master record into this form's edit controls and fills the
' derivatives and firm-number grids from queries built by objBravaNixs and run through
' objCommFun.GetSelectRecord. M_SubGetDerivativeMast keeps the tag series name and related price
' code from its first row in form-level fields, and it must run its master query before its series
' query, because the series query is keyed by that tag. M_SubGEtFriNumber loads the full
' firm-number list into a grid and ticks the firms linked to a given code.
' M_SubGetFirmNumberDerivatives can replace the derivatives grid with rows built from firm
' details. A Validating handler keeps the underlying field from being left blank.
Option Compare Text

Imports System.Data
Imports DevExpress.XtraEditors

Partial Public Class FrmBravaNixsMaster
    Inherits XtraForm

#Region "Ticket-202304100023"



    ''' <summary>
    ''' Gets query text from getBravaNixsMast with selector 8, the instrument type and the optional
    ''' search code, then runs it with GetSelectRecord. Only row 0 of the result is copied into the
    ''' controls, so any further rows are ignored.
    ''' </summary>
    Private Sub M_SubGetDerivativeMast(ByVal pInstrumentType As String, Optional ByVal pSearchCode As String = Nothing)
        Try
            Dim dsMaster As String = ""
            Dim pErrorMsg As String = ""
            dsMaster = (objBravaNixs.getBravaNixsMast(gstrClientAccountCode, 8, pInstrumentType, "", pSearchCode, gstrClientLevel))
            Dim ObjMaf As New DataTable
            ObjMaf = objCommFun.GetSelectRecord(dsMaster, gConMF, gConAdo, gstrDBName(0), pErrorMsg, gstrClientLevel)

            ' Both fields are cleared before the lookup so that, when no row is found, values from
            ' a previously loaded instrument do not feed the series query below.
            strTagSeriesOnScript = ""
            strRelScripPriceCode = ""
            ' If the query returns no rows, every control keeps whatever it showed before, and
            ' only the two fields above are reset.
            If ObjMaf.Rows.Count > 0 Then
                cTxtFoUnderlying.Text = ObjMaf.Rows(0)("SearchCode").ToString.Trim
                strRelScripPriceCode = ObjMaf.Rows(0)("RelScripPriceCode").ToString.Trim
                strTagSeriesOnScript = ObjMaf.Rows(0)("TagSeriesOnScriptName").ToString.Trim
                cTxtSearchCode.Text = ObjMaf.Rows(0)("FOSearchCode").ToString.Trim
                cTxtContractMul.Text = ObjMaf.Rows(0)("ContractMultiplier").ToString.Trim
                LeInstrumentType.Text = ObjMaf.Rows(0)("InstrumentType").ToString.Trim
                cTxtBaseUnit.Text = ObjMaf.Rows(0)("NSEBaseUnit").ToString.Trim
                cTxtTradeableLot.Text = ObjMaf.Rows(0)("NSETradeableLot").ToString.Trim
                CcboUnitOfMeasurement.Text = ObjMaf.Rows(0)("UnitOfMeasurement").ToString.Trim
                CcboUnitofTrading.Text = ObjMaf.Rows(0)("NSEUnitofTrading").ToString.Trim
                SpContractPeriod.Text = ObjMaf.Rows(0)("ContractPeriod").ToString.Trim
                LeCashSearchCode.Text = ObjMaf.Rows(0)("RelScripSearchCode").ToString.Trim
                ' Flag columns go through CheckEditSetForMVC rather than ToString so that the
                ' check editors receive an edit value instead of raw text.
                chkExcludeSTT.EditValue = CheckEditSetForMVC(Of String)(ObjMaf.Rows(0)("ExcludeInFOPnL"))

                cTxtBloomberg.Text = ObjMaf.Rows(0)("BBGCode").ToString.Trim
                cTxtCUSIP.Text = ObjMaf.Rows(0)("CUSIP").ToString.Trim
                cTxtSeedol.Text = ObjMaf.Rows(0)("SEDOL").ToString.Trim
                cTxtReuters.Text = ObjMaf.Rows(0)("ReutersCode").ToString.Trim
                cTxtNumPrice.Text = ObjMaf.Rows(0)("ConvNumPrice").ToString.Trim
                cTxtNumerator.Text = ObjMaf.Rows(0)("Numerator").ToString.Trim
                cTxtDenom.Text = ObjMaf.Rows(0)("Denominator").ToString.Trim
                cTxtDPrice.Text = ObjMaf.Rows(0)("ConvDenomPrice").ToString.Trim

                DtContractExpiry.Text = ObjMaf.Rows(0)("ExpiryHoldingPeriod").ToString.Trim
                ChkRMSFee.EditValue = CheckEditSetForMVC(Of String)(ObjMaf.Rows(0)("IsExpiryDate"))
                ChkRMSFee.EditValue = CheckEditSetForMVC(Of String)(ObjMaf.Rows(0)("IsExpiryMonth"))


                ' The IsPhysicalSett column is written here as combo text and again below as a
                ' check value.
                CcboCompulsoryDemat.Text = ObjMaf.Rows(0)("IsPhysicalSett").ToString.Trim

                ChkRMSFee.EditValue = CheckEditSetForMVC(Of String)(ObjMaf.Rows(0)("IsPhysicalSett"))
                cmbcommoditygroup.Text = CheckEditSetForMVC(Of String)(ObjMaf.Rows(0)("IsCommodity"))
                chkPhysical.EditValue = CheckEditSetForMVC(Of String)(ObjMaf.Rows(0)("IsDematable"))


                ctxtShortScripName.Text = ObjMaf.Rows(0)("ShortScripName").ToString.Trim
                ctxtexchangetoken.Text = ObjMaf.Rows(0)("NseExPriceCode").ToString.Trim

                ctxtClearingCode.Text = ObjMaf.Rows(0)("NseClearingCode").ToString.Trim
                ctxtBSEFTradingCode.Text = ObjMaf.Rows(0)("BseFPriceCode").ToString.Trim

            End If

            ' Selector 9 is keyed by the tag captured from the master row. The grid is rebound
            ' only when rows come back, so an empty result leaves the earlier grid contents in
            ' place.
            Dim strDerivativesMast As String = ""
            strDerivativesMast = (objBravaNixs.getBravaNixsMast(gstrClientAccountCode, 9, strTagSeriesOnScript, "", "", gstrClientLevel))
            Dim objDerivativesMast As New DataTable
            objDerivativesMast = (objCommFun.GetSelectRecord(strDerivativesMast, gConMF, gConAdo, gstrDBName(0), pErrorMsg, gstrClientLevel))
            If objDerivativesMast.Rows.Count > 0 Then
                grConDerivativesMaster.DataSource = objDerivativesMast
                M_SubGetGridLayOut(grVwDerivativesMast)
            End If

        Catch ex As Exception
            ' Any exception is passed to M_SubHandleError along with this form and is not
            ' rethrown, so callers continue as if the load finished.
            M_SubHandleError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Always reloads the full firm list into objgetFirmNumber and its grid. When pFrNumber is
    ''' non-empty, it also fetches the linked firm numbers with selector 10 and pDecision, and sets
    ''' FRSelect to 1 on the matching rows. Both tables are form-level fields that other code can
    ''' read.
    ''' </summary>
    Private Sub M_SubGEtFriNumber(ByVal pFrNumber As String, Optional ByVal pDecision As String = Nothing)
        Try

            Dim strFirmNumber As String = ""
            Dim strErrormsg As String = ""
            strFirmNumber = objBravaNixs.getALLFirmnumber(gstrClientAccountCode, 1, gstrClientLevel)
            objgetFirmNumber = objCommFun.GetSelectRecord(strFirmNumber, gConMF, gConAdo, gstrDBName(0), strErrormsg, gstrClientLevel)
            ' Setting DataSource to Nothing first makes the grid rebind even when the same table
            ' instance is assigned again.
            grConFirmNumber.DataSource = Nothing
            grConFirmNumber.DataSource = objgetFirmNumber

            If pFrNumber <> "" Then
                Dim strFirmNumberCombo As String = ""
                Dim strErrormsgCombo As String = ""
                strFirmNumberCombo = objBravaNixs.getBravaNixsMast(gstrClientAccountCode, 10, pFrNumber, "", pDecision, gstrClientLevel)
                objgetFirmNumberCombo = objCommFun.GetSelectRecord(strFirmNumberCombo, gConMF, gConAdo, gstrDBName(0), strErrormsgCombo, gstrClientLevel)
                If objgetFirmNumberCombo IsNot Nothing Then
                    If objgetFirmNumberCombo.Rows.Count > 0 Then

                        Dim rowCount As Integer = objgetFirmNumberCombo.Rows.Count
                        For i As Integer = 0 To rowCount
                            ' Maps the decimal value 1 to checked and 0 to unchecked, and shows
                            ' nulls as unchecked, so FRSelect values display as ticks.
                            With RepositoryItemCheckEdit1
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                                .NullText = 0D
                            End With
                            ' Inner join on FirmNumbers that yields rows of the full list. For
                            ' example, if the full list holds A, B and C and the linked set holds
                            ' B, only B is returned and ticked.
                            Dim results = From dtNew As DataRow In objgetFirmNumber.Rows
                                          Join dt As DataRow In objgetFirmNumberCombo.AsEnumerable
                                          On dtNew("FirmNumbers") Equals dt("FirmNumbers")
                                          Select dtNew
                            ' ToList materialises the join before any rows are modified, so
                            ' writing FRSelect does not disturb the enumeration.
                            For Each dr As DataRow In results.ToList
                                dr("FRSelect") = 1

                            Next

                            ' Rebinding and reassigning the ColumnEdit makes the grid show the
                            ' updated FRSelect values with the check editor.
                            grConFirmNumber.DataSource = objgetFirmNumber
                            GrVwFirmNumber.Columns("FRSelect").ColumnEdit = RepositoryItemCheckEdit1

                        Next
                        ' The text is cleared and then set from the first linked row's
                        ' FirmNumberGroupCode, and group codes on the other linked rows are not
                        ' used.
                        ChkCmbFirmName.Text = ""
                        ChkCmbFirmName.Text = objgetFirmNumberCombo.Rows(0)("FirmNumberGroupCode").ToString.Trim
                    End If
                End If

            End If


        Catch ex As Exception
            M_SubHandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Does its work only when gstrLoadClick is empty. It runs selector 3 with the firm numbers
    ''' from ChkCmbFirmName, builds a five-column table with two rows per returned detail row, and
    ''' binds that table to the derivatives grid in place of the series data.
    ''' </summary>
    Private Sub M_SubGetFirmNumberDerivatives()
        Try
            If gstrLoadClick = "" Then
                Dim strFirmDetails As String = ""
                Dim strErrormsg As String = ""
                Dim strFirmNumbers As String = ""
                If gstrLoadClick = "" Then
                    strFirmNumbers = ChkCmbFirmName.EditValue.ToString.Replace("", "")
                Else
                    strFirmNumbers = strRelScripPriceCode
                End If
                If strFirmNumbers.EndsWith("") Then
                    strFirmNumbers = strFirmNumbers.Substring(0, strFirmNumbers.Length - 1)
                End If
                ' The firm-number string goes in the fifth argument of getBravaNixsMast, the same
                ' position that carries the search code in the selector 8 call.
                strFirmDetails = objBravaNixs.getBravaNixsMast(gstrClientAccountCode, 3, "", "", strFirmNumbers, gstrClientLevel)
                objgetFirmDetails = objCommFun.GetSelectRecord(strFirmDetails, gConMF, gConAdo, gstrDBName(0), strErrormsg, gstrClientLevel)
                Dim dtFirmDerivatives As New DataTable
                Dim drNew As DataRow
                Dim dcColumn1 As New DataColumn("", System.Type.GetType(""))
                Dim dcColumn2 As New DataColumn("", System.Type.GetType(""))
                Dim dcColumn3 As New DataColumn("", System.Type.GetType(""))
                Dim dcColumn4 As New DataColumn("", System.Type.GetType(""))
                Dim dcColumn5 As New DataColumn("", System.Type.GetType(""))
                dtFirmDerivatives.Columns.Add(dcColumn1)
                dtFirmDerivatives.Columns.Add(dcColumn2)
                dtFirmDerivatives.Columns.Add(dcColumn3)
                dtFirmDerivatives.Columns.Add(dcColumn4)
                dtFirmDerivatives.Columns.Add(dcColumn5)
                drNew = dtFirmDerivatives.NewRow
                For intRow As Integer = 0 To objgetFirmDetails.Rows.Count - 1
                    dtFirmDerivatives.Rows.Add(objgetFirmDetails.Rows(intRow)("").ToString, "", "", "", "")
                    dtFirmDerivatives.Rows.Add(objgetFirmDetails.Rows(intRow)("").ToString, "", "", "", "")
                Next
                ' Replaces whatever M_SubGetDerivativeMast bound earlier, and the grid layout is
                ' reapplied to the new table.
                grConDerivativesMaster.DataSource = Nothing
                grConDerivativesMaster.DataSource = dtFirmDerivatives
                M_SubGetGridLayOut(grVwDerivativesMast)
            End If
        Catch ex As Exception
            M_SubHandleError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Although named for the form, this handles cTxtFoUnderlying's Validating event. Blank text
    ''' sets e.Cancel, which keeps focus in the field and shows the warning tooltip. The check is
    ''' skipped when gstrLoadClick equals EnumClick.btnTemp.
    ''' </summary>
    Private Sub FrmBravaNixsMaster_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtFoUnderlying.Validating
        Try
            If cTxtFoUnderlying.Text = "" And gstrLoadClick <> EnumClick.btnTemp Then
                gobjToolTip.ShowToolTip(cTxtFoUnderlying, strValidateFoUnderlyingMsg, System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            M_SubHandleError(ex, Me)
        End Try
    End Sub



#End Region

End Class
