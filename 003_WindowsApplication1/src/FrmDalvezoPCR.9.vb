' Option Compare Text makes every = comparison of strings in this file ignore case, including the
' encryption flag check. The file gathers approval checks for a change request on client details.
' For segment, commodity and power-of-attorney rows, it marks the current transaction as needing
' approval and sends those rows, as delimited text, to a validation query and a report. It also
' supplies request objects for profile request types, either from a shared list or newly created.
' checkRequest reads per-section change flags from the database and copies them onto the request
' objects passed in.
Option Compare Text

Imports System.ServiceModel
Imports System.Text
Imports System.Xml.Serialization
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.Office.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraTreeList
Imports TORVEDOR
Imports TORVEDOR.clsCCMCommon

Partial Public Class FrmDalvezoPCR
    Inherits XtraForm

    ''' <summary>
    ''' Profile request type values whose request object comes from getIPVRequestList instead of a
    ''' new instance.
    ''' </summary>
    Private lstProfileReqSupportedSubscriber As List(Of Integer)
    ''' <summary>
    ''' Transaction whose approval-required flags the three validators set; other code reads them.
    ''' </summary>
    Private currentTransaction As TransactionInfo
    ''' <summary>
    ''' These three fields hold the last validation query built for segments, commodities and POA,
    ''' so the same text goes to both ExecSqlValidateAuthorise and CreateReport.
    ''' </summary>
    Private sqlQuery As String
    Private sqlCommodityQuery As String
    Private sqlPoaQuery As String
    ''' <summary>
    ''' Appended after every value in the validation text and once more at its very end.
    ''' </summary>
    Private delimiterReport As String

    ''' <summary>
    ''' Runs only when a segment row is marked Deleted. Returns True when there are no segment rows
    ''' or none is deleted; returns False when validation, the report or any step fails.
    ''' </summary>
    Private Function ValidateMGTContractApproval(ByVal MGTContract As EContDietRequest, ByVal modeflag As String) As Boolean
        Try
            If MGTContract.SegmentDetail Is Nothing Then
                Return True
            End If

            Dim ErrSegRemovalStr As New StringBuilder()

            ' One deleted row is enough to require approval, but the loop below writes every
            ' segment row, not just the deleted ones.
            If MGTContract.SegmentDetail.Where(Function(x) (x.RowState = CCMService.Common.DataRowStatus.Deleted)).[Select](Function(x) x).Count() > 0 Then
                currentTransaction.SegmentApprovalReqding = clsConstants.ApprovalRequired
                For Each DR As SegmentDetail In MGTContract.SegmentDetail
                    ErrSegRemovalStr.Append(DR.Exchange & delimiterReport)
                    ErrSegRemovalStr.Append(DR.SegActivated & delimiterReport)
                    ErrSegRemovalStr.Append(DR.Flag & delimiterReport)
                    ' The firm number is repeated on each row, giving four values per row. Two
                    ' rows give two lines of four delimited values, each line ending in a pipe,
                    ' followed by one final delimiter.
                    ErrSegRemovalStr.Append(CurrentFirmNumber & delimiterReport)
                    ErrSegRemovalStr.Append("|" & vbCrLf)
                Next

                ErrSegRemovalStr.Append(delimiterReport)
                ' modeflag fills the placeholder in the resource template, and the insert fragment
                ' is added after it.
                sqlQuery = String.Format(My.Resources.sqlQuery.MGT_DetailContractConfirm, modeflag) & SQLConstant.sqlinsertReportValidateData
                ' The command is the table name, the select fragment and the query, with the row
                ' text passed alongside. A False result stops here, so no report is created.
                If Not ExecSqlValidateAuthorise(strTableValidateReport & SQLConstant.sqlselectReport & sqlQuery, ErrSegRemovalStr.ToString()) Then
                    Return False
                End If

                ' If the report fails, the wait form is hidden before message E03036 is shown. The
                ' dialog result is not used.
                If Not CreateReport(strTableValidateReport, sqlQuery) Then
                    WaitForm.Instance.Visible = False
                    Dim result As DialogResult = CCMMessageBox(MsgReader.GetString("E03036"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                End If
            End If
        Catch ex As Exception
            showErrorMessage(ex, Me)
            Return False
        End Try
        Return True
    End Function

    Private Function ValidateMGTCommodityContractApproval(ByVal MGTContract As EContDietRequest, ByVal modeflag As String) As Boolean
        Try
            If MGTContract.CommodityDetail Is Nothing Then
                Return True
            End If

            Dim ErrSegRemovalStr As New StringBuilder()

            ' Unlike the segment and POA checks, this also runs when ApprovalReqding is already
            ' set. Because Or does not short-circuit, both sides are always evaluated. It sets
            ' ApprovalReqding rather than a commodity-specific flag.
            If MGTContract.CommodityDetail.Where(Function(x) (x.RowState = CCMService.Common.DataRowStatus.Deleted)).[Select](Function(x) x).Count() > 0 Or currentTransaction.ApprovalReqding = clsConstants.ApprovalRequired Then
                currentTransaction.ApprovalReqding = clsConstants.ApprovalRequired
                ' Three values per commodity row, with no firm number.
                For Each DR As CommodityDetail In MGTContract.CommodityDetail
                    ErrSegRemovalStr.Append(DR.CommodityItem & delimiterReport)
                    ErrSegRemovalStr.Append(DR.CommFlag & delimiterReport)
                    ErrSegRemovalStr.Append(DR.CommExchange & delimiterReport)
                    ErrSegRemovalStr.Append("|" & vbCrLf)
                Next

                ErrSegRemovalStr.Append(delimiterReport)
                sqlCommodityQuery = String.Format(My.Resources.sqlQuery.MGT_CommodityContractConfirm, modeflag) & SQLConstant.sqlinsertReportValidateData
                If Not ExecSqlValidateAuthorise(strTableValidateReport & SQLConstant.sqlselectReport & sqlCommodityQuery, ErrSegRemovalStr.ToString()) Then
                    Return False
                End If

                If Not CreateReport(strTableValidateReport, sqlCommodityQuery) Then
                    WaitForm.Instance.Visible = False
                    ' Same failure path as the segment check, but with message E03062.
                    Dim result As DialogResult = CCMMessageBox(MsgReader.GetString("E03062"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                End If
            End If
        Catch ex As Exception
            showErrorMessage(ex, Me)
            Return False
        End Try
        Return True
    End Function

    Private Function ValidateMGTPOAApproval(ByVal MGTContract As ThirdPartyRequest, ByVal modeflag As String) As Boolean
        Try
            If MGTContract.PoaDetails Is Nothing Then
                Return True
            End If

            Dim ErrSegRemovalStr As New StringBuilder()

            ' As with segments, any deleted POA row sets the POA approval flag and sends every POA
            ' row.
            If MGTContract.PoaDetails.Where(Function(x) (x.RowState = CCMService.Common.DataRowStatus.Deleted)).[Select](Function(x) x).Count() > 0 Then
                currentTransaction.PoaApprovalReqding = clsConstants.ApprovalRequired
                For Each DR As PoaDetail In MGTContract.PoaDetails
                    ErrSegRemovalStr.Append(DR.Holder & delimiterReport)
                    ErrSegRemovalStr.Append(DR.PoaId & delimiterReport)
                    ErrSegRemovalStr.Append(DR.ActivationDt & delimiterReport)
                    ErrSegRemovalStr.Append(DR.DeActivationDt & delimiterReport)
                    ErrSegRemovalStr.Append(DR.StatusFlag & delimiterReport)
                    ErrSegRemovalStr.Append(DR.PoaType & delimiterReport)
                    ErrSegRemovalStr.Append(DR.DeleteFlag & delimiterReport)
                    ' Nine values per POA row; the firm number is the eighth.
                    ErrSegRemovalStr.Append(CurrentFirmNumber & delimiterReport)
                    ErrSegRemovalStr.Append(DR.PoaOptionType & delimiterReport)
                    ErrSegRemovalStr.Append("|" & vbCrLf)
                Next

                ErrSegRemovalStr.Append(delimiterReport)
                sqlPoaQuery = String.Format(My.Resources.sqlQuery.MGT_POAContractConfirm, modeflag) & SQLConstant.sqlinsertReportValidateData
                If Not ExecSqlValidateAuthorise(strTableValidateReport & SQLConstant.sqlselectReport & sqlPoaQuery, ErrSegRemovalStr.ToString()) Then
                    Return False
                End If

                If Not CreateReport(strTableValidateReport, sqlPoaQuery) Then
                    WaitForm.Instance.Visible = False
                    ' Same failure path, with message E03163.
                    Dim result As DialogResult = CCMMessageBox(MsgReader.GetString("E03163"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Return False
                End If
            End If
        Catch ex As Exception
            showErrorMessage(ex, Me)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Types listed in lstProfileReqSupportedSubscriber get the second item of getIPVRequestList's
    ''' result. Any other type gets a new t built with its parameterless constructor and cast to
    ''' RequestStructBase.
    ''' </summary>
    Private Function getProfileRequestData(Of t)(ByVal ProfileRequest As ProfileRequestType) As RequestStructBase
        Try
            Dim oRS As RequestStructBase = Nothing

            ' The enum argument is converted to Integer to search the list.
            If lstProfileReqSupportedSubscriber.Contains(ProfileRequest) Then
                oRS = (getIPVRequestList(ProfileRequest).Item2)
            Else
                oRS = CType(Activator.CreateInstance(GetType(t)), RequestStructBase)
            End If

            Return oRS
        Catch ex As Exception
            ' After showing the error the function ends without a Return, so the caller gets
            ' Nothing.
            showErrorMessage(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Builds a select from resource fragments for the current transaction, client and firm, and
    ''' runs it. It then writes each changed-flag column of the first row onto the address,
    ''' bank/DP/exposure, third-party, contract/segment and name/sign requests.
    ''' </summary>
    Public Function checkRequest(ByVal pAddType As AddressContRequest, ByVal pThridParty As ThirdPartyRequest, ByVal pBankDpExposure As BankDPExposureRequest, ByVal pEConDietSeg As EContDietRequest, ByVal pNomRequest As NomineeRequest, ByVal pNameSign As NameSignRequest) As Object
        Dim sqlQuery As String = ""
        Dim dt As New DataTable
        sqlQuery = My.Resources.sqlQuery.Selectpartieschanged
        sqlQuery += My.Resources.sqlQuery.Selectpartieschangedfirm
        sqlQuery += My.Resources.sqlQuery.Selectpartieschangedcreatedd
        sqlQuery += My.Resources.sqlQuery.Selectpartieschangedcreatedy
        sqlQuery += My.Resources.sqlQuery.SelectpartieschangedtransNo
        ' Transaction and client numbers are appended as they are.
        sqlQuery += My.Resources.sqlQuery.SelectInCceWhere & CurrentTransNumber
        sqlQuery += My.Resources.sqlQuery.Selectpartieschangedrefer & CurrentCommonClientNumber
        ' Single quotes in the firm number are doubled, so A'B is sent as A''B, and a closing
        ' quote follows it.
        sqlQuery += My.Resources.sqlQuery.Selectpartieschangedfirm2 & Replace(CurrentFirmNumber, "'", "''") & vbQuote
        If strEncryptionFlag = CCMService.Common.EncryptionFlag.ON.ToString() Then
            ' Rnd gives a Single in [0, 1). Its text is stored in ForceEncryption and appended
            ' after the query message-type tag before the whole query is encrypted.
            ForceEncryption = CStr(Rnd())
            sqlQuery += CCMService.Common.CommonCryptoEngine.MSG_TYPE_QUERY & ForceEncryption
            ' The query is logged twice, once before and once after encryption.
            Logger.WriteLog(LogCategory.DEBUG, "EncryptionFlag On For Select - " & sqlQuery)
            sqlQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(sqlQuery, CCMService.Common.CommonCryptoEngine.MSG_STYLE_REPLACE_IN_TAG)
            Logger.WriteLog(LogCategory.DEBUG, "EncryptionFlag On For Select - " & sqlQuery)
        End If

        ' The encryption flag goes along with the query to the select.
        dt = SelectRecordFromPkTable(sqlQuery, strEncryptionFlag)
        ''data retrieved from pk table and copied to the requests
        pAddType.AddressChanged = dt.Rows(0)("AddressChanged").ToString
        ' Only row 0 is read. An empty result throws here, uncaught. ToString turns DBNull into an
        ' empty string.
        pAddType.ContactChanged = dt.Rows(0)("ContactChanged").ToString
        pAddType.ProofIDChanged = dt.Rows(0)("ProofIDChanged").ToString
        pBankDpExposure.BankChanged = dt.Rows(0)("BankChanged").ToString
        pBankDpExposure.DPChanged = dt.Rows(0)("DPChanged").ToString
        pBankDpExposure.ExposureChanged = dt.Rows(0)("ExposureChanged").ToString
        pThridParty.TradingACClosureDTChanged = dt.Rows(0)("TradingACClosureDTChanged").ToString
        pThridParty.DPACClosureDTChanged = dt.Rows(0)("DPACClosureDTChanged").ToString
        ' The column name ends in Changed, but the property name does not.
        pThridParty.AuthorisationDetails = dt.Rows(0)("AuthorisationDetailsChanged").ToString
        pThridParty.ThirdPartyAuth = dt.Rows(0)("ThirdPartyAuthChanged").ToString
        pThridParty.DormACActivateChanged = dt.Rows(0)("DormACActivateChanged").ToString
        pThridParty.NewPanNoChanged = dt.Rows(0)("NewPanNoChanged").ToString
        pThridParty.PoaChanged = dt.Rows(0)("PoaChanged").ToString
        pEConDietSeg.ContractChanged = dt.Rows(0)("ContractChanged").ToString
        pEConDietSeg.OnlineDietChanged = dt.Rows(0)("OnlineDietChanged").ToString
        pEConDietSeg.SegmentChanged = dt.Rows(0)("SegmentChanged").ToString
        pEConDietSeg.SmsActiveFlag = dt.Rows(0)("SmsActiveFlag").ToString
        pEConDietSeg.AnnualIncomeChanged = dt.Rows(0)("AnnualIncomeChanged").ToString
        pEConDietSeg.CommodityChanged = dt.Rows(0)("CommodityChanged").ToString
        pNameSign.NameChanged = dt.Rows(0)("NameChanged").ToString
        pNameSign.SignChanged = dt.Rows(0)("SignChanged").ToString
    End Function

End Class
