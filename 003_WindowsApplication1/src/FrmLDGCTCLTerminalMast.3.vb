' Loads firm numbers into a checkbox grid and ticks those that have matching terminal rows. It
' also fills a display list and a detail grid, and copies one firm's terminal details into the
' edit controls. Every query follows the same path: it is assembled from StringTable fragments,
' and when vQueryMode matches the special mode, a random token is appended and the query is
' logged, encrypted and logged again before CDA.GetData runs it. selectGridCommandButtonDetails
' reads dtFillDisplay, so fillgriddisplay must run before it. Option Compare Text makes string
' comparisons here, such as the vQueryMode checks, case-insensitive.
Option Compare Text
Imports TORVEDOR
Partial Public Class FrmLDGCTCLTerminalMast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Declaration of variables"
    Dim LDB As LDToolBar
    ''' <summary>
    ''' Holds every firm row bound to grConFirmNumber; fillgrid writes 1 into its "select" column
    ''' for firms that have terminal rows.
    ''' </summary>
    Dim dtFirmNumber As DataTable
    Dim dtFillDisplay As DataTable
    Dim dtCTCLTerminal As DataTable
    Dim Lcc As LDcommonFunctions
    ''' <summary>
    ''' Set to "Edit" once the user confirms the grid command prompt.
    ''' </summary>
    Dim vUpdFlg As String
    ''' <summary>
    ''' Taken from CTCL_DETAILS_ID of the first detail row for the shown firm; stays unchanged when
    ''' that query returns no rows.
    ''' </summary>
    Dim vCTCLTerminalID As String
    ''' <summary>
    ''' Taken from MAINT_ID in the same detail row as vCTCLTerminalID.
    ''' </summary>
    Dim vMast_Id As String
#End Region

