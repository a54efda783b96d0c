' Loads the instrument master screen through query text built by objInstrumentMaster and run by
' SQLGridView.GetAppSrvDataview. FillDisplay reads one mode-2 record into the editors and then
' calls fillFirm, which lists every firm from mode 1 and ticks those returned by mode 3.
' funInstrumentMasterDisplay binds the mode-4 rows to the navigator on its own. dtFirm, dtGrid and
' dtNavigation are form-level, so each later call overwrites the result of an earlier one. Every
' method catches its own exceptions and reports them through GLOBALVAR.ShowErrorMessage.
Option Compare Text

Partial Public Class FrmLdInstrumentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Dim dtGrid As DataTable
    Dim dtNavigation As DataTable

    ''' <summary>
    ''' Builds the SQL text for each query from a numeric mode and the company and user IDs.
    ''' </summary>
    Dim objInstrumentMaster As TORVEDOR.clsLdmasterdetails

    ''' <summary>
    ''' strFirm is sent as the mode-3 filter, and strActive is never read. The firm grid stays bound
    ''' to dtFirm, so the CheckVal flags set here are what the grid shows.
    ''' </summary>
    Private Sub fillFirm(ByVal strFirm As String, Optional ByVal strActive As String = Nothing)
        Try
            Dim strErrMsg As String = ""
            Dim strFirmNo As String = ""

            strFirmNo = objInstrumentMaster.getALLFirmnumber(GLOBALVAR.gstrCompID, 1, GLOBALVAR.gstrUserID)

            dtFirm = SQLGridView.GetAppSrvDataview(strFirmNo, GLOBALVAR.gstrCompID, GLOBALVAR.gstrCenterID, GLOBALVAR.gstrUserDomainNR(0), strErrMsg, GLOBALVAR.gstrUserID)

            grConFirm.DataSource = dtFirm

            ' With an empty filter, the firm list loads but nothing is ticked and ChkCmbFirm is
            ' left unchanged.
            If strFirm <> String.Empty Then

                Dim strChkSQLquery As String = ""
                Dim strChkErr As String = ""

                strChkSQLquery = objInstrumentMaster.getLdInstrumentMaster(GLOBALVAR.gstrCompID, 3, strFirm, "", GLOBALVAR.gstrUserID)

                dtGrid = SQLGridView.GetAppSrvDataview(strChkSQLquery, GLOBALVAR.gstrCompID, GLOBALVAR.gstrCenterID, GLOBALVAR.gstrUserDomainNR(0), strChkErr, GLOBALVAR.gstrUserID)

                If Not (dtGrid Is Nothing) Then
                    If dtGrid.Rows.Count > 0 Then

                        Dim eGridDetailsCheck As Integer

                        For eGridDetailsCheck = 0 To dtGrid.Rows.Count

                            ' The check column stores 1 or 0 as decimals, and a null shows as
                            ' unchecked. Firms outside the join therefore appear cleared without
                            ' writing a value.
                            With RepositoryItemCheckEdit1
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                                .NullText = 0D
                            End With

                            ' This is an inner join on FIRM_NUMBER, so only firms that also appear
                            ' in the mode-3 result are ticked. For example, if the firms are A, B
                            ' and C and mode 3 returns B, only B gets CheckVal 1.
                            Dim joinedTable = From dtrw As DataRow In dtFirm.Rows Join chkrw In dtGrid
                                        On dtrw("FIRM_NUMBER") Equals chkrw("FIRM_NUMBER")
                                        Select dtrw

                            For Each rowJoined In joinedTable.ToList()

                                rowJoined("CheckVal") = 1

                            Next
                            grConFirm.DataSource = dtFirm
                            grVwFirm.Columns("CheckVal").ColumnEdit = RepositoryItemCheckEdit1

                        Next

                        ' Only the first mode-3 row supplies the combo text.
                        ChkCmbFirm.Text = dtGrid.Rows(0)("INSTRUMENT_TYPES").ToString.Trim

                    End If
                End If
            End If

        Catch ex As Exception
            GLOBALVAR.ShowErrorMessage(ex, Me)

        End Try
    End Sub

    Private Sub funInstrumentMasterDisplay()
        Try
            Dim strSQLQuery As String = ""
            Dim strErrMsg As String = ""

            strSQLQuery = objInstrumentMaster.getLdInstrumentMaster(GLOBALVAR.gstrCompID, 4, "", "", GLOBALVAR.gstrUserID)

            dtNavigation = SQLGridView.GetAppSrvDataview(strSQLQuery, GLOBALVAR.gstrCompID, GLOBALVAR.gstrCenterID, GLOBALVAR.gstrUserDomainNR(0), strErrMsg, GLOBALVAR.gstrUserID)

            dnFillDisplay.DataSource = dtNavigation

        Catch ex As Exception
            GLOBALVAR.ShowErrorMessage(ex, Me)

        End Try
    End Sub

    Private Sub FillDisplay(ByVal strAcc As String, Optional ByVal strActive As String = Nothing)
        Try
            Dim strSQLQuery As String = ""
            Dim strErrMsg As String = ""

            strSQLQuery = objInstrumentMaster.getLdInstrumentMaster(GLOBALVAR.gstrCompID, 2, "", "", GLOBALVAR.gstrUserID)

            ' A default Nothing compares equal to "" in Visual Basic, so calls that omit strActive
            ' keep the unfiltered mode-2 query.
            If strActive <> "" Then
                strSQLQuery = objInstrumentMaster.getLdInstrumentMaster(GLOBALVAR.gstrCompID, 2, strAcc, strActive, GLOBALVAR.gstrUserID)
            End If
            Dim dtTableFillSel As New DataTable
            dtTableFillSel = SQLGridView.GetAppSrvDataview(strSQLQuery, GLOBALVAR.gstrCompID, GLOBALVAR.gstrCenterID, GLOBALVAR.gstrUserDomainNR(0), strErrMsg, GLOBALVAR.gstrUserID)

            ' An empty result leaves the editors and the firm grid as they were. Only the first
            ' row is used when several come back.
            If dtTableFillSel.Rows.Count > 0 Then

                ChkCmbFirm.Text = dtTableFillSel.Rows(0)("FIRM_NUMBER").ToString()
                cTxtInstrumentType.Text = dtTableFillSel.Rows(0)("INSTRUMENT_TYPES").ToString()
                CmbInstrumentExpDay.Text = dtTableFillSel.Rows(0)("EXPIRY_DAY").ToString()
                CtxtShortValue.Text = dtTableFillSel.Rows(0)("SHORT_VALUE").ToString()

                ' The loaded record's INSTRUMENT_TYPES value becomes fillFirm's filter, which
                ' reloads the firm list and its ticks.
                fillFirm(dtTableFillSel.Rows(0)("INSTRUMENT_TYPES").ToString())

            End If

        Catch ex As Exception
            GLOBALVAR.ShowErrorMessage(ex, Me)

        End Try

    End Sub


End Class
