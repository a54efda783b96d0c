' Runs customer and trader lookups for this form: it builds a SQL query from module-level
' settings, can add a random suffix and encrypt the query, shows the shared search dialog, and
' splits the returned delimited string into values for setValuesClient. Which lookup runs depends
' on the data source and on the category held in mCucat, which dropdownSub_Click can set before
' dropdown_Click reads it. Visibility of brMainMenu items is switched by the same data-source
' test. setChargesamount reads the charge row for the current branch and firm and copies its rate
' into grid rows whose segment matches a checked option. Option Compare Text makes every string
' comparison here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.Utils.Frames
Imports CCMService.Common

Partial Public Class frmClmastModification
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Used after each search dialog closes to clear the form's controls before the selected values
    ''' are loaded.
    ''' </summary>
    Dim comlogic As LDcommonFunctions
    Dim menuopen As Boolean

    Private Sub dropdown_Click()
        Try
            Dim mSql As String = ""

            ' The customer lookup runs only when the data-source text equals mOraDbScheme and the
            ' category is mOraCustNM; the access filter at the next test is added only when the
            ' source value equals DataSourceType.Oracle.
            If CType(mDataSource.ToString().Trim(), String) = mOraDbScheme Then
                If mCucat = mOraCustNM Then
                    mSql = ""
                    mSql = mCustTblQr
                    If mDataSource = DataSourceType.Oracle Then
                        mSql = mSql + ModuleGeneral.SetDataAcessProperty(mOraCustID, mDataAcessFiltr)
                    End If
                    ' The random suffix is added before encryption so it becomes part of the
                    ' ciphertext; the plain query is logged first and the encrypted one after, so
                    ' the log keeps both.
                    If mSecurityFlag = mFlgYes Then
                        mKey = Rnd()
                        mSql = mSql + mTrnsporttable + mKey
                        Logger.WriteLog(LogCategory.Information, mLogMessage & mSql)
                        mSql = CommonCryptoEngine.EncryptSql(mSql, mCryptScheme)
                        Logger.WriteLog(LogCategory.Information, mLogMessageEnc & mSql)
                    End If

                    Dim frmCommonSearch As New frmCommonSearch
                    frmCommonSearch.pcSearchFormCap = "CUSTOMER CODE SEARCH / SELECTION"
                    With frmCommonSearch
                        .pcColWidth = gClcode
                        .Height = 348
                        .Width = 850
                        .SearchSQL = mSql
                        .SearchFiledsList = gClcode + gClName + gFatherNameC + gPan + gBrCode
                        Dim rslt = .ShowDialog(Me)
                    End With
                    ' Controls are cleared whether or not a row was picked, so closing the dialog
                    ' without a choice still empties the form.
                    comlogic.LD_ClearControls(Me)
                    Dim aSearch() = Split(CType(frmCommonSearch.pcSearchRetString, String), gSplChr)

                    ' More than one field means a row was returned, but index 8 is read, so at
                    ' least nine fields are needed; with fewer the index error goes to the Catch
                    ' and is logged.
                    If aSearch.Count > 1 Then
                        ' Fields go in the order 2, 3, 8, 7, with gcltype as the type; for nine
                        ' fields a..i this passes c, d, i, h.
                        setValuesClient(gcltype, aSearch(2), aSearch(3), aSearch(8), aSearch(7))
                    End If
                    frmCommonSearch = Nothing
                End If
            End If
            ' The trader lookup also runs for mOraForm3RdOath; only under mOraDbScheme is it
            ' limited to the two categories mOraCucat and mOraTrdrCucat.
            If CType(mDataSource.ToString().Trim(), String) = mOraDbScheme Or CType(mDataSource.ToString().Trim(), String) = mOraForm3RdOath Then
                If mCucat = mOraTrdrCucat Then
                    mSql = ""
                    mSql = mDptTblQr
                    If CType(mDataSource.ToString().Trim(), String) = mOraDbScheme Then
                        mSql = mSql +
                               " and cucat in('" & mOraCucat & "','" & mOraTrdrCucat & "')"
                    End If
                    If mDataSource = DataSourceType.Oracle Then
                        mSql = mSql +
                               ModuleGeneral.SetDataAcessProperty(mPrimryDpBoIdFiltr, mDataAcessFiltr)
                    End If
                    If mSecurityFlag = mFlgYes Then
                        mKey = Rnd()
                        mSql = mSql + mTrnsporttable + mKey
                        Logger.WriteLog(LogCategory.Information, mLogMessage & mSql)
                        mSql = CommonCryptoEngine.EncryptSql(mSql, mCryptScheme)
                        Logger.WriteLog(LogCategory.Information, mLogMessageEnc & mSql)
                    End If
                    Dim frmCommonSearch As New frmCommonSearch
                    frmCommonSearch.pcSearchFormCap = "TRADER CODE SEARCH / SELECTION"
                    With frmCommonSearch
                        .pcColWidth = gClcode
                        .Height = 348
                        .Width = 850
                        .SearchSQL = mSql
                        .OrderBy = "clcode"
                        .SearchFiledsList = gClcode + gClName + gCucat + gAccType
                        Dim rslt = .ShowDialog(Me)
                    End With
                    comlogic.LD_ClearControls(Me)
                    Dim aSearch() = Split(CType(frmCommonSearch.pcSearchRetString, String), gSplChr)

                    If aSearch.Count > 1 Then
                        ' Trader results fill only the first three values; the last two are passed
                        ' as Nothing.
                        setValuesClient(aSearch(0), aSearch(1), aSearch(2), Nothing, Nothing)
                    End If
                    frmCommonSearch = Nothing
                End If
            End If

            ' Under mOraDbScheme only the customer-new and trader-new items stay visible;
            ' otherwise the customer-new item is hidden and trader-new and the generic new item
            ' are shown. Each item's Tag is set to its Name in both cases.
            If CType(mDataSource.ToString().Trim(), String) = mOraDbScheme Then
                For Each mTrnCtrl In brMainMenu.Items
                    If mTrnCtrl.Name = CType(mtrnctrlCustNewAdd, String) Then
                        mTrnCtrl.Visible = True
                    ElseIf mTrnCtrl.Name = CType(mtrnctrlTrdrNewAdd, String) Then
                        mTrnCtrl.Visible = True
                    Else
                        mTrnCtrl.Visible = False
                    End If
                    mTrnCtrl.Tag = mTrnCtrl.Name
                Next
            Else
                For Each mTrnCtrl In brMainMenu.Items
                    If mTrnCtrl.Name = CType(mtrnctrlCustNewAdd, String) Then
                        mTrnCtrl.Visible = False
                    ElseIf mTrnCtrl.Name = CType(mtrnctrlTrdrNewAdd, String) Then
                        mTrnCtrl.Visible = True
                    ElseIf mTrnCtrl.Name = CType(mtrnctrlNewAdd, String) Then
                        mTrnCtrl.Visible = True
                    Else
                        mTrnCtrl.Visible = False
                    End If
                    mTrnCtrl.Tag = mTrnCtrl.Name
                Next
            End If


        Catch ex As Exception
            ' Exceptions are logged with this form and not rethrown, so a failed lookup leaves the
            ' form open.
            LD_LogHandle(ex, Me)
        End Try
    End Sub

    Private Sub dropdownSub_Click()
        Try

            ' Acts only under mOraDbScheme: it selects the customer category for the next
            ' dropdown_Click and shows every menu item except mtrnctrlNewAdd.
            If CType(mDataSource.ToString().Trim(), String) = mOraDbScheme Then
                mCucat = mOraCustNM
                For Each mTrnCtrl In brMainMenu.Items
                    If mTrnCtrl.Name = CType(mtrnctrlNewAdd, String) Then
                        mTrnCtrl.Visible = False
                    Else
                        mTrnCtrl.Visible = True
                    End If
                    menuopen = False
                Next
            End If

        Catch ex As Exception
            LD_LogHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Hides only the customer-new item and shows the rest; setDefaultMenu runs last, so its
    ''' choices can override these.
    ''' </summary>
    Private Sub resetMenuItems()
        Try
            For Each mTrnCtrl In brMainMenu.Items
                If mTrnCtrl.Name = CType(mtrnctrlCustNewAdd, String) Then
                    mTrnCtrl.Visible = False
                    menuopen = False
                Else
                    mTrnCtrl.Visible = True
                End If
            Next
            setDefaultMenu()
        Catch ex As Exception
            LD_LogHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Declared with no return type and no Return, so it returns Object Nothing; its effect is the
    ''' grid update.
    ''' </summary>
    Public Function setChargesamount()
        Dim strUCC As String = ""
        Dim LsErrMsg As String = ""
        Dim lodatatableumtchrge As DataTable = Nothing
        Try
            strUCC = ""
            strUCC = strUCC & mChrgSelQr
            strUCC = strUCC & mBrokMas
            ' Branch and firm pass through NumericSqlLiteral, which throws on non-numeric text
            ' before any query runs; the firm is also added as a quoted string with single quotes
            ' doubled, so firm "12" gives DBZ_FM=12 and FirmNumber='12'.
            strUCC = strUCC + " where DBZ_NO =" & NumericSqlLiteral(CurrentBranchCode) & " and DBZ_FM=" & NumericSqlLiteral(CurrentFirmNumber) & ""
            strUCC = strUCC + " and FirmNumber='" & Replace(CurrentFirmNumber, "'", "''") & "'"
            If mSecurityFlag = mFlgYes Then
                mKey = Rnd()
                strUCC = strUCC + mTrnsporttable + mKey
                Logger.WriteLog(LogCategory.Information, mLogMessage & strUCC)
                strUCC = CommonCryptoEngine.EncryptSql(strUCC, mCryptScheme)
                Logger.WriteLog(LogCategory.Information, mLogMessageEnc & strUCC)

            End If

            ' Only the first row of the result is used for every grid row; an empty result raises
            ' an error at the first matching row, and rows already updated keep their new value.
            lodatatableumtchrge = zensaTroConvo.lDReadDataTable(strUCC, LsConnDb, LsOpenConnection, LsDbName(0), LsErrMsg, mSecurityFlag)
            ' Each checked option independently writes the same strtaxrt value into KYCVERIFDCOL
            ' for rows whose trimmed segment equals its constant.
            For fI = 0 To lousrcheckentry.grvwsslcheckentry.RowCount - 1
                If chkProxyDetails.Checked Then
                    Select Case (lousrcheckentry.grvwsslcheckentry.GetRowCellValue(fI, "segment")).ToString().Trim()
                        Case mSgmntProxy
                            lousrcheckentry.grvwsslcheckentry.SetRowCellValue(fI, "KYCVERIFDCOL", lodatatableumtchrge.Rows(0)("strtaxrt").ToString().Trim())
                    End Select
                End If
                If chkMarginTrading.Checked Then
                    Select Case (lousrcheckentry.grvwsslcheckentry.GetRowCellValue(fI, "segment")).ToString().Trim()
                        Case mSgmntMargin
                            lousrcheckentry.grvwsslcheckentry.SetRowCellValue(fI, "KYCVERIFDCOL", lodatatableumtchrge.Rows(0)("strtaxrt").ToString().Trim())
                    End Select
                End If
                If chkDpDetails.Checked Then
                    Select Case (lousrcheckentry.grvwsslcheckentry.GetRowCellValue(fI, "segment")).ToString().Trim()
                        Case mSgmntDepositary
                            lousrcheckentry.grvwsslcheckentry.SetRowCellValue(fI, "KYCVERIFDCOL", lodatatableumtchrge.Rows(0)("strtaxrt").ToString().Trim())
                    End Select
                End If
            Next
        Catch ex As Exception
            LD_LogHandle(ex, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' Allows surrounding spaces, a leading sign and a decimal point under the invariant culture,
    ''' but not thousands separators, so "1,000" throws; the trimmed original text is returned, not
    ''' the parsed value, so "  12.5 " becomes "12.5".
    ''' </summary>
    Private Shared Function NumericSqlLiteral(value As String) As String
        Dim parsed As Decimal
        If value Is Nothing OrElse Not Decimal.TryParse(value, System.Globalization.NumberStyles.Integer Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, parsed) Then
            Throw New ArgumentException("Value is not numeric.")
        End If
        Return value.Trim()
    End Function
End Class
