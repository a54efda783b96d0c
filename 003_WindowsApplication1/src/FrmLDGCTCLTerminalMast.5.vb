' Runs the CTCL terminal master form, which loads firm, product and exchange lists, shows the
' first terminal record, and answers toolbar requests to modify, search, delete, open the grid or
' close. Option Compare Text makes every "=" and "<>" string test in this file case-insensitive,
' so load-mode and status checks ignore case. pcLoadMode carries state between handlers:
' NetModifyModule sets it to "MODIFY", and the delete handler reads it to choose between an
' existence check and the add path. After a reply starting with "00", the mode is cleared and the
' record list is reloaded.
Option Compare Text
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports LdSchil.Info
Imports DevExpress.XtraGrid
Imports LdSchil.FuncCollection
Imports LdSchil
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Environment
Imports DevExpress.XtraGrid.Views.Base
Imports System.Text
Imports LdSchil.Frm
Imports CCMService.Common

Partial Public Class FrmLDGCTCLTerminalMast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Holds the terminal rows shown at load. It must already hold a table when Load runs, because
    ''' its first row seeds the fields and the grid.
    ''' </summary>
    Dim dtNetTerminal As DataTable
    Dim objcommon As LDcommonFunctions
    Dim isCloseFormFromEdit As Boolean
    '-------------- 
    Dim pcLoadMode As String
    ''' <summary>
    ''' Supplies the product code sent when the mode is not "ADD".
    ''' </summary>
    Dim pctmpStr As String

#Region " Form related "
    '-------------- 
    Private Sub FrmNetTerminalMast_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Places the form at the top-left corner of its container.
            Me.Left = 0
            Me.Top = 0
            ' Names the toolbar items that LD_ToolBar builds on Bar1. The indexes returned by Add
            ' are not used.
            Dim al As New ArrayList
            Dim itemIndex As Integer
            itemIndex = al.Add("MnCTCLMast")
            itemIndex = al.Add("cmdview")
            itemIndex = al.Add("cmdDelete")
            itemIndex = al.Add("cmdExit")
            itemIndex = al.Add("btnPendingRecords")
            itemIndex = al.Add("btnCancel")
            itemIndex = al.Add("btnApprove")
            itemIndex = al.Add("btnReject")
            objToolbar.LD_ToolBar(Me, LDBarManager, Bar1, al)
            objToolbar.LD_EnableDisableToolBar(LDBarManager, "VISIBLE")
            FillFirmNumber()
            FillCTCLProductCode()
            FillExchange()
            ' Fields stay read-only until NetModifyModule turns editing on.
            objcommon.LD_EnableChange(Me, False)
            If dtNetTerminal.Rows.Count > 0 Then
                ' Shows the record in the first row. An empty table leaves the fields blank.
                FillFields(dtNetTerminal.Rows(0)("SEQ_NO").ToString(), Nothing)
                ShowGridDetails(dtNetTerminal.Rows(0)("SEQ_NO").ToString())

            End If
            CmboFirmNumber.Focus()
            ' Hides the wait form once loading has finished.
            WaitForm.Instance("Please Wait...", Nothing) = False
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region

    Private Sub NetModifyModule() Handles Me.ModifyRequested
        Try
            ' Nothing changes unless the user has access to "CTCLTerminalModify".
            If ChkModuleAccess("CTCLTerminalModify", "N/A") Then
                pcLoadMode = "MODIFY"
                objcommon.LD_EnableChange(Me, True)
                grVwFirmNumber.OptionsBehavior.Editable = True
                objToolbar.LD_EnableDisableToolBar(LDBarManager, "INVISIBLE")
                ' Disables btnSave while the other toolbar items are switched to their edit state.
                For Each ctrlItem As Object In LDBarManager.Items
                    If ctrlItem.Name = "btnSave" Then
                        ctrlItem.Enabled = False
                    End If
                Next
                ' Locks the navigator, firm combo and exchange so the record being modified keeps
                ' its firm and exchange.
                dnFillDisplay.Enabled = False
                CmboFirmNumber.Enabled = False
                leexchange.Enabled = False
                cTxtTerminal.Focus()
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub NetGridModule() Handles Me.GridRequested
        Try
            LD_CallFromGrid(grVwCTCLTerminal, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    '------------------
    Private Sub NetExitForm() Handles Me.CloseRequested
        Try
            If XtraMessageBox.Show("Are you sure that you want to close window", "Confirmation", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Is set before Close so it is already true when the closing events run.
                isCloseFormFromEdit = True
                ' Re-enables the main menu entries, so the master forms can be opened again once
                ' this one closes.
                With frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuCTCLTermMast.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub NetSearchForm() Handles Me.SearchRequested
        Try
            Dim SearchForm As New frmCommonSearch
            Dim SearchSQL As String
            SearchSQL = ""
            ' Each "[|]" segment after the SQL gives the search dialog a caption, a column and a
            ' one-letter tag for a searchable field.
            SearchSQL = SearchSQL & "SELECT SEQ_NO ,REC_STATUS,TERMINAL_ID ,NT.EXCHANGE_CODE FROM NT_CTCL_TERMINAL_MAST  NT ,EXCHANGE_MAST EM"
            SearchSQL = SearchSQL & " WHERE NT.EXCHANGE_CODE=EM.EXCHANGE_CODE "
            SearchSQL = SearchSQL & "[|]Approval Status[|]REC_STATUS[|A]"
            SearchSQL = SearchSQL & "[|]Terminal ID[|]TERMINAL_ID[|V]"
            SearchSQL = SearchSQL & "[|]Sequence No[|]SEQ_NO[|N]"

            With SearchForm
                .pcSearchFormCap = "Search for CTCL Terminal Master"
                .SearchSQL = SearchSQL
                .SearchFiledsList = "5000000000"
            End With

            Dim MyResult As DialogResult = SearchForm.ShowDialog(Me)
            ' The returned string is split on "|". Field 0 goes to FillFields as its second
            ' argument, and field 1 is the key passed to both calls.
            Dim MyData() As String = Split(SearchForm.pcSearchRetString, "|")
            ' A cancelled or empty search returns "", so the form is left as it was.
            If SearchForm.pcSearchRetString <> "" Then
                ShowGridDetails(MyData(1))
                FillFields(MyData(1), MyData(0))
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try

    End Sub
    Private Sub NetDeleteModule() Handles Me.DeleteRequested
        Dim pcClientXMLString As String
        Dim pclstObj As ArrayList
        Try
            If XtraMessageBox.Show("Are you sure that you want to Delete Record ", "Confirmation", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then

                ' EditValue is an Object here. A Nothing value compares equal to "" in VB, so an
                ' unset combo is also rejected.
                If CmboFirmNumber.EditValue = "" Then
                    objToolTip.ShowToolTip(CmboFirmNumber, "Please select Firm Number", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.BottomCenter, True)
                    CmboFirmNumber.Focus()
                    Exit Sub
                End If
                If cTxtTerminal.Text = "" Then
                    objToolTip.ShowToolTip(cTxtTerminal, "Please enter terminal ", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.BottomCenter, True)
                    '****************************************
                    cTxtTerminal.Focus()
                    Exit Sub
                End If
                ' Each check shows a tooltip on the offending control, focuses it and stops. The
                ' checks run in screen order, so only the first failure is reported.
                If cTxtClientCodeBegning.Text = "N/A" Then
                    objToolTip.ShowToolTip(cTxtClientCodeBegning, "Client code should be 4 digit sequence", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.BottomCenter, True)
                    cTxtClientCodeBegning.Focus()
                    Exit Sub
                End If
                If cTxtClientCodeBegning.Text <> "N/A" Then
                    Dim textLength As Integer = cTxtClientCodeBegning.Text.Trim.Length
                    ' The prefix must end in "0", so "1230" passes and "1234" fails. An empty or
                    ' all-space value also fails and shows the tooltip.
                    Dim finalVal As String = If(textLength > 0, cTxtClientCodeBegning.Text.Trim.Substring(textLength - 1), "")
                    If finalVal <> "0" Then
                        objToolTip.ShowToolTip(cTxtClientCodeBegning, "Invalid Format  ", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.BottomCenter, True)
                        cTxtClientCodeBegning.Focus()
                        Exit Sub
                    End If
                End If
                ' The 16-character limit on the CTCL terminal ID applies only when the exchange is
                ' "PH" and the ID is not "N/A".
                If cTxtCTCLTerminalID.Text <> "N/A" And leexchange.EditValue.ToString.ToUpper = "PH" Then
                    If cTxtCTCLTerminalID.Text.Trim.Length > 16 Then
                        objToolTip.ShowToolTip(cTxtCTCLTerminalID, "Terminal ID Length is 16 char only !!!", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.BottomCenter, True)
                        cTxtCTCLTerminalID.Focus()
                        Exit Sub
                    End If
                End If
                If cTXtReplaceClientCode.Text = "N/A" Then
                    objToolTip.ShowToolTip(cTXtReplaceClientCode, "Client code prefix should be 4 digit sequence  ", SystemIcons.Information.ToBitmap, DevExpress.Utils.ToolTipLocation.BottomCenter, True)
                    cTXtReplaceClientCode.Focus()
                    Exit Sub
                End If
                pclstObj = New ArrayList
                Dim firmString As String = ""
                ' Moves focus past the last row so that a FLAG edit in progress is ended before
                ' the values are read.
                grVwFirmNumber.FocusedRowHandle = grVwFirmNumber.RowCount
                ' Builds a comma-terminated list of exchange codes from every row whose FLAG is 1.
                ' For example, two flagged rows give "A1,B2,".
                For cnt = 0 To grVwFirmNumber.RowCount - 1
                    If grVwFirmNumber.GetRowCellValue(cnt, "FLAG") = 1 Then
                        firmString = firmString + grVwFirmNumber.GetRowCellValue(cnt, "EXCHANGE_CODE").ToString() + ","
                    End If
                Next
                If pcLoadMode = "MODIFY" Then
                    Dim sql As String = ""
                    sql = ""
                    sql = sql + "SELECT SEQ_NO FROM NT_CTCL_TERMINAL_MAST  "
                    sql = sql + "WHERE REC_STATUS IS NOT NULL "
                    sql = sql + "AND TERMINAL_ID IS NOT NULL "
                    sql = sql + "AND EXCHANGE_CODE IS NOT NULL "
                    ' Drops the trailing comma, doubles any quotes, then turns each comma into
                    ' "','". So "A1,B2," becomes IN ('A1','B2'). If no row is flagged, the list is
                    ' empty and Substring throws into the Catch.
                    sql = sql + String.Format("AND EXCHANGE_CODE IN ('{0}')", firmString.Substring(0, firmString.Length - 1).Replace("'", "''").Replace(",", "','"))
                    ' When the service path is on, the query is tagged with a session ID and
                    ' encrypted before LDExecuteQuery.
                    If UseCCMServices = "ON" Then
                        Dim sessionBytes(3) As Byte
                        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                            rng.GetBytes(sessionBytes)
                        End Using
                        ' Four random bytes are read as a UInt32 and divided by 2^32, giving a
                        ' value from 0 up to 1. For example, 2147483648 gives 0.5, which is stored
                        ' as "0.5".
                        SharedServiceSessionID = CStr(CSng(BitConverter.ToUInt32(sessionBytes, 0) / 4294967296.0))
                        ' The session ID follows "~~~" at the end of the SQL, so it is encrypted
                        ' along with the query.
                        sql = sql + "~~~" + SharedServiceSessionID
                        Logger.WriteLog(LogCategory.Information, "ClientXML Btn Delete - " + sql)
                        sql = CCMService.Common.CommonCryptoEngine.EncryptSql(sql, "YOUR_SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.Information, "Encrypted SQL - " + sql)
                    End If
                    Dim dtNetTerminalForDelete As DataTable = New DataTable
                    Dim ErrorValue As String = ""
                    dtNetTerminalForDelete = LDExecuteQuery(sql, RunIn, ServiceURL, DbConnection(0), ErrorValue, UseCCMServices)
                    ' In MODIFY mode, processing stops unless at least one terminal row exists for
                    ' the flagged exchanges.
                    If dtNetTerminalForDelete.Rows.Count = 0 Then
                        XtraMessageBox.Show("Record not present in database", "Client Terminal Mapping")
                        Exit Sub
                    End If
                End If
                If pcLoadMode = "ADD" Then
                    WaitForm.Instance("Saving Record...", Me) = True
                Else
                    WaitForm.Instance("Updating Record...", Me) = True
                End If
                pcClientXMLString = ""
                ' The list begins with the action word, followed by "NAME~value" pairs for the
                ' stored procedure.
                pclstObj.Add("SAVE")
                If pcLoadMode = "ADD" Then
                    ' In ADD mode, the combo's ", " separators are tightened to "," and a comma is
                    ' appended, which gives the same comma-terminated form as firmString.
                    pclstObj.Add("FIRM_NUMBER~" + CmboFirmNumber.EditValue.ToString().Replace(", ", ",") + ",")
                Else
                    pclstObj.Add("FIRM_NUMBER~" + firmString)
                End If
                pclstObj.Add("LOAD_MODE~" + pcLoadMode)
                ' Only the first four characters of the login name are sent. A shorter name makes
                ' Substring throw, and HandleException receives it.
                pclstObj.Add("USER_ID~" + LoginUserName.Substring(0, 4))
                pclstObj.Add("EXCHANGE~" + leexchange.Text)
                pclstObj.Add("TERMINAL~" + cTxtTerminal.Text)
                pclstObj.Add("CLIENT_CODE_BEGIN~" + cTxtClientCodeBegning.Text)
                pclstObj.Add("REPLACE_CLIENT_CODE~" + cTXtReplaceClientCode.Text)
                If pcLoadMode = "ADD" Then
                    pclstObj.Add("PRODUCT_CODE~" + LeProductProduction.EditValue.ToString())
                Else
                    pclstObj.Add("PRODUCT_CODE~" + pctmpStr)
                End If
                ' An empty CTCL terminal ID is sent as "N/A".
                pclstObj.Add("CTCL_TERMINAL_ID~" & IIf(cTxtCTCLTerminalID.Text = "", "N/A", cTxtCTCLTerminalID.Text))
                WaitForm.Instance("Please Wait...", Nothing) = False
                pcClientXMLString = CStr(LDExecuteProcedure("PRC_CTCL_TERMINAL_MAST", pclstObj, RunIn, ServiceURL, DbConnection(0), 1))
                Dim pcVerNum As DialogResult
                ' The reply starts with a two-character status code, and its message text begins
                ' at index 3. "00" is the only code that reloads the list, clears the mode and
                ' makes FLAG editable again.
                If pcClientXMLString.Substring(0, 2) <> "00" Then
                    pcVerNum = XtraMessageBox.Show(pcClientXMLString.Substring(3), "Confirmation")
                Else
                    pcVerNum = XtraMessageBox.Show(pcClientXMLString.Substring(3), "Confirmation")
                    FillNetTerminal()
                    pcLoadMode = ""
                    grVwFirmNumber.Columns("FLAG").OptionsColumn.AllowEdit = True
                End If
            End If

        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub

    Private Sub FrmLDGCTCLTerminalMast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form through CloseForm.
        If e.KeyCode = Keys.Escape Then
            CloseForm()
        End If
    End Sub


End Class
