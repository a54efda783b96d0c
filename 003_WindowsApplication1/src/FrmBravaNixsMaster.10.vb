' Validating handlers for the contract-entry controls of this master form. Each one cancels the
' focus change and shows an exclamation tooltip when input is missing or out of range. Most checks
' apply only while mStrCashderivativeSelected differs from DirectCompany. The search-code and
' cash-code checks ask the business object for a request string by operation number, then pass
' that string to GetDataTableFromCCMWebeService and test the DataTable it returns. Option Compare
' Text makes every string comparison here case-insensitive, including the mode comparisons.
Option Compare Text

Imports TORVEDOR.clsLdmasterdetails
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraExport
Imports DevExpress.XtraRichEdit


Partial Public Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Private BlLoadDerivativeComponents As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Holds the direct-or-derivative mode; each handler reads it to decide whether an empty field
    ''' is allowed.
    ''' </summary>
    Private mStrCashderivativeSelected As String
    Private cCCMToolTipCtrl As CCMToolTipCtrl
    ''' <summary>
    ''' In this file it is used only for the contract-expiry past-date message, so that message has
    ''' its own tooltip instance.
    ''' </summary>
    Private cCCMToolTipCtrldummy As CCMToolTipCtrl

    Private Delegate Sub InvokeHandler1()
    Private Delegate Sub InvokeHandler2()
    Private Delegate Sub InvokeHandler3()
    Private Delegate Sub InvokeHandler4()
    Private Delegate Sub InvokeHandler5()
    Private Delegate Sub InvokeHandler6()
    Private Delegate Sub InvokeHandler7()
    Private Delegate Sub InvokeHandler8()


