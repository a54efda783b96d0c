' Prepares two grids on the client master form from the current selections and system parameters.
' SetStockHoldetails acts only when system parameter 16 equals LDMF. It sets repository lookups
' keyed on the firm short name chosen in the LD details control, fills six condition rows of the
' stock-holding grid with fixed operators and table markers, then sets column editability from the
' multiple-check box. SetDummyGrid builds a query from the selected account type, encrypts it when
' the encrypt flag is 1, runs it through CommonUI.GetTRecpbyMst and binds the result to the dummy
' grid. Option Compare Text makes "=" between strings case-insensitive, while String.Contains
' stays ordinal.
Option Compare Text
Imports WindowsApplication1.CCMService
Imports WindowsApplication1.CCMService.Authenticate
Imports DevExpress.XtraGrid
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.ServiceModel
Imports System.Web
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Disable Warning IDE1006 ' Naming Styles

#Enable Warning IDE1006 ' Naming Styles


    ''' <summary>
    ''' Fills the stock-holding condition grid for LDMF systems; for any other parameter value it
    ''' returns without touching the grid.
    ''' </summary>
    Public Sub SetStockHoldetails()
        Dim loSHdt As DataTable
        Dim lsSql As String = ""
        Dim lsWhere As String = ""
        Try
            If gaSysParams(16) = GeneralConstants.LDMF Then
                Dim lsFldName As String = "FIRM_SHORT_NAME"
                Dim lsleval As String = Convert.ToString(loUsrLDDetails.leldfirmname.EditValue).Trim()
                Dim lsFldName1 As String = ""
                Dim lsleval1 As String = ""
                ' Both lookup calls end up receiving FIRM_SHORT_NAME as the field and the trimmed
                ' firm editor value as the value, with the other pair blank; the second call only
                ' swaps which variables carry them.
                SetRepoGridLookupEdit(lsFldName, lsleval, lsFldName1, lsleval1)

                lsFldName1 = "FIRM_SHORT_NAME"
                lsleval1 = Convert.ToString(loUsrLDDetails.leldfirmname.EditValue).Trim()
                lsleval = ""
                lsFldName = ""
                SetRepoGridLookupEdit(lsFldName1, lsleval1, lsleval, lsFldName)

                lsFldName = "N_FIRMNO"
                lscondFld(lsFldName)
                ' Row handles 0 to 5 are written directly, so the view must already show at least
                ' six rows in the intended order.
                loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(0, "OPERATOR", "AND")
                loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(1, "OPERATOR", "OR")
                loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(2, "OPERATOR", "OR")
                loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(3, "OPERATOR", "AND")
                loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(4, "OPERATOR", "AND")
                loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(5, "OPERATOR", "AND")


                ' Every one of the six rows gets the same markers: holder type 0, and "C" in each
                ' table field except REPO_CLIENTKEY, which gets "N".
                For i As Integer = 0 To 5
                    loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(i, "DOC_HOLDER_TYPE", 0)
                    loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(i, "TABLE_LABEL", "C")
                    loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(i, "TABLE_NAME", "C")
                    loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(i, "CLIENT_TABLE", "C")
                    loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(i, "REPO_TABLE_LABEL", "C")
                    loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(i, "REPO_TABLE_NAME", "C")
                    loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(i, "REPO_CLIENT_TABLE", "C")
                    loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(i, "CLIENTKEY", "C")
                    loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(i, "REPO_CLIENTKEY", "N")
                    loUsrStockHolding.GrVwBankChgDet.SetRowCellValue(i, "REPO_TABLE_CODE", "C")
                Next

                ' ReadOnly flags set here are cleared again by the other branch, which also
                ' turns on the view-wide Editable switch.
                If loUsrStockHolding.chkMultipleCheck.Checked Then
                    ' The loop covers every column, including those just filled, so with the
                    ' multiple check on, no column can be edited.
                    For liCol As Integer = 0 To loUsrStockHolding.GrVwBankChgDet.Columns.Count - 1
                        loUsrStockHolding.GrVwBankChgDet.Columns(liCol).OptionsColumn.ReadOnly = True
                    Next
                Else
                    For liCol As Integer = 0 To loUsrStockHolding.GrVwBankChgDet.Columns.Count - 1
                        loUsrStockHolding.GrVwBankChgDet.Columns(liCol).OptionsColumn.ReadOnly = False
                    Next
                    loUsrStockHolding.GrVwBankChgDet.OptionsBehavior.Editable = True
                End If

            End If
        Catch ex As Exception
            ' Errors are logged and swallowed, so the grid may be only partly set up.
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub


    Public Sub SetDummyGrid()
        Dim loDtDummy As DataTable
        Dim lsSql As String = ""
        Dim lsErrMsg As String = ""
        Try

            ' An empty account type leaves the dummy grid as it was. The comparisons below use
            ' late binding on EditValue, and And does not short-circuit, so both conditions are
            ' evaluated.
            If (leAcType.EditValue Is Nothing) Then
                Return
            End If

            If (leAcType.EditValue = 3 And gaSysParams(16) = GeneralConstants.LDMF) Then
                lsSql = String.Empty
                ' "where 1=2" returns no rows, so this branch yields only the column layout. Its
                ' aliases match the other branch (CODE, NAME, UCC, ACCODE, C_CLTCD, CS_D_NAMEPF,
                ' n_firmno, ACC_CAT, c_usrid), so the grid sees the same columns either way.
                lsSql += vbCrLf + " Select   n_firmno CODE ,CDSL_FIRMNAME NAME, CDSLBSENO UCC,C_CCMCODE ACCODE,C_CLTCD,CS_D_NAMEPF,n_firmno "
                lsSql += vbCrLf + " ,case when C_USRTP='068' then 'DD'"
                lsSql += vbCrLf + " when C_USRTP='069' then 'DP-CLIENT'"
                lsSql += vbCrLf + " when C_USRTP='011' then 'DD'"
                lsSql += vbCrLf + " end as ACC_CAT,c_usrid from ccmm003 where 1=2"

            Else
                lsSql = String.Empty
                ' NAME joins description and code with ||; for example, description Retail and
                ' code R1 give "Retail (R1)". The constant columns pad each row to the shape of
                ' the LDMF query.
                lsSql += vbCrLf + " Select A.NACTYPECODE CODE,max(C.CACCATDESC)||' ('||max(A.CACCATCODE)||')' NAME,' ' UCC "
                lsSql += vbCrLf + " ,max(A.NACTYPECODE) ACCODE,max(A.CACCATCODE) C_CLTCD,max(C.CACCATDESC) CS_D_NAMEPF,0 n_firmno "
                lsSql += vbCrLf + " ,' ' ACC_CAT,' ' c_usrid "

                lsSql += vbCrLf + " From DEFACCAT A"
                lsSql += vbCrLf + " INNER JOIN DEFACCON B ON B.CACCATCODE = A.CACCATCODE"
                lsSql += vbCrLf + " INNER JOIN DEFACCATMST C ON A.CACCATCODE = C.CACCATCODE"

                ' Only types 1 to 7 add a filter. Any other value leaves the query without a
                ' Where, and the company filter below then starts one itself.
                If leAcType.EditValue = 1 Then
                    lsSql += vbCrLf + " Where A.NACTYPECODE=1"
                ElseIf leAcType.EditValue = 2 Then
                    lsSql += vbCrLf + " Where A.NACTYPECODE=2"
                ElseIf leAcType.EditValue = 3 Then
                    lsSql += vbCrLf + " Where A.NACTYPECODE=3"
                ElseIf leAcType.EditValue = 4 Then
                    lsSql += vbCrLf + " Where A.NACTYPECODE=4"
                ElseIf leAcType.EditValue = 5 Then
                    lsSql += vbCrLf + " Where A.NACTYPECODE=5"
                ElseIf leAcType.EditValue = 6 Then
                    lsSql += vbCrLf + " Where A.NACTYPECODE=6"
                ElseIf leAcType.EditValue = 7 Then
                    lsSql += vbCrLf + " Where A.NACTYPECODE=7"
                End If

                ' The company filter is only added when connecting directly. The GROUP BY that
                ' the max() columns need is always added.
                If geConnectionMode = ConnectionMode.Direct Then
                    ' For example, with company X the text ends in "Where A.NACTYPECODE=2 And
                    ' A.CACCATCODE='X'". Contains is case-sensitive, so it matches only the exact
                    ' " Where " text added above.
                    lsSql = lsSql + vbCrLf + If(lsSql.Contains(" Where "), " And", " Where") + " A.CACCATCODE='" + gsCompany.Trim() + "'"
                End If
                lsSql += vbCrLf + " group by A.NACTYPECODE,A.CACCATCODE"
            End If
            ' CDbl throws on a non-numeric flag, which lands in the Catch. The random suffix after
            ' "~" is added before encryption, and the plain SQL is logged first.
            If CDbl(gsEncryptFlag) = 1 Then
                gsRandomNo = CStr(Rnd())
                lsSql = lsSql + "~" + gsRandomNo
                Global.CCMService.Common.Logger.WriteLog(Global.CCMService.Common.LogCategory.Sql, "SetDummyGrid: " + lsSql)
                lsSql = Global.CCMService.Common.CommonCryptoEngine.EncryptSql(lsSql, "YOUR_SQL_KEY")
            End If
            loDtDummy = CommonUI.GetTRecpbyMst(lsSql, gsCompany, gsUserCode, gsMainDB(0), lsErrMsg, gsEncryptFlag)
            ' A Nothing result leaves the previous data source bound to the grid.
            If loDtDummy IsNot Nothing Then
                loUsrGenInfo.grConDummy.DataSource = loDtDummy.DefaultView
                loDtDummy.Dispose()
            End If

            ' The find panel is hidden whether or not the query returned data.
            loUsrGenInfo.grVwDummy.HideFindPanel()
            loDtDummy = Nothing
        Catch ex As Exception
            ' Unlike SetStockHoldetails, failures here also show the user a message before
            ' logging.
            showMsgString(GeneralConstants.ErrorOccured)
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

End Class