#Region "Fill Grid"
    ''' <summary>
    ''' Binds all firms to the grid, then ticks the firms whose terminal rows match firmNumber and,
    ''' if given, pass. An empty or Nothing firmNumber only loads the firm list, because VB treats
    ''' Nothing as equal to "".
    ''' </summary>
    Private Sub fillgrid(ByVal firmNumber As String, Optional ByVal pass As String = Nothing)
        Try
            Dim query As String = ""
            Dim str3 As String = ""
            query = StringTable.GetString(5120601)

            ' Only in this query mode is a fresh Rnd token appended, so the same base query text
            ' differs on each call before it is encrypted.
            If vQueryMode = StringTable.GetString(38015) Then
                vQueryToken = CStr(Rnd())
                query = query & StringTable.GetString(38018) & vQueryToken
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.GetString(38023) & query)
                query = CCMService.Common.CommonCryptoEngine.EncryptSql(query, StringTable.GetString(38056))
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.GetString(38089) & query)
            End If

            dtFirmNumber = CDA.GetData(query, objBseParam, objFinParam, SqlConnections(0), str3, vQueryMode)
            grConFirmNumber.DataSource = dtFirmNumber
            ' The firm number column stays read-only; only the select column is meant to change.
            grVwFirmNumber.Columns("firm_no").OptionsColumn.AllowEdit = False

            If firmNumber <> "" Then
                Dim query1 As String = ""
                Dim str4 As String = ""

                query1 &= StringTable.GetString(5293195)
                query1 &= StringTable.GetString(5293421)
                query1 &= StringTable.GetString(5293534)
                ' Single quotes are doubled so the value fits inside the quoted literal, e.g.
                ' O'Neil becomes O''Neil.
                query1 = query1 & StringTable.GetString(5293670) & firmNumber.Replace("'", "''") & "'"
                ' A Nothing pass also equals "", so the second filter is added only when a value
                ' is supplied.
                If pass <> "" Then query1 = query1 & StringTable.GetString(5293735) & pass.Replace("'", "''") & "'"
                query1 &= StringTable.GetString(5293804)

                If vQueryMode = StringTable.GetString(38015) Then
                    vQueryToken = CStr(Rnd())
                    query1 = query1 & StringTable.GetString(38018) & vQueryToken
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.GetString(38023) & query1)
                    query1 = CCMService.Common.CommonCryptoEngine.EncryptSql(query1, StringTable.GetString(38056))
                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.GetString(38089) & query1)
                End If

                dtCTCLTerminal = CDA.GetData(query1, objBseParam, objFinParam, SqlConnections(0), str4, vQueryMode)
                If Not dtCTCLTerminal Is Nothing Then
                    If dtCTCLTerminal.Rows.Count > 0 Then
                        Dim dtCount As Integer = dtCTCLTerminal.Rows.Count
                        For rowInd As Integer = 0 To dtCount
                            ' Checked maps to decimal 1, and unchecked, grayed and null all map to
                            ' 0, matching the 1 written into "select" below.
                            Dim rp As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = Me.RepositoryItemCheckEdit1
                            rp.ValueChecked = 1D
                            rp.ValueUnchecked = 0D
                            rp.ValueGrayed = 0D
                            rp.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Inactive
                            rp.NullText = 0D
                            rp = Nothing

                            ' The inner join keeps a firm row once per matching terminal row, e.g.
                            ' firms A, B, C with terminal rows for B gives only B. A duplicate
                            ' terminal row just sets B's select to 1 again.
                            Dim rows = From row1 As DataRow In dtFirmNumber.Rows Join row2 In dtCTCLTerminal On row1("FIRM_NO") Equals row2("CTCL_FIRM_NO")
                                       Select row1
                            ' ToList fixes the join results before the rows are written to.
                            For Each nums In rows.ToList()
                                nums("select") = 1

                            Next
                            ' The grid is rebound after the flags are set, and the check editor is
                            ' attached to the select column.
                            grConFirmNumber.DataSource = dtFirmNumber
                            grVwFirmNumber.Columns("select").ColumnEdit = Me.RepositoryItemCheckEdit1
                        Next
                        ' Clearing first makes the following assignment a text change even when
                        ' the combo already held that firm number.
                        CmboFirmNumber.Text = ""
                        CmboFirmNumber.Text = dtCTCLTerminal.Rows(0).Item("firm_no").ToString.Trim

                    End If

                End If
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
#End Region


#Region "Fill Grid For Display"

    ''' <summary>
    ''' Keeps the result in dtFillDisplay as well as binding it to the navigator, because
    ''' selectGridCommandButtonDetails reads its first row.
    ''' </summary>
    Private Sub fillgriddisplay()
        Try
            Dim query As String = ""
            Dim str As String = ""
            query = ""
            query &= StringTable.GetString(5293881)
            query &= StringTable.GetString(5293954)
            query &= StringTable.GetString(5294009)
            query &= StringTable.GetString(5294076)
            query &= StringTable.GetString(5294133)
            query &= StringTable.GetString(5294194)

            If vQueryMode = StringTable.GetString(38015) Then
                vQueryToken = CStr(Rnd())
                query = query & StringTable.GetString(38018) & vQueryToken
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.GetString(38023) & query)
                query = CCMService.Common.CommonCryptoEngine.EncryptSql(query, StringTable.GetString(38056))
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.GetString(38089) & query)
            End If

            dtFillDisplay = CDA.GetData(query, objBseParam, objFinParam, SqlConnections(0), str, vQueryMode)
            dnFillDisplay.DataSource = dtFillDisplay

        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
#End Region

#Region "Fill Detail Grid"
    ''' <summary>
    ''' Uses the same first three fragments as fillDetailfordisplay and the same last two as
    ''' fillgriddisplay. The result is bound straight to the grid and not kept in a field.
    ''' </summary>
    Private Sub fillDetailgrid()
        Try
            Dim query As String = ""
            Dim str As String = ""
            query &= StringTable.GetString(5294265)
            query &= StringTable.GetString(5294372)
            query &= StringTable.GetString(5294457)
            query &= StringTable.GetString(5294538)
            query &= StringTable.GetString(5294631)
            query &= StringTable.GetString(5294728)
            query &= StringTable.GetString(5294825)
            query &= StringTable.GetString(5294133)
            query &= StringTable.GetString(5294194)

            If vQueryMode = StringTable.GetString(38015) Then
                vQueryToken = CStr(Rnd())
                query = query & StringTable.GetString(38018) & vQueryToken
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.GetString(38023) & query)
                query = CCMService.Common.CommonCryptoEngine.EncryptSql(query, StringTable.GetString(38056))
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.GetString(38089) & query)
            End If

            grConCTCLTerminal.DataSource = CDA.GetData(query, objBseParam, objFinParam, SqlConnections(0), str, vQueryMode)
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
#End Region

#Region "Fill Details for Display"
    ''' <summary>
    ''' Copies only the first returned row into the edit controls and the form fields, for the given
    ''' firm.
    ''' </summary>
    Private Sub fillDetailfordisplay(ByVal firmNumber As String)
        Try

            Dim query As String = ""
            Dim str As String = ""
            Dim vConnectionKey As String = ""

            Dim dt As New DataTable
            query &= StringTable.GetString(5294265)
            query &= StringTable.GetString(5294372)
            query &= StringTable.GetString(5294457)
            query &= StringTable.GetString(5294728)
            query &= StringTable.GetString(5294924)
            query &= StringTable.GetString(5295045)
            query &= StringTable.GetString(5294538)
            query &= StringTable.GetString(5295146)
            query &= StringTable.GetString(5295310)
            query &= StringTable.GetString(5295478)
            query &= StringTable.GetString(5295620)
            query &= StringTable.GetString(5295762)
            query &= StringTable.GetString(5295867)
            query = query & StringTable.GetString(5295970) & firmNumber.Replace("'", "''") & "'"

            If vQueryMode = StringTable.GetString(38015) Then
                vQueryToken = CStr(Rnd())
                query = query & StringTable.GetString(38018) & vQueryToken
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.GetString(38023) & query)
                query = CCMService.Common.CommonCryptoEngine.EncryptSql(query, StringTable.GetString(38056))
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, StringTable.GetString(38089) & query)
            End If

            dt = CDA.GetData(query, objBseParam, objFinParam, SqlConnections(0), str, vQueryMode)
            ' These two controls are cleared beforehand. When no row comes back they end up empty,
            ' while the other text boxes and both ID fields keep their earlier values.
            leexchange.Text = ""
            LeProductProduction.Text = ""
            If dt.Rows.Count > 0 Then
                vCTCLTerminalID = dt.Rows(0).Item("CTCL_DETAILS_ID").ToString
                leexchange.Text = dt.Rows(0).Item("EXCHANGE").ToString
                cTxtTerminal.Text = dt.Rows(0).Item("TERMINAL_TYPES").ToString
                vMast_Id = dt.Rows(0).Item("MAINT_ID").ToString
                LeProductProduction.Text = dt.Rows(0).Item("PRODUCT_PRODUCTION").ToString
                cTxtCTCLTerminalID.Text = dt.Rows(0).Item("EXCHANGE_DEFINED_CTCL_ID").ToString
                cTxtClientCodeBegning.Text = dt.Rows(0).Item("CLIENT_CODE_START").ToString
                cTXtReplaceClientCode.Text = dt.Rows(0).Item("ReplaceClientCode").ToString
                cTxtReplaceClientName.Text = dt.Rows(0).Item("ReplaceClientName").ToString
            End If
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
#End Region

#Region "Selecting Grid Command Button details"
    ''' <summary>
    ''' Only a Yes answer switches the form to edit mode; No and Cancel leave everything as it was.
    ''' </summary>
    Private Sub selectGridCommandButtonDetails()
        Try
            If DevExpress.XtraEditors.XtraMessageBox.Show(StringTable.GetString(4703851), StringTable.GetString(5296077), MessageBoxButtons.YesNoCancel) = System.Windows.Forms.DialogResult.Yes Then
                grVwFirmNumber.OptionsBehavior.Editable = False
                Me.vUpdFlg = "Edit"
                dnFillDisplay.Enabled = True
                LDB.LD_EnableDisableToolBar(Me.LDBarManager, StringTable.GetString(71280))
                Lcc.LD_EnableChange(Me, False)
                ' When the display table has rows, the first firm is shown in both the grid and
                ' the detail fields. fillgrid gets no pass value here, so only the firm filter
                ' applies.
                If dtFillDisplay.Rows.Count > 0 Then
                    Me.fillgrid(dtFillDisplay.Rows(0).Item("firm_no").ToString)
                    Me.fillDetailfordisplay(dtFillDisplay.Rows(0).Item("firm_no").ToString)
                End If
            End If

        Catch ex As Exception
            ' Any failure in the prompt, toolbar or fill steps is reported through ShowError, and
            ' the rest of the steps are skipped.
            ShowError(ex, Me)
        End Try

    End Sub

#End Region

End Class
