' Fills the ledpid1 lookup editor from a query string built in steps, when its window handle is
' created and it has no data source yet. The string comes from getLDDirectclientmaster; when
' PRE_LIVE_CLIENT equals "PreLiveDB" it is decrypted, cut at the first pipe, extended and
' encrypted again. State and MainClientCode decide whether a firm-code part is appended. The
' result is loaded both into dtMasterDetails and into the editor. Option Compare Text makes
' comparisons such as State = "A" ignore case.
Option Compare Text
Imports clsLdDataContext
Imports System.Data.Linq
Imports System.Data.Linq.SqlClient
Imports TORVEDOR.clsLdmasterdetails
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Data.OleDb
Imports System.IO
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.XtraPrinting
Partial Public Class FrmLdDirectClientMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Dim objclsLdDirectClientMaster As TORVEDOR.clsLdmasterdetails
    ''' <summary>
    ''' Holds the same query result that is bound to ledpid1, but filled by its own getDataTable
    ''' call.
    ''' </summary>
    Dim dtMasterDetails As DataTable
    Dim MainClientCode As String
    Dim State As String

    Private Sub ledpid1_HandleCreated(sender As Object, e As EventArgs) Handles ledpid1.HandleCreated
        Try
            ' The DataSource check keeps a recreated handle from reloading the data and adding the
            ' two lookup columns again.
            If ledpid1.Properties.DataSource Is Nothing Then
                Dim strResMaster As String = ""
                Dim msgerr As String = ""
                strResMaster = objclsLdDirectClientMaster.getLDDirectclientmaster(CurrentUserCredential.companyCode, 4, "", "", CommonClientType.PRE_LIVE_CLIENT)
                If CommonClientType.PRE_LIVE_CLIENT = "PreLiveDB" Then
                    strResMaster = CCMService.Common.CommonCryptoEngine.DecryptSql(strResMaster, CommonCaption.KeyForEncryption)
                    Dim replicasplit() As String = Split(strResMaster, CommonCaption.PipeSeperator, -1, CompareMethod.Text)
                    ' Split never returns an empty array, so element 0 always exists; text after
                    ' the first pipe is dropped before new parts are appended.
                    strResMaster = replicasplit(0)
                End If
                If State = "A" Or State = "G" Then
                    ' MainClientCode wins when it is not empty; otherwise chkCmbFirm.EditValue
                    ' must be non-null, or ToString throws into the Catch.
                    If MainClientCode = "" Then
                        strResMaster = strResMaster + CommonCaption.PipeSeperator + String.Format(CommonCaption.Firm_Code_ForMasterDetail, chkCmbFirm.EditValue.ToString.Replace("{", "").Replace("}", ""))
                    Else
                        strResMaster = strResMaster + CommonCaption.PipeSeperator + String.Format(CommonCaption.Firm_Code_ForMasterDetail, MainClientCode.ToString.Replace("{", "").Replace("}", ""))
                    End If
                End If
                If CommonClientType.PRE_LIVE_CLIENT = "PreLiveDB" Then
                    Dim rndBytes(3) As Byte
                    Using rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                        rng.GetBytes(rndBytes)
                    End Using
                    ' The 4 random bytes become a UInt32, and shifting right by 8 keeps 24 bits, 0
                    ' to 16777215, so the quotient lies in [0, 1); for example 2147483648 >> 8 =
                    ' 8388608, and 8388608 / 16777216 gives "0.5".
                    CurrentUserCredential.compPreLiveDB = CStr(CSng((BitConverter.ToUInt32(rndBytes, 0) >> 8) / 16777216.0))
                    strResMaster = strResMaster + CommonCaption.PipeSeperator + CurrentUserCredential.compPreLiveDB
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Decrypted MasterData LdDirectMasterClient ====>  " & strResMaster)
                    ' The same KeyForEncryption used for decryption above encrypts the whole
                    ' appended string again.
                    strResMaster = CCMService.Common.CommonCryptoEngine.EncryptSql(strResMaster, CommonCaption.KeyForEncryption)
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Encrypted MasterData LdDirectMasterClient ====>  " & strResMaster)
                End If
                dtMasterDetails = clsYearMainDataContext.getDataTable(strResMaster, CommonClientType.LIVE_CLIENT, CurrentUserCredential.userName, CommonClientType.CLIENT_CONSTNAME(0), msgerr, CommonClientType.PRE_LIVE_CLIENT)
                With ledpid1.Properties
                    ' DisplayMember shows CustomerName while ValueMember holds CommonCode; with
                    ' AutoComplete and no dropdown, typed text completes from this list.
                    .DataSource = clsYearMainDataContext.getDataTable(strResMaster, CommonClientType.LIVE_CLIENT, CurrentUserCredential.userName, CommonClientType.CLIENT_CONSTNAME(0), msgerr, CommonClientType.PRE_LIVE_CLIENT).DefaultView
                    .SearchMode = SearchMode.AutoComplete
                    .ShowDropDown = ShowDropDown.Never
                    .ShowPopupShadow = False
                    .Columns.Add(New LookUpColumnInfo(CommonCaption.CustomerName, 20, CommonCaption.CommonDescription))
                    .Columns.Add(New LookUpColumnInfo(CommonCaption.CommonCode, 10, CommonCaption.CustomerCode))
                    .DisplayMember = CommonCaption.CustomerName
                    .ValueMember = CommonCaption.CommonCode
                End With
            End If
        Catch ex As Exception
            ' If the failure comes before DataSource is set, the check above lets a later handle
            ' creation try the load again.
            ErrorHandler.LogException(ex, Me)
        End Try
    End Sub

End Class
