' Part of a bank master form. It fills two lookup editors from bank-master queries when their
' handles are created, and opens browse and search dialogs to pick a ledger record. It also routes
' the toolbar operations of IZensatroOperation to the save, add, delete, edit, browse and find
' routines. Browse and find both clear the cached ledger number and head, build a ledger-number
' filter from the dialog's return string, and pass it to FindIndex. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.Export
Imports System.Data.SqlClient
Imports TORVEDOR
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity
Imports TORVEDOR.clsLdmasterdetails

Partial Public Class frmLDBankMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Supplies the query text for both lookups. It must be set before either lookup's handle is
    ''' created; otherwise the call throws, and the Catch block reports the error through
    ''' ShowErrorMessage.
    ''' </summary>
    Dim ProLdBankMaster As clsLdmasterdetails

    ''' <summary>
    ''' Cleared at the start of each browse and find, so values from an earlier selection do not
    ''' carry over.
    ''' </summary>
    Dim ldMasterNO As String
    Dim ldMasterHead As String

    Private Sub lookUpBankDetails(ByVal sender As Object, ByVal e As EventArgs) Handles leasbaaccount.HandleCreated
        Dim strQuery As String = ""
        Dim dtDetails As String = ""
        Try
            ' Loads the lookup only once. HandleCreated can fire again if the handle is recreated,
            ' and without this guard a second display column would be appended.
            If leasbaaccount.Properties.DataSource Is Nothing Then
                ' The second argument selects which query getLDBankMaster builds. This lookup
                ' passes 5, while the branch lookup below passes 4.
                strQuery = ProLdBankMaster.getLDBankMaster(UserAdmin.RET_COMP_CODE, 5, "", "", gCCMSERVICE)

                Dim dtbankmaster As DataTable = GetDataTable(strQuery, gCCMSERVICE)
                leasbaaccount.Properties.DataSource = dtbankmaster.DefaultView
                With leasbaaccount.Properties
                    .TextEditStyle = TextEditStyles.HideTextEditor
                    .SearchMode = SearchMode.AutoComplete
                    .Columns.Add(New LookUpColumnInfo(clmBankNm, 20, clmBankNm))
                    .DisplayMember = clmBankNm
                    ' Both lookups store the same CLMSBABRCODE value but show different columns:
                    ' this one shows the bank name, the other shows CLMBABRCODE.
                    .ValueMember = CLMSBABRCODE
                    .ShowPopupShadow = False

                End With
            End If
        Catch E1 As Exception
            ShowErrorMessage(E1, Me)
        End Try
    End Sub

    Private Sub lookUpBank(ByVal sender As Object, ByVal e As EventArgs) Handles lealphaaccount.HandleCreated
        Dim strQuery As String = ""
        Dim dtDetails As String = ""
        Try
            If lealphaaccount.Properties.DataSource Is Nothing Then
                strQuery = ProLdBankMaster.getLDBankMaster(UserAdmin.RET_COMP_CODE, 4, "", "", gCCMSERVICE)

                Dim dtbankmaster As DataTable = GetDataTable(strQuery, gCCMSERVICE)
                lealphaaccount.Properties.DataSource = dtbankmaster.DefaultView
                With lealphaaccount.Properties
                    .TextEditStyle = TextEditStyles.HideTextEditor
                    .SearchMode = SearchMode.AutoComplete
                    .Columns.Add(New LookUpColumnInfo(CLMBABRCODE, 20, clmBranch))
                    .DisplayMember = CLMBABRCODE
                    .ValueMember = CLMSBABRCODE
                    .ShowPopupShadow = False

                End With
            End If
        Catch E1 As Exception
            ShowErrorMessage(E1, Me)
        End Try
    End Sub

    Private Sub frmLdBankMaster_Browse()

        ldMasterNO = ""
        ldMasterHead = ""

        Dim strQuery As String = GetDisplayQuery(2)

        Dim fBrow As New FrmCommonBrowse
        With fBrow
            .pcBrowFormCap = cDocStatus.CommmonBrowseCaption & Me.Text
            .pcColWidth = cDocStatus.CommmonBrowseCloumnwidth
            .pcBrowQuery = strQuery
            .pcBrowseInputString = "2,0,7"
            .mbmultivalue = True
            .ShowDialog(Me)
            .Dispose()

            ' A Nothing return string means no record was chosen, so nothing is filtered.
            If .pcBrowRetString Is Nothing Then
                Exit Sub
            End If
        End With
        ' The return string must split into at least two parts. The first part goes to FindIndex,
        ' and the second is the ledger number. For example, a second part of 12 gives the filter
        ' "cColLedgerNo = 12 ", with the value inserted unquoted.
        Dim mRetDetails() As String = Split(fBrow.pcBrowRetString, cDocStatus.ReturnStringSeparater)
        If mRetDetails.Count > 1 Then
            Dim filter As String = cColLedgerNo & " = " + mRetDetails(1) + " "
            FindIndex(filter, mRetDetails(0), True, False)
        End If
    End Sub
    Private Sub frmLdBankMaster_find()

        ldMasterNO = ""
        ldMasterHead = ""

        Dim strQuery As String = GetDisplayQuery(3)

        ' When the service flag equals EncryptField, the stored query is decrypted first.
        ' Everything from SearchingOrderByStr onward is then dropped, so the search dialog
        ' receives the query without its ordering part.
        If gCCMSERVICE = cDocStatus.EncryptField Then
            strQuery = CCMService.Common.CommonCryptoEngine.DecryptSql(strQuery, cDocStatus.CellageValue)
            Dim mQryPara() As String = Split(strQuery, cDocStatus.SearchingOrderByStr)
            strQuery = mQryPara(0)
        End If

        Dim fBrow As New frmCommonSearch
        With fBrow
            .pcSearchFormCap = cDocStatus.CommmonSearchCaption & " " & Me.Text
            .pcColWidth = cDocStatus.CommmonBrowseCloumnwidth
            .Height = 348
            .SearchSQL = strQuery
            .SearchFiledsList = cDocStatus.CommonSearchColList
            .ShowDialog(Me)
            .Dispose()
        End With

        ' If the search returns fewer than two parts, FindIndex is skipped and the form's position
        ' is left as it was.
        Dim mRetDetails() As String = Split(fBrow.pcSearchRetString, cDocStatus.ReturnStringSeparater)
        If mRetDetails.Count > 1 Then
            Dim filter As String = cColLedgerNo & " = " + mRetDetails(1) + " "
            FindIndex(filter, mRetDetails(0), True, False)
        End If
    End Sub
#Region "IZensatroOperation Interface Method "
    Sub frmSavem() Implements IZensatroOperation.frmsave
        frmSaveData()
    End Sub
    Sub frmAddl() Implements IZensatroOperation.frmadd
        frmAddData()
    End Sub
    Sub frmbrowsem() Implements IZensatroOperation.frmbrowse
        Call frmLdBankMaster_Browse()
    End Sub
    Sub frmdeletem() Implements IZensatroOperation.frmdelete
        Call frmDeleteData()
    End Sub
    Sub frmEditm() Implements IZensatroOperation.frmedit
        Call frmEditData()
    End Sub
    Sub frmGotom() Implements IZensatroOperation.frmgoto

    End Sub
    Sub frmFindm() Implements IZensatroOperation.frmFind
        Call frmLdBankMaster_find()
    End Sub
    Sub frmExcelm() Implements IZensatroOperation.frmExcel

    End Sub
    Sub frmRefreshm() Implements IZensatroOperation.frmrefresh

    End Sub
    Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub
#End Region

#Region "IOperationRole Interface Method"
    ''' <summary>
    ''' Describes this form to the role system by combining the bank master, module and details
    ''' constants with the form instance.
    ''' </summary>
    Public Function GetOperationRole() As FormControls.CCMRole Implements TORVEDOR.IOperationRole.GetOperationRole
        Return New FormControls.CCMRole(cDocStatus.LDBankMaster, cDocStatus.ldModule, cDocStatus.LdDetails, Me)
    End Function
#End Region

End Class