#Region "Search Code"

    Private Sub cTxtSearchCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtSearchCode.Validating

        Try
            ' Empty text is rejected outside DirectCompany mode, and Exit Sub skips the lookup. In
            ' DirectCompany mode an empty code falls through, but it is queried only when the mode
            ' is DerivatesCompany.
            If cTxtSearchCode.Text = "" And Not (mStrCashderivativeSelected = CComboEditDirectOrDerivative.DirectCompany) Then
                cCCMToolTipCtrl.ShowToolTip(cTxtSearchCode, Indiainfo.CC_CTxtSearchCodeInvalid, System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
                Exit Sub
            End If

            ' A duplicate check: the code is rejected if the operation-7 lookup returns any row.
            ' For example, one existing match gives Rows.Count = 1, so the tooltip shows and focus
            ' stays.
            If mStrCashderivativeSelected = CComboEditDirectOrDerivative.DerivatesCompany Then

                Dim dsLdMasterdetails As String = ""
                dsLdMasterdetails = BlLoadDerivativeComponents.getBravaNixsMast(gConnection, 7, cTxtSearchCode.Text, "", "", gServiceContext)
                Dim dtLdMasterdetails As New DataTable
                Dim strIsDerivativeCashnewData As String = ""
                dtLdMasterdetails = CCMWebClient.ComFunction.GetDataTableFromCCMWebeService(dsLdMasterdetails, Domain, SecurityToken, QueryTimeOutSecurity(0), strIsDerivativeCashnewData, gServiceContext)
                If dtLdMasterdetails.Rows.Count > 0 Then
                    cCCMToolTipCtrl.ShowToolTip(cTxtSearchCode, Indiainfo.CC_CTxtSearchCodeInvalidExista, System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            OnException(ex, Me)
        End Try
    End Sub
#End Region
#Region "Contract Multiplier"

    ''' <summary>
    ''' Val reads only the leading numeric part of the text. "abc" gives 0 and is rejected, while
    ''' "5x" gives 5 and is accepted.
    ''' </summary>
    Private Sub cTxtContractMul_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtContractMul.Validating
        '"Enter the contract Multiplier"
        Try
            ' Empty text and any value of zero or less are rejected, "0.0" and "00" included.
            If (cTxtContractMul.Text = "" Or Val(cTxtContractMul.Text) <= 0) And Not (mStrCashderivativeSelected = CComboEditDirectOrDerivative.DirectCompany) Then
                cCCMToolTipCtrl.ShowToolTip(cTxtContractMul, Indiainfo.CC_CTxtContractMulInvalid, System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            OnException(ex, Me)
        End Try
    End Sub
#End Region

    Private Sub DtContractExpiry_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles DtContractExpiry.Validating
        Try
            ' An empty expiry is an error only outside DirectCompany mode. A filled-in date is
            ' checked against the current time in every mode.
            If (DtContractExpiry.Text = "") Then
                If (Not (mStrCashderivativeSelected = CComboEditDirectOrDerivative.DirectCompany)) Then
                    cCCMToolTipCtrl.ShowToolTip(DtContractExpiry, Indiainfo.CC_DtContractExpiryInvalid, System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            Else
                'check for ContractExpiry is passed live date
                If (CDate(DtContractExpiry.Text) < Date.Now) Then
                    cCCMToolTipCtrldummy.ShowToolTip(DtContractExpiry, Indiainfo.CC_DtContractExpiryLiveDateValidation, System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            OnException(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the lookup once its window handle exists, using operation 11 with an empty code. The
    ''' same column serves as both display and value member, so the selected value equals the shown
    ''' text.
    ''' </summary>
    Private Sub LeCashSearchCode_HandleCreated(sender As Object, e As System.EventArgs) Handles LeCashSearchCode.HandleCreated
        Try
            Dim dsLdMasterdetails As String = ""
            Dim strIsDerivativeCashnewData As String = ""
            dsLdMasterdetails = BlLoadDerivativeComponents.getBravaNixsMast(gConnection, 11, "", "", "", gServiceContext)
            LeCashSearchCode.Properties.DataSource = CCMWebClient.ComFunction.GetDataTableFromCCMWebeService(dsLdMasterdetails, Domain, SecurityToken, QueryTimeOutSecurity(0), strIsDerivativeCashnewData, gServiceContext)
            LeCashSearchCode.Properties.DisplayMember = Indiainfo.CC_LeCashSearchCode
            LeCashSearchCode.Properties.ValueMember = Indiainfo.CC_LeCashSearchCode
        Catch ex As Exception
            OnException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Outside DirectCompany mode, empty text is rejected before any lookup. Otherwise the text,
    ''' even when empty, is sent through operation 11 again. Only a Nothing result is rejected, so
    ''' an empty table passes.
    ''' </summary>
    Private Sub LeCashSearchCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles LeCashSearchCode.Validating
        Try
            If LeCashSearchCode.Text = "" And Not (mStrCashderivativeSelected = CComboEditDirectOrDerivative.DirectCompany) Then
                cCCMToolTipCtrl.ShowToolTip(LeCashSearchCode, Indiainfo.CC_LeCashSearchCode & "can not be empty", System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            Else
                Dim dsLdCashComponetRights As String = ""
                Dim strIsValidCashSearchCode As String = ""
                dsLdCashComponetRights = BlLoadDerivativeComponents.getBravaNixsMast(gConnection, 11, LeCashSearchCode.Text, "", "", gServiceContext)
                Dim dtLdCashSearchCode As New DataTable
                dtLdCashSearchCode = CCMWebClient.ComFunction.GetDataTableFromCCMWebeService(dsLdCashComponetRights, Domain, SecurityToken, QueryTimeOutSecurity(0), strIsValidCashSearchCode, gServiceContext)
                If dtLdCashSearchCode Is Nothing Then
                    cCCMToolTipCtrl.ShowToolTip(LeCashSearchCode, Indiainfo.CC_LeCashSearchCodeIvalid, System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            OnException(ex, Me)
        End Try
    End Sub


#Region "Contract Period"

    Private Sub SpContractPeriod_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SpContractPeriod.Validating
        'Special for Derivatives
        Try
            ' Only negative values are rejected, so "0" passes and "-1" fails. Empty or
            ' non-numeric text makes CDbl throw, and the handler then ends in OnException without
            ' cancelling.
            If CDbl(SpContractPeriod.Text) < 0 And Not (mStrCashderivativeSelected = CComboEditDirectOrDerivative.DirectCompany) Then
                cCCMToolTipCtrl.ShowToolTip(SpContractPeriod, Indiainfo.CC_SpContractPeriodInvalid, System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            OnException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Tradeable Lot"

    Private Sub cTxtTradeableLot_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cTxtTradeableLot.Validating
        'Special for Derivatives
        Try
            ' Only emptiness is checked here; any non-empty text, numeric or not, is accepted.
            If cTxtTradeableLot.Text = "" And Not (mStrCashderivativeSelected = CComboEditDirectOrDerivative.DirectCompany) Then
                cCCMToolTipCtrl.ShowToolTip(cTxtTradeableLot, Indiainfo.CC_CTxtTradeableLotInvalid, System.Drawing.SystemIcons.Exclamation.ToBitmap, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
                e.Cancel = True
            End If
        Catch ex As Exception
            OnException(ex, Me)
        End Try
    End Sub

#End Region

End Class
