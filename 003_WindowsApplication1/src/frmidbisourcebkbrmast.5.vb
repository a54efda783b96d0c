' Handles the search, record navigation, field checks and lookup filling for the source bank
' branch master form. Each query is built as a string; when LDatabaseType equals cDBOracle, a
' fresh Rnd() value is appended after cTnxSep and the text is passed through
' CommonCryptoEngine.EncryptSql, with the query logged before and after. Records are shown through
' fpFillRecord, which gets a key either from the search dialog or from mdtRecordList by way of the
' navigator. The Leave handlers check input only while mbExitRequested is False, and mcSaveMode
' decides which checks apply; when a check fails they show a message and return focus to the
' field. Option Compare Text makes the = and Select Case string comparisons in this file
' case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmidbisourcebkbrmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rows the navigator moves through; column 0 of each row is the key handed to fpFillRecord,
    ''' and Rows.Count bounds the valid positions.
    ''' </summary>
    Dim mdtRecordList As DataTable
    ''' <summary>
    ''' Compared against cSaveS and cUpdateS; the code field is checked only in cSaveS, while the
    ''' name and region are checked in either mode.
    ''' </summary>
    Dim mcSaveMode As String
    ''' <summary>
    ''' When True, each Leave handler here skips its checks, so no message or refocus happens.
    ''' </summary>
    Dim mbExitRequested As Boolean

    Private Sub btnNewSearch_Click() Handles Me.ToolbarSearchClicked
        Dim FSearch As New frmCommonSearch
        FSearch.pcSearchFormCap = frmlnSearch
        Dim vsqlstrs As String = ""
        vsqlstrs = vsqlstrs & cSQryPart1
        vsqlstrs = vsqlstrs & cSQryPart2
        If LDatabaseType = cDBOracle Then
            vTnxidD = CStr(Rnd())
            vsqlstrs = vsqlstrs & cTnxSep & vTnxidD
            Logger.WriteLog(LogCategory.Debug, cLogSqlBefore & vsqlstrs)
            vsqlstrs = CommonCryptoEngine.EncryptSql(vsqlstrs, cLO)
            Logger.WriteLog(LogCategory.Debug, cLogSqlAfter & vsqlstrs)
        End If
        gSearchRetValue = ""

        Dim tmpTsArr() As String
        With FSearch
            .pcColWidth = "150,250" 'width for all search
            .Height = 348
            .SearchSQL = vsqlstrs 'Sql for search
            .OrderBy = " Order by SourceBankName" 'Number number field should not be used in order by
            .SearchFiledsList = " SourcebankCode, SourceBankName"
            ' ShowDialog is modal, so the return string and position below are read only after the
            ' dialog closes.
            Dim dlgResult As DialogResult = .ShowDialog(Me)
        End With

        ' The dialog's return string is split on Chr(2), and only the first piece is used as the
        ' key for fpFillRecord.
        tmpTsArr = Split(FSearch.pcSearchRetString, Chr(2))
        fpFillRecord(tmpTsArr(0))
        ' The navigator is moved to the row index the dialog reports, so Next and Prev continue
        ' from the chosen record.
        DNFillDisplay.Position = FSearch.pnNetPosition
    End Sub

    ''' <summary>
    ''' Maps a navigator button to a target row index in mdtRecordList and loads that row; First and
    ''' Last jump to the ends, while NextPage and PrevPage step by one from the current position.
    ''' </summary>
    Private Sub frmidbisourcebkbr_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Try
            Dim lnRecPos As Integer = DNFillDisplay.Position
            ' Button types are compared by their enum names as strings.
            Select Case e.Button.ButtonType.ToString
                Case NavigatorButtonType.First.ToString
                    lnRecPos = 0
                Case NavigatorButtonType.Last.ToString
                    lnRecPos = mdtRecordList.Rows.Count - 1
                Case NavigatorButtonType.NextPage.ToString

                    lnRecPos += 1
                Case NavigatorButtonType.PrevPage.ToString
                    lnRecPos -= 1
            End Select
            ' Targets out of range are ignored. With 5 rows at position 4, NextPage gives 5, which
            ' fails the upper bound of 4, so nothing loads; PrevPage at 0 gives -1 and is skipped
            ' the same way. An empty list makes Last give -1, which also loads nothing.
            If lnRecPos >= 0 And lnRecPos <= mdtRecordList.Rows.Count - 1 Then
                fpFillRecord(mdtRecordList.Rows(lnRecPos)(0).ToString)
            End If
        Catch ex As Exception
            ' Any error, including one from a mdtRecordList that was never loaded, is passed to
            ' gfnHandleExceptions instead of escaping the click.
            gfnHandleExceptions(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' In new-record mode only, the code must be non-blank, must pass gfnHasSpecialChar and must
    ''' not already be stored.
    ''' </summary>
    Private Sub ctxtSbkbrCode_Leave(sender As Object, e As EventArgs) Handles ctxtSbkbrCode.Leave

        If Not mbExitRequested Then
            If mcSaveMode = cSaveS Then
                If ctxtSbkbrCode.Text.Trim() = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(msgtxt1, CommonLabelInfo + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSbkbrCode.Focus()
                ElseIf gfnHasSpecialChar(ctxtSbkbrCode.Text) Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(msgtxt14, CommonLabelInfo + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSbkbrCode.Focus()
                Else
                    ' SourceBankCodeExist shows its own message when the code is taken, so this
                    ' branch only returns focus.
                    If Not SourceBankCodeExist(ctxtSbkbrCode.Text) Then
                        ctxtSbkbrCode.Focus()
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns True when no row has this SourceBankCode. When a row is found, it shows msgtxt1,
    ''' focuses the code field and returns False.
    ''' </summary>
    Public Function SourceBankCodeExist(cSourceBankCode As String) As Boolean
        Dim cSQL As String
        Dim dtDatatable As DataTable
        Dim pcScols As String = ""
        cSQL = ""
        cSQL = cSQL & cCOracle
        ' Single quotes in the code are doubled so the value stays inside the SQL string literal,
        ' e.g. A'1 becomes A''1.
        cSQL = cSQL & "Select SourceBankCode from NORBENO_SourceBankBrMast where SourceBankCode = '" + Replace(cSourceBankCode, "'", "''") + "' "
        If LDatabaseType = cDBOracle Then
            vTnxidD = CStr(Rnd())
            cSQL = cSQL & cTnxSep & vTnxidD
            Logger.WriteLog(LogCategory.Debug, cLogSqlBefore & cSQL)
            cSQL = CommonCryptoEngine.EncryptSql(cSQL, cLO)
            Logger.WriteLog(LogCategory.Debug, cLogSqlAfter & cSQL)
        End If

        ' Any returned row means the code is already in use.
        dtDatatable = fpGetdatatable(cSQL, cSTableName, cSColumnName, CommonCon(0), pcScols, LDatabaseType)
        If dtDatatable.Rows.Count > 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(msgtxt1, CommonLabelInfo + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ctxtSbkbrCode.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' In new or update mode, the name must be non-blank, must not begin with a digit and must pass
    ''' gfnHasSpecialChar.
    ''' </summary>
    Private Sub ctxtSbkbrname_Leave(sender As Object, e As EventArgs) Handles ctxtSbkbrname.Leave

        If Not mbExitRequested Then
            If mcSaveMode = cSaveS Or mcSaveMode = cUpdateS Then
                If ctxtSbkbrname.Text.Trim() = "" Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(msgtxt15, CommonLabelInfo + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSbkbrname.Focus()
                ElseIf IsNumeric(ctxtSbkbrname.Text.Trim.Substring(0, 1)) Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(msgtxt16, CommonLabelInfo + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtSbkbrname.Focus()
                ElseIf gfnHasSpecialChar(ctxtSbkbrname.Text) Then
                    Dim result As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(msgtxt13, CommonLabelInfo + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Dim InFoc As Boolean = ctxtSbkbrname.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the five lookup editors, each from its own query through fpFillLookUp; leCityCode and
    ''' leCityMast are filled from the same city table.
    ''' </summary>
    Private Sub FillSearchSource()
        Dim cSQL As String = ""
        cSQL = cSQL & cCOracle
        cSQL = cSQL & "Select Regioncode,Regionname  from NorbeNoRegionMaster  Order by Regioncollate "
        If LDatabaseType = cDBOracle Then
            vTnxidD = CStr(Rnd())
            cSQL = cSQL & cTnxSep & vTnxidD
            Logger.WriteLog(LogCategory.Debug, cLogSqlBefore & cSQL)
            cSQL = CommonCryptoEngine.EncryptSql(cSQL, cLO)
            Logger.WriteLog(LogCategory.Debug, cLogSqlAfter & cSQL)
        End If
        Dim cFillResult As String = fpFillLookUp(leRegionCode, cSQL, cSTableName, cSColumnName, CommonCon(0), Nothing, LDatabaseType)

        cSQL = ""
        cSQL = cSQL & cCOracle
        cSQL = cSQL & "select Citycode,Cityname from NORBENOCityMaster order by Cityname"
        If LDatabaseType = cDBOracle Then
            vTnxidD = CStr(Rnd())
            cSQL = cSQL & cTnxSep & vTnxidD
            Logger.WriteLog(LogCategory.Debug, cLogSqlBefore & cSQL)
            cSQL = CommonCryptoEngine.EncryptSql(cSQL, cLO)
            Logger.WriteLog(LogCategory.Debug, cLogSqlAfter & cSQL)
        End If
        cFillResult = fpFillLookUp(leCityCode, cSQL, cSTableName, cSColumnName, CommonCon(0), Nothing, LDatabaseType)

        cSQL = ""
        cSQL = cSQL & cCOracle
        cSQL = cSQL & "Select cBankCode,cBankName from NORBENOBankMast order by cBankName"
        If LDatabaseType = cDBOracle Then
            vTnxidD = CStr(Rnd())
            cSQL = cSQL & cTnxSep & vTnxidD
            Logger.WriteLog(LogCategory.Debug, cLogSqlBefore & cSQL)
            cSQL = CommonCryptoEngine.EncryptSql(cSQL, cLO)
            Logger.WriteLog(LogCategory.Debug, cLogSqlAfter & cSQL)
        End If
        cFillResult = fpFillLookUp(leBankCode, cSQL, cSTableName, cSColumnName, CommonCon(0), Nothing, LDatabaseType)

        cSQL = ""
        cSQL = cSQL & cCOracle
        cSQL = cSQL & "select citycode,cityname from NORBENOCityMaster order by cityname"
        If LDatabaseType = cDBOracle Then
            vTnxidD = CStr(Rnd())
            cSQL = cSQL & cTnxSep & vTnxidD
            Logger.WriteLog(LogCategory.Debug, cLogSqlBefore & cSQL)
            cSQL = CommonCryptoEngine.EncryptSql(cSQL, cLO)
            Logger.WriteLog(LogCategory.Debug, cLogSqlAfter & cSQL)
        End If
        cFillResult = fpFillLookUp(leCityMast, cSQL, cSTableName, cSColumnName, CommonCon(0), Nothing, LDatabaseType)

        cSQL = ""
        cSQL = cSQL & cCOracle
        cSQL = cSQL & "SELECT cStateCode, cStateName FROM NORBENOStateMaster Order By cStateName"
        If LDatabaseType = cDBOracle Then
            vTnxidD = CStr(Rnd())
            cSQL = cSQL & cTnxSep & vTnxidD
            Logger.WriteLog(LogCategory.Debug, cLogSqlBefore & cSQL)
            cSQL = CommonCryptoEngine.EncryptSql(cSQL, cLO)
            Logger.WriteLog(LogCategory.Debug, cLogSqlAfter & cSQL)
        End If
        cFillResult = fpFillLookUp(leStateMast, cSQL, cSTableName, cSColumnName, CommonCon(0), Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' When the lookup loses focus, the selected row's name column is copied into the matching name
    ''' box, which is then disabled so it stays display-only; the city and bank handlers below
    ''' follow the same pattern.
    ''' </summary>
    Private Sub leRegionCode_LostFocus(sender As Object, e As EventArgs) Handles leRegionCode.LostFocus
        ctxtRegionName.Text = leRegionCode.GetColumnValue("regionname")
        ctxtRegionName.Enabled = False
    End Sub


    Private Sub leCityCode_LostFocus(sender As Object, e As EventArgs) Handles leCityCode.LostFocus
        ctxtCityName.Text = leCityCode.GetColumnValue("Cityname")
        ctxtCityName.Enabled = False
    End Sub

    Private Sub leBankCode_LostFocus(sender As Object, e As EventArgs) Handles leBankCode.LostFocus
        ctxtBankName.Text = leBankCode.GetColumnValue("cBankName")
        ctxtBankName.Enabled = False
    End Sub

    ''' <summary>
    ''' Region is required in new and update mode; a blank value shows msgtxt50 and puts focus back
    ''' on the lookup.
    ''' </summary>
    Private Sub leRegionCode_Leave(sender As Object, e As EventArgs) Handles leRegionCode.Leave
        If Not mbExitRequested Then
            If leRegionCode.Text.Trim = "" And (mcSaveMode = cSaveS Or mcSaveMode = cUpdateS) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(msgtxt50, CommonLabelInfo + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Dim InFoc As Boolean = leRegionCode.Focus()
            End If
        End If
    End Sub

End Class
