' Lets a user review broker slab records and mark them verified, then submits the marks to a
' remote service. cmdRefresh_Click builds one of four SQL queries, fetches the rows and binds them
' to the grid. cmdSave_Click writes every grid row to a comma-separated file, sends the file, then
' asks the service to process it. The two handlers take turns through the button states: a refresh
' with rows enables only Save, and a successful save enables the other buttons and refreshes
' again. Option Compare Text makes every string comparison here case-insensitive, so mcOption "y"
' and a result prefix "ok" both match.
Option Compare Text

Imports System.Reflection
Imports CCMService.Entity
Imports TORVEDOR
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class frmLDBrokSlabClientverify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Empty until the first confirmed save sets it to "LDSLABMAST". cmdRefresh_Click reads it to
    ''' choose between showing a "no data" message and clearing the grid silently.
    ''' </summary>
    Private mcTableId As String
    ''' <summary>
    ''' Name of the file written under gcReportDirectory by cmdSave_Click and passed to FSendFile
    ''' and to the service as cCrc.
    ''' </summary>
    Private mcFileName As String

    ''' <summary>
    ''' Checks the input, asks for confirmation, writes the file, sends it, and submits the request.
    ''' It then resets the buttons and reloads the grid. Each failure shows a message and returns
    ''' before any later step runs.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim lnCount As Integer = 0
        Dim lbExists As Boolean = False
        Dim lnEligibleCount As Integer = 0
        ' Commits a checkbox edit still open in the grid, so the NVERIFY scan below sees the value
        ' the user last clicked.
        grVwBrokVerifyClient.CloseEditor()

        If grVwBrokVerifyClient.RowCount = 0 Then
            Dim result3 = XtraMessageBox.Show("Please refresh and save", "Confirmation" + Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Scans every row and sets the flag when at least one row has NVERIFY equal to 1. All rows
        ' are written to the file later, checked or not.
        For lnCount = 0 To grVwBrokVerifyClient.RowCount - 1
            If grVwBrokVerifyClient.GetRowCellValue(lnCount, "NVERIFY") = 1 Then
                lbExists = True
            End If
        Next

        If lbExists = False Then
            Dim result3 = XtraMessageBox.Show("Please selecte at least one data !!", "Confirmation" + Text)
            Exit Sub
        End If

        Dim lvDelMsg As String
        lvDelMsg = XtraMessageBox.Show("Are you sure you want to save data", "Confirmation" + Text, MessageBoxButtons.YesNoCancel)
        ' 6 is the value of DialogResult.Yes. No and Cancel both leave without writing anything.
        If lvDelMsg = 6 Then
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.BrokSlabVerify, mGetAuditItem())

            ' Setting this before the send means a later refresh that returns no rows clears the
            ' grid without showing the "no data" message.
            mcTableId = "LDSLABMAST"
            Try
            ' False overwrites any earlier file of the same name. Encoding.Default writes in the
            ' system ANSI code page.
            Using writer As New System.IO.StreamWriter(gcReportDirectory & "\" & mcFileName, False, System.Text.Encoding.Default)
            Dim strLine As String = ""
            For lnctr As Integer = 0 To grVwBrokVerifyClient.RowCount - 1
                strLine = ""
                ' Each line holds VALUES, NMONTHSERIAL, NVERIFY, maker id, maker date and maker
                ' time, each trimmed and followed by a comma, so every line ends with a comma. A
                ' null cell would make ToString throw, and the Catch below would end the save.
                strLine = strLine & grVwBrokVerifyClient.GetRowCellValue(lnctr, "VALUES").ToString.Trim & ","
                strLine = strLine & grVwBrokVerifyClient.GetRowCellValue(lnctr, "NMONTHSERIAL").ToString.Trim & ","
                strLine = strLine & grVwBrokVerifyClient.GetRowCellValue(lnctr, "NVERIFY").ToString.Trim & ","

                strLine = strLine & grVwBrokVerifyClient.GetRowCellValue(lnctr, "cMakerId").ToString.Trim & ","
                strLine = strLine & grVwBrokVerifyClient.GetRowCellValue(lnctr, "IMAKERDT").ToString.Trim & ","
                strLine = strLine & grVwBrokVerifyClient.GetRowCellValue(lnctr, "IMAKERTIME").ToString.Trim & ","

                writer.WriteLine(strLine)
                strLine = ""

            Next
            ' A closing marker line follows the last data row.
            writer.WriteLine("</ZensaTro>")
            writer.Close()
            End Using
            Catch ex As Exception
                Dim result3 = XtraMessageBox.Show(Me, "Run Time Error: " & ex.Message & "Event: " & System.Reflection.MethodBase.GetCurrentMethod().Name, "Error Report")
                Exit Sub
            End Try
        Else
            Exit Sub
        End If

        Try


            ' The service request is built only after FSendFile reports success. On failure the
            ' method returns and the buttons keep their current state.
            If Not FSendFile(gcReportDirectory, "\" & mcFileName) Then
                Exit Sub
            End If



            Dim lclistsql As New ArrayList
            Dim lcresult As String
            ' The parameters are "key=value" strings in a fixed order, and the first entry names
            ' the request. The indices returned by Add are not used afterwards.
            With lclistsql

                Dim lnCustID As Integer = .Add("LDNewBrokX2mms")
                Dim lnTblID As Integer = .Add("cTableId=" & mcTableId)
                Dim lnHisFile As Integer = .Add("cWherefileName=" & gcAuth)
                Dim lnDtFile As Integer = .Add("cFileName=.DT")
                Dim lnCrc As Integer = .Add("cCrc=" & mcFileName)
                .Add("cWriteTo=" & gcWriteTo)
            End With

            ' mcOption decides between the "FSSY" and "FSS" request types. The parameter list is
            ' the same for both.
            If mcOption = "Y" Then
                lcresult = CCMSqlAction.CreateSQL("FSSY", lclistsql, gcAuth, gcOption, gcCrc(0), 1)
            Else
                lcresult = CCMSqlAction.CreateSQL("FSS", lclistsql, gcAuth, gcOption, gcCrc(0), 1)
            End If


            ' The reply carries a two-character status, with the message text after it. For
            ' example, "OKSaved" passes and shows "Saved", while any other prefix shows the text
            ' after it and stops.
            If lcresult.Substring(0, 2) <> "OK" Then
                XtraMessageBox.Show(lcresult.Substring(2), "Confirmation" + Text, MessageBoxButtons.OK)
                Exit Sub
            End If

            Dim result = XtraMessageBox.Show(lcresult.Substring(2), "Confirmation" + Text, MessageBoxButtons.OK)

            ' These button states match the reset of the form after a save. The refresh call then
            ' reloads the grid, and if rows remain it enables Save again.
            cmdSave.Enabled = False
            cmdRefresh.Enabled = True
            cmdExit.Enabled = True
            cmdExcel.Enabled = True
            cmdRefresh_Click(sender, e)

        Catch ex As Exception
            Dim lnError As Integer
            ' Closes file number 1 in case a legacy file handle is still open.
            FileClose(1)
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "g_LD.vb", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "g_LD.vb", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    lnError = CInt(Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "g_LD\.vb:line (\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value))
                End If
            End If
            Dim result3 = XtraMessageBox.Show(Me, "Run Time Error: " & ex.Message & "Event: " & System.Reflection.MethodBase.GetCurrentMethod().Name & " at line no. " & lnError, "Error Report")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the query from three inputs: mcOption, the entire-family checkbox and the date range.
    ''' It runs the query, then binds and configures the grid, or clears it when no rows come back.
    ''' </summary>
    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        Try
            Dim mcAuthStr, lcWhere As String
            mcAuthStr = ""
            lcWhere = ""

            mcAuthStr = ""
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, mGetAuditItem())

            If mcOption = "Y" Then
                ' With the checkbox unchecked, the query keeps only the slab codes picked in
                ' ccbofamily. With it checked, it takes every code containing BRK.
                If chkentirefamily.CheckState = CheckState.Unchecked Then
                    Dim lcFamily As String = mGetSelectedCodes(ccbofamily.Text)

                    mcAuthStr &= "SELECT {fn CONVERT(A.NSLABSRNO,SQL_NUMERIC)} AS NSLABSRNO,A.CSLABCODE,FNMMCCM_LDSLABNAME(A.CSLABCODE) AS DESCRIPTION,A.DSLABEFFDT,"
                    mcAuthStr &= "FNMMCCM_LDSLABVALUE(A.CSLABCODE,A.DSLABEFFDT,A.DSLABEFFDT,'BROKER') AS VALUES,"
                    mcAuthStr &= "FNMMCCM_LDSLABSERIAL(A.CSLABCODE) AS NMONTHSERIAL,NVL(A.NVERIFY,0) AS NVERIFY,cMakerId,IMAKERDT,IMAKERTIME "
                    mcAuthStr &= "FROM T_CFILLER,LDSLABMAST A "
                    mcAuthStr &= "WHERE A.CPARTY='BROKERSELF' "
                    ' The last character of the selected-code string is dropped, so the string
                    ' must be at least one character long. An empty selection makes Substring
                    ' throw, and the Catch below reports the error.
                    mcAuthStr = mcAuthStr & "AND A.CSLABCODE IN (" & lcFamily.Substring(0, lcFamily.Length - 1) & ") "
                    mcAuthStr &= "AND A.CCHKTIME='~' "
                Else
                    mcAuthStr &= "SELECT {fn CONVERT(A.NSLABSRNO,SQL_NUMERIC)} AS NSLABSRNO,A.CSLABCODE,FNMMCCM_LDSLABNAME(A.CSLABCODE) AS DESCRIPTION,A.DSLABEFFDT,"
                    mcAuthStr &= "FNMMCCM_LDSLABVALUE(A.CSLABCODE,A.DSLABEFFDT,A.DSLABEFFDT,'BROKER') AS VALUES,"
                    mcAuthStr &= "FNMMCCM_LDSLABSERIAL(A.CSLABCODE) AS NMONTHSERIAL,NVL(A.NVERIFY,0) AS NVERIFY,cMakerId,IMAKERDT,IMAKERTIME FROM T_CFILLER,LDSLABMAST A "
                    mcAuthStr &= "WHERE A.CSLABCODE LIKE '%BRK%' AND A.CPARTY='BROKERSELF' AND A.CCHKTIME='~' "
                End If
                ' The date range is applied only when both dates are filled in; a single date is
                ' ignored. Doubling each single quote keeps the typed text inside its SQL string
                ' literal.
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    mcAuthStr = mcAuthStr & "AND A.IMAKERTIME>='" & ddpfromdt.Text.Replace("'", "''") & "' "
                    mcAuthStr = mcAuthStr & "AND A.IMAKERTIME<='" & ddptodt.Text.Replace("'", "''") & "' "
                End If

            Else
                ' Outside "Y" mode the query takes rows whose CCHKTIME is not '~', where "Y" mode
                ' takes rows where it is '~'. The date range also filters on CMODTIME here,
                ' instead of IMAKERTIME.
                If chkentirefamily.CheckState = CheckState.Unchecked Then
                    Dim lcFamilyList As String = mGetSelectedCodes(ccbofamily.Text)

                    mcAuthStr &= "SELECT {fn CONVERT(A.NSLABSRNO,SQL_NUMERIC)} AS NSLABSRNO,A.CSLABCODE,FNMMCCM_LDSLABNAME(A.CSLABCODE) AS DESCRIPTION,A.DSLABEFFDT,"
                    mcAuthStr &= "FNMMCCM_LDSLABVALUE(A.CSLABCODE,A.DSLABEFFDT,A.DSLABEFFDT,'BROKER') AS VALUES,"
                    mcAuthStr &= "FNMMCCM_LDSLABSERIAL(A.CSLABCODE) AS NMONTHSERIAL,NVL(A.NVERIFY,0) AS NVERIFY,cMakerId,IMAKERDT,IMAKERTIME "
                    mcAuthStr &= "FROM T_CFILLER,LDSLABMAST A "
                    mcAuthStr &= "WHERE A.CPARTY='BROKERSELF' "
                    mcAuthStr = mcAuthStr & "AND A.CSLABCODE IN (" & lcFamilyList.Substring(0, lcFamilyList.Length - 1) & ") "
                    mcAuthStr &= "AND A.CCHKTIME<>'~' "
                Else
                    mcAuthStr &= "SELECT {fn CONVERT(A.NSLABSRNO,SQL_NUMERIC)} AS NSLABSRNO,A.CSLABCODE,FNMMCCM_LDSLABNAME(A.CSLABCODE) AS DESCRIPTION,A.DSLABEFFDT,"
                    mcAuthStr &= "FNMMCCM_LDSLABVALUE(A.CSLABCODE,A.DSLABEFFDT,A.DSLABEFFDT,'BROKER') AS VALUES,"
                    mcAuthStr &= "FNMMCCM_LDSLABSERIAL(A.CSLABCODE) AS NMONTHSERIAL,NVL(A.NVERIFY,0) AS NVERIFY,cMakerId,IMAKERDT,IMAKERTIME FROM T_CFILLER,LDSLABMAST A "
                    mcAuthStr &= "WHERE A.CSLABCODE LIKE '%BRK%' AND A.CPARTY='BROKERSELF' AND A.CCHKTIME<>'~' "
                End If
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    mcAuthStr = mcAuthStr & "AND A.CMODTIME>='" & ddpfromdt.Text.Replace("'", "''") & "' "
                    mcAuthStr = mcAuthStr & "AND A.CMODTIME<='" & ddptodt.Text.Replace("'", "''") & "' "
                End If
            End If


            ' Every variant ends with these conditions, because each branch above leaves its WHERE
            ' clause open. The sort is by column 2 (CSLABCODE), then maker id, date and time.
            mcAuthStr &= "AND CENTTIME='~' AND CDELTIME='~' AND CVERTIME<>'~' AND NVL(NSLABSRNO,0)<>0 ORDER BY 2,cMakerId,IMAKERDT,IMAKERTIME"


            ' For the "FB" database type only, a random suffix is appended after "~" and the whole
            ' string is encrypted before being sent.
            If gcDbType = "FB" Then
                Dim lbRandom(3) As Byte
                Using lrng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                    lrng.GetBytes(lbRandom)
                End Using
                ' Four random bytes form a UInt32. Shifting right by 8 keeps the top 24 bits (0 to
                ' 16777215), and dividing by 16777216 gives a Single in [0, 1). For example,
                ' 0xFFFFFFFF gives 16777215/16777216.
                gcRndKey = CStr(CSng((BitConverter.ToUInt32(lbRandom, 0) >> 8) / 16777216.0))
                mcAuthStr = mcAuthStr & "~" & gcRndKey
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "SQL : " & mcAuthStr)
                mcAuthStr = CCMService.Common.CommonCryptoEngine.EncryptSql(mcAuthStr, "Authentication")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "Encrypted SQL : " & mcAuthStr)
            End If


            Dim ds As DataTable = CCMSqlAction.FGetoRecordSet(mcAuthStr, gcAuth, gcOption, gcCrc(0), lcWhere, gcDbType)
            ' A Nothing result leaves the grid and buttons as they were, with no message.
            If Not ds Is Nothing Then
                If ds.Rows.Count > 0 Then

                    grConBrokVerifyClient.DataSource = ds.DefaultView
                    Dim gv As GridView = grVwBrokVerifyClient
                    gv.ShowFindPanel()
                    If mcOption = "Y" Then
                        NVERIFY.Caption = "Y"
                    Else
                        NVERIFY.Caption = "Verify"
                    End If

                    gv.OptionsMenu.EnableColumnMenu = True
                    gv.OptionsCustomization.AllowColumnMoving = False
                    gv.OptionsCustomization.AllowSort = True
                    gv.OptionsCustomization.AllowFilter = True
                    gv.OptionsCustomization.AllowGroup = True
                    gv.OptionsSelection.MultiSelect = True
                    gv.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                    gv.OptionsView.ShowAutoFilterRow = True
                    gv.FocusedRowHandle = GridControl.AutoFilterRowHandle
                    ' Only the local reference is cleared; the grid keeps the settings applied
                    ' above.
                    gv = Nothing
                    lblText1.Text = "No. of Available Verified Records " & grVwBrokVerifyClient.RowCount

                    ' With rows loaded, only Save is enabled. This forces a save, or a date change
                    ' that re-enables Refresh, before anything else.
                    cmdSave.Enabled = True
                    cmdRefresh.Enabled = False
                    cmdExit.Enabled = False
                    cmdExcel.Enabled = False

                Else
                    ' An empty mcTableId means no save has happened yet on this form, so the user
                    ' is told there is nothing to verify or authenticate. After a save, an empty
                    ' result just clears the grid.
                    If mcTableId = "" Then
                        If mcOption = "Y" Then
                            Dim result3 = XtraMessageBox.Show("No Data Available to Verify !!", "Confirmation" + Text)
                        Else
                            Dim result3 = XtraMessageBox.Show("No Data Available to Authenticate !!", "Confirmation" + Text)
                        End If

                        grConBrokVerifyClient.DataSource = Nothing
                        Exit Sub
                    End If

                    grConBrokVerifyClient.DataSource = Nothing
                End If

            End If

        Catch ex As Exception
            Dim lnError As Integer
            ' Same error reporting as in cmdSave_Click: a line number is shown only for a g_LD.vb
            ' frame, otherwise 0.
            FileClose(1)
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "g_LD.vb", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "g_LD.vb", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    lnError = CInt(Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, "g_LD\.vb:line (\d+)", System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Groups(1).Value))
                End If
            End If
            Dim result3 = XtraMessageBox.Show(Me, "Run Time Error: " & ex.Message & "Event: " & System.Reflection.MethodBase.GetCurrentMethod().Name & " at line no. " & lnError, "Error Report")
        End Try
    End Sub


    ''' <summary>
    ''' Once the to-date holds text, only Refresh is enabled. Any grid already loaded cannot be
    ''' saved until it is re-queried with the new range.
    ''' </summary>
    Private Sub ddptodt_Validated(sender As Object, e As EventArgs) Handles ddptodt.Validated
        If sender.Text <> "" Then
            cmdRefresh.Enabled = True

            cmdSave.Enabled = False
            cmdExit.Enabled = False
            cmdExcel.Enabled = False

        End If
    End Sub


End Class
