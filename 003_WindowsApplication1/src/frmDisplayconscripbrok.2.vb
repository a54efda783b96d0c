' Supports a grid of brokerage rates per scrip on a form. An F2 handler opens a scrip search for
' privileged categories, PrGetConScripBrok checks a typed broker code against the firm list before
' entry, and getdata turns the grid into delimited text. Both query builders go through
' prmclsLdMasterDetail.getConScripBrok with the company, user category and ledger category
' globals, differing only in the mode number and the codes passed. GetNoFirmBroker supplies the
' firm list that PrGetConScripBrok sends, and BrokExistsIfFirmCnt is the shared path for rejecting
' a broker code. Option Compare Text makes = and <> string comparisons here case-insensitive,
' while .Equals calls stay ordinal.
Option Compare Text

Imports TORVEDOR
Imports System.Data.SqlClient
Imports CCMService.Infrastructure.Helpers
Imports CCMService.Constant
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity

Partial Public Class frmDisplayConScripBrok
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

    ''' <summary>
    ''' Builds the query strings for broker and scrip lookups; PrGetConScripBrok uses mode 5 and
    ''' PrGetConScripBrok_sp uses mode 1.
    ''' </summary>
    Dim prmclsLdMasterDetail As clsLdmasterdetails
    ''' <summary>
    ''' Supplies the scrip search popup and the common code-in-firm check used with the grid.
    ''' </summary>
    Dim clsexecute As CommonFuncLibrary.CommonFunction


    ''' <summary>
    ''' Runs only when all three conditions hold: the key is F2, the module category is DBA or
    ''' AdminOperations, and the focused column is the scrip code. In any other case it returns
    ''' without touching the grid.
    ''' </summary>
    Private Sub grVwConScripbrokslab_KeyDown(ByVal e As KeyEventArgs)
        If Not e.KeyCode.Equals(Keys.F2) Then
            Exit Sub
        Else
            If Not mCucat.Equals(CCMGLOBALS.CucatConst.Types.DBA) AndAlso Not mCucat.Equals(CCMGLOBALS.CucatConst.Types.AdminOperations) Then
                Exit Sub
            ElseIf Not grVwConScripbrokslab.FocusedColumn.Equals(ColScripCode) Then
                Exit Sub
            End If
            ' After the search fills the code and name cells, focus moves to the brokerage column
            ' so the rate can be typed next.
            clsexecute.ScripSearch(ColScripCode, ColScripName, grVwConScripbrokslab)
            grVwConScripbrokslab.FocusedColumn = ColBrokerage
        End If
    End Sub

    ''' <summary>
    ''' Shared rejection path: the message appears as a tooltip beside the broker code box. Code and
    ''' description are then cleared and focus returns, so a new code must be entered.
    ''' </summary>
    Private Sub BrokExistsIfFirmCnt(ByVal prmMessagestr As String)
        moCcmTooltip.ShowToolTip(ctxtBrokCode, prmMessagestr, Nothing, DevExpress.Utils.ToolTipLocation.LeftCenter, True)
        ctxtBrokCode.Text = String.Empty
        ctxtBrokDesc.Text = String.Empty
        ctxtBrokCode.Focus()
    End Sub

    ''' <summary>
    ''' Validates the broker code in ctxtBrokCode against existing rows. It exits quietly when the
    ''' code or firm list is empty or the query returns no rows.
    ''' </summary>
    Private Sub PrGetConScripBrok()
        Dim dttable As DataTable
        Dim strCon As String
        Dim intcntr As Integer
        Dim strFirm As String

        If ctxtBrokCode.Text.Trim.Equals(String.Empty) Then
            Exit Sub
        Else
            'Chcking Brokercode in Firm
            strFirm = GetNoFirmBroker()
            If strFirm.Trim.Equals(String.Empty) Then
                Exit Sub
            Else
                ' Mode 5 queries this broker across the firms in strFirm; the first column of each
                ' returned row is matched against the Firms entries below.
                strCon = prmclsLdMasterDetail.getConScripBrok(gstrCuco, 5, ctxtBrokCode.Text.Trim(), strFirm, gstrCucat, gstrLeCat)
                dttable = FillDataTable(strCon, gstrLeCat)
                If (dttable.Rows.Count = 0) Or (dttable.Rows.ToString = Nothing) Then
                    Exit Sub
                Else
                    intcntr = dttable.Rows.Count
                    ' When the row count equals the number of '~'-separated Firms entries, every
                    ' firm counts as covered. For example, Firms "01~02" gives 2 entries, so 2
                    ' returned rows trigger the all-firms message.
                    If intcntr.Equals(Firms.Split("~").Count) Then
                        BrokExistsIfFirmCnt("Brokerage Code is entered for all the Firms....")
                        Exit Sub
                    Else
                        ' Otherwise the first Firms entry whose trimmed text equals a row's
                        ' trimmed first column is reported as the duplicate; no match leaves the
                        ' code accepted.
                        Dim strFirmName As String = (From a In dttable.Rows
                                                     Join vbFirm In Firms.Split("~") On a(0).Trim Equals vbFirm.Trim
                                                     Select vbFirm).FirstOrDefault
                        If Not strFirmName Is Nothing Then
                            BrokExistsIfFirmCnt("Brokerage Code " & strFirmName & " is already entered for the Scrip...Cannot duplicate it...")
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the broker firm list with the last '~' and everything after it removed, e.g.
    ''' "01~02~" becomes "01~02". An empty result from GetFirmNumber comes back empty, which
    ''' PrGetConScripBrok treats as nothing to check. A non-empty value with no '~' gives
    ''' LastIndexOf -1, and Substring throws on that.
    ''' </summary>
    Private Function GetNoFirmBroker() As String
        Dim firm As String
        firm = GetFirmNumber(CCMGLOBALS.ddlSchemeConst._Broker, mCucat)
        If firm.Equals(String.Empty) Then
            Return String.Empty
        Else
            firm = firm.Substring(0, firm.LastIndexOf("~"))
            Return firm
        End If
    End Function

    ''' <summary>
    ''' Delegates the check to the common library, passing the scrip code and name columns, the
    ''' security scheme constant, the module category and the grid view.
    ''' </summary>
    Private Function PrCodExistsinFirm_Com() As Boolean
        Return clsexecute.CodeExitsInFirm_Common(ColScripCode, ColScripName, CCMGLOBALS.ddlSchemeConst._Security, mCucat, grVwConScripbrokslab)
    End Function


    ''' <summary>
    ''' Builds the mode 1 query for the CODE value of the given moDataTable row, with an empty firm
    ''' list; RowIndex must lie within moDataTable.Rows.
    ''' </summary>
    Private Function PrGetConScripBrok_sp(ByVal RowIndex As Integer) As String
        Dim strCon As String
        strCon = prmclsLdMasterDetail.getConScripBrok(gstrCuco, 1, moDataTable.Rows(RowIndex).Item("CODE"), "", gstrCucat, gstrLeCat)
        Return strCon
    End Function

    ''' <summary>
    ''' Serialises every grid row into one string: each trimmed cell value is followed by Chr(15),
    ''' then CRLF, then a fixed line of control characters and another CRLF. An empty grid returns
    ''' an empty string.
    ''' </summary>
    Private Function getdata() As String
        Dim strheader As String = String.Empty
        ' Commits the cell being edited so its typed value, not the previous one, is read below.
        grVwConScripbrokslab.PostEditor()
        ' DisplayUser and AdminUser rows carry 25 fields. Every other category also gets
        ' MemBroWith between sterling and sterlingtax, for 26 fields, so a reader of the string
        ' must know which layout was used. This = comparison follows Option Compare Text.
        If gstrCucat = CCMGLOBALS.CucatConst.Types.DisplayUser Or gstrCucat = CCMGLOBALS.CucatConst.Types.AdminUser Then
            For i As Integer = 0 To grVwConScripbrokslab.RowCount - 1
                strheader = strheader & (grVwConScripbrokslab.GetRowCellValue(i, "Scripcode")).ToString.Trim & Chr(15) &
                (grVwConScripbrokslab.GetRowCellValue(i, "Scripname")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "Brokerage")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "TxnCharge")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "ScripComm")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "Governance")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "IBTBrok")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "IBTTC")).ToString.Trim & Chr(15) &
                (grVwConScripbrokslab.GetRowCellValue(i, "Cashst")).ToString.Trim & Chr(15) &
                  (grVwConScripbrokslab.GetRowCellValue(i, "cashtc")).ToString.Trim & Chr(15) &
                  (grVwConScripbrokslab.GetRowCellValue(i, "case")).ToString.Trim & Chr(15) &
                  (grVwConScripbrokslab.GetRowCellValue(i, "oddst")).ToString.Trim & Chr(15) &
                  (grVwConScripbrokslab.GetRowCellValue(i, "oddtc")).ToString.Trim & Chr(15) &
                   (grVwConScripbrokslab.GetRowCellValue(i, "sterling")).ToString.Trim & Chr(15) &
                    (grVwConScripbrokslab.GetRowCellValue(i, "sterlingtax")).ToString.Trim & Chr(15) &
                    (grVwConScripbrokslab.GetRowCellValue(i, "Charge1")).ToString.Trim & Chr(15) &
                    (grVwConScripbrokslab.GetRowCellValue(i, "Charge2")).ToString.Trim & Chr(15) &
                    (grVwConScripbrokslab.GetRowCellValue(i, "Charge3")).ToString.Trim & Chr(15) &
                    (grVwConScripbrokslab.GetRowCellValue(i, "Charge4")).ToString.Trim & Chr(15) &
                    (grVwConScripbrokslab.GetRowCellValue(i, "Charge5")).ToString.Trim & Chr(15) &
                    (grVwConScripbrokslab.GetRowCellValue(i, "Charge6")).ToString.Trim & Chr(15) &
                    (grVwConScripbrokslab.GetRowCellValue(i, "Charge7")).ToString.Trim & Chr(15) &
                      (grVwConScripbrokslab.GetRowCellValue(i, "AgriStampt")).ToString.Trim & Chr(15) &
                       (grVwConScripbrokslab.GetRowCellValue(i, "STTCalcBasis")).ToString.Trim &
                      Chr(15) & (grVwConScripbrokslab.GetRowCellValue(i, "ContractBrok")).ToString.Trim &
                      Chr(15) & vbCrLf &
                Chr(06) & Chr(18) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) &
                Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(05) & vbCrLf
            Next
        Else
            ' Same layout as above plus MemBroWith after sterling. Field names must match the
            ' grid's, since GetRowCellValue returns Nothing for an unknown field and calling
            ' ToString on it throws.
            For i As Integer = 0 To grVwConScripbrokslab.RowCount - 1
                strheader = strheader & (grVwConScripbrokslab.GetRowCellValue(i, "Scripcode")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "Scripname")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "Brokerage")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "TxnCharge")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "ScripComm")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "Governance")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "IBTBrok")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "IBTTC")).ToString.Trim & Chr(15) &
                (grVwConScripbrokslab.GetRowCellValue(i, "Cashst")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "cashtc")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "case")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "oddst")).ToString.Trim & Chr(15) &
                 (grVwConScripbrokslab.GetRowCellValue(i, "oddtc")).ToString.Trim & Chr(15) &
                  (grVwConScripbrokslab.GetRowCellValue(i, "sterling")).ToString.Trim & Chr(15) &
                      (grVwConScripbrokslab.GetRowCellValue(i, "MemBroWith")).ToString.Trim & Chr(15) &
                   (grVwConScripbrokslab.GetRowCellValue(i, "sterlingtax")).ToString.Trim & Chr(15) &
                   (grVwConScripbrokslab.GetRowCellValue(i, "Charge1")).ToString.Trim & Chr(15) &
                   (grVwConScripbrokslab.GetRowCellValue(i, "Charge2")).ToString.Trim & Chr(15) &
                   (grVwConScripbrokslab.GetRowCellValue(i, "Charge3")).ToString.Trim & Chr(15) &
                   (grVwConScripbrokslab.GetRowCellValue(i, "Charge4")).ToString.Trim & Chr(15) &
                   (grVwConScripbrokslab.GetRowCellValue(i, "Charge5")).ToString.Trim & Chr(15) &
                   (grVwConScripbrokslab.GetRowCellValue(i, "Charge6")).ToString.Trim & Chr(15) &
                   (grVwConScripbrokslab.GetRowCellValue(i, "Charge7")).ToString.Trim & Chr(15) &
                         (grVwConScripbrokslab.GetRowCellValue(i, "AgriStampt")).ToString.Trim &
                      Chr(15) & (grVwConScripbrokslab.GetRowCellValue(i, "STTCalcBasis")).ToString.Trim &
                      Chr(15) & (grVwConScripbrokslab.GetRowCellValue(i, "ContractBrok")).ToString.Trim &
                      Chr(15) & vbCrLf &
                Chr(06) & Chr(18) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) &
                Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(04) & Chr(05) & vbCrLf
            Next
        End If
        ' Each row ends with two CRLF-terminated lines, so a grid of 3 rows yields 6 lines.
        Return strheader
    End Function

End Class
