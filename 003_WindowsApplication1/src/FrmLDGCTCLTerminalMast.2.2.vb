' Maintains CTCL terminal records held in tables reached over the cmldlink database link. It fills
' a terminal navigator, a summary grid and a firm check-grid, and shows one terminal's details in
' the form's editors. The form-level mode flag mcuact decides where firm numbers come from: in "I"
' mode they come from CmboFirmNumber, otherwise from the checked grid rows. The same flag decides
' which terminal is shown again after a save. Saves and deletes go through one stored procedure,
' and GetAfterSaveDelete then reloads every list in a fixed order. Option Compare Text makes
' string comparisons such as mcuact = "I" case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraNavBar.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraNavBar.NavBarControl
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils.Win
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraTab.ViewInfo
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.XtraEditors.ViewInfo
Imports System.Xml.Serialization
Imports DevExpress.XtraGrid.Views.Base.ViewInfo
Imports DevExpress.XtraReports.UI
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types

Partial Public Class FrmLDGCTCLTerminalMast
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        ' The wait form is switched on before the designer controls are built; GetProcedure later
        ' sets the same property to False.
        WaitForm.Instance("Loading...", Me) = True

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#Region "Variable Declaration"
    ''' <summary>
    ''' Toolbar helper; it switches the buttons back to the "Save" state after a refresh or a save.
    ''' </summary>
    Dim moLdTool As LDToolBar = New LDToolBar
    ''' <summary>
    ''' Holds every firm with a Select flag and is bound to the firm grid. GetFirmNumberGrid sets
    ''' the flag to 1 on the rows that belong to the current terminal.
    ''' </summary>
    Dim moAllFirm As DataTable = New DataTable
    ''' <summary>
    ''' Terminal list behind the navigator. Its first row is the default terminal after a refresh or
    ''' a delete.
    ''' </summary>
    Dim moDtDataNavigator As DataTable = New DataTable
    ''' <summary>
    ''' Holds only the firms linked to one terminal, in firm-number order.
    ''' </summary>
    Dim moDTFirmNumber As DataTable = New DataTable
    Dim moCommonFunction As LDcommonFunctions = New LDcommonFunctions
    Dim moccmToolTip As CCMToolTipCtrl = New CCMToolTipCtrl
    Dim lcDeleteRow As String = ""
#End Region

#Region "Events"
#End Region

    'Get Firm Number
    Private Sub GetAllFirmNumber()
        Try
            Dim mcQryStr As String = ""
            Dim mcUsrSign As String = ""
            mcQryStr = ""
            mcUsrSign = ""
            ' Select is quoted because it is a reserved word. Every row starts at 0 so that
            ' nothing is checked until a terminal's firms are matched.
            mcQryStr = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = ModDataCall.LD_DataTable(mcQryStr, gcUserId, gcUserPass, gcDataString(0), mcUsrSign)
            grConFirmNumber.DataSource = moAllFirm
            With CmboFirmNumber
                ' The combo gets its own DataTable from a second query, so checking rows in the
                ' grid never changes the combo's rows.
                .Properties.DataSource = ModDataCall.LD_DataTable(mcQryStr, gcUserId, gcUserPass, gcDataString(0), mcUsrSign)
                .Properties.DisplayMember = "Firm"
                .Properties.ValueMember = "FirmNumber"
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the all-firms grid, then checks the firms that carry TerminalCode. Firm, when
    ''' given, narrows the check to that one firm. An empty TerminalCode leaves every firm
    ''' unchecked.
    ''' </summary>
    Private Sub GetFirmNumberGrid(ByVal TerminalCode As String, Optional Firm As String = Nothing)

        Try
            Dim mcQryStr As String = ""
            Dim mcUsrSign As String = ""
            mcQryStr = ""
            mcUsrSign = ""

            mcQryStr = "select 0 as ""Select"",Firm.cuserfirmcode as ""FirmNumber"" ,firm.cfirmname as ""Firm"" from tblfirmcreation@cmldlink Firm"
            moAllFirm = ModDataCall.LD_DataTable(mcQryStr, gcUserId, gcUserPass, gcDataString(0), mcUsrSign)
            grConFirmNumber.DataSource = moAllFirm
            ' Only the Select column stays editable, so users can tick firms but cannot change
            ' their names.
            grVwFirmNumber.Columns("Firm").OptionsColumn.AllowEdit = False
            If TerminalCode <> "" Then
                Dim SingleSql As String = ""
                Dim SingleUsrSign As String = ""
                SingleSql += " select distinct 0 as ""Select"" ,tblctclterminal.cfirmnumber as ""FirmNumber"", tblfirmcreation.cfirmname as ""Firm"""
                SingleSql += " from tblctclterminal@cmldlink, tblfirmcreation@cmldlink"
                SingleSql += " where(tblctclterminal.cfirmnumber = tblfirmcreation.cuserfirmcode)"
                ' Single quotes are doubled so a code such as O'K stays inside the SQL literal.
                SingleSql += " and tblctclterminal.cterminal='" + Replace(TerminalCode, "'", "''") + "'"
                If Firm <> "" Then
                    SingleSql += " and tblctclterminal.cfirmnumber='" + Replace(Firm, "'", "''") + "'"
                End If
                SingleSql += " order by tblctclterminal.cfirmnumber "
                moDTFirmNumber = ModDataCall.LD_DataTable(SingleSql, gcUserId, gcUserPass, gcDataString(0), SingleUsrSign)
                If moDTFirmNumber IsNot Nothing Then
                    If moDTFirmNumber.Rows.Count > 0 Then
                        ' Nothing in the loop body uses mnCount, so each pass sets the same flags
                        ' and editor as the pass before it.
                        For mnCount = 0 To moDTFirmNumber.Rows.Count
                            ' Maps the Select column to decimals 1 and 0. Null and grayed values
                            ' show as unchecked, so the later comparison with 1 holds only for
                            ' ticked rows.
                            With RepositoryItemCheckEdit1
                                .ValueChecked = 1D
                                .ValueUnchecked = 0D
                                .ValueGrayed = 0D
                                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                                .NullText = 0D
                            End With
                            ' The join matches rows on FirmNumber and returns the rows of
                            ' moAllFirm, so the flags are set on the bound table. Example: all
                            ' firms A, B and C with terminal firms B only leaves Select = 1 on B
                            ' alone.
                            Dim moJoin = From objRowAllFirm As DataRow In moAllFirm.Rows.Cast(Of Object)
                                         Join objMoPlnt In moDTFirmNumber On objRowAllFirm("FirmNumber") Equals objMoPlnt("FirmNumber")
                                         Select objRowAllFirm
                            For Each objRow In moJoin.ToList
                                objRow("Select") = 1
                            Next
                            grConFirmNumber.DataSource = moAllFirm
                            grVwFirmNumber.Columns("Select").ColumnEdit = RepositoryItemCheckEdit1
                        Next
                        CmboFirmNumber.Text = ""
                        ' The combo shows the first linked firm's name, which is the lowest firm
                        ' number because of the order by.
                        CmboFirmNumber.Text = moDTFirmNumber.Rows.Item(0)("Firm").ToString.Trim
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    'End of Firm Number Get

    Private Sub FillDataNavigator()
        Try
            Dim mcQryStr As String = ""
            Dim mcUsrSign As String = ""
            mcQryStr = ""
            mcUsrSign = ""
            ' Loads only the columns the navigator needs. The rows are ordered by terminal, so row
            ' 0 is the alphabetically first terminal.
            mcQryStr += " select tblctclterminal.cfirmnumber,"
            mcQryStr += " tblctclterminal.cterminal,"
            mcQryStr += " tblctclterminal.cctclterminalid,"
            mcQryStr += " tblctclterminal.cclientcode"
            mcQryStr += " from tblctclterminal@cmldlink"
            mcQryStr += " order by tblctclterminal.cterminal"

            moDtDataNavigator = ModDataCall.LD_DataTable(mcQryStr, gcUserId, gcUserPass, gcDataString(0), mcUsrSign)
            dnFillDisplay.DataSource = moDtDataNavigator
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub GetGridDetails()
        Try
            Dim mcQryStr As String = ""
            Dim mcUsrSign As String = ""
            mcQryStr = ""
            mcUsrSign = ""

            ' The alias "Teminal" is spelled the same way in DisplayRecords, which reads the
            ' column by that name.
            mcQryStr += " select tblctclterminal.cfirmnumber as ""Firm Number"","
            mcQryStr += " tblctclterminal.cexchange as ""Exchange"" ,"
            mcQryStr += " tblctclterminal.cterminal as ""Teminal"","
            mcQryStr += " tblctclterminal.cclientcode as ""Client Code"","
            mcQryStr += " tblctclterminal.creplacecode as ""Replace Code"","
            mcQryStr += " tblctclterminal.nproductcode as ""Product Code"","
            mcQryStr += " tblctclterminal.cctclterminalid as ""Terminal ID"""
            mcQryStr += " from tblctclterminal@cmldlink"
            mcQryStr += " order by tblctclterminal.cterminal"

            grConCTCLTerminal.DataSource = ModDataCall.LD_DataTable(mcQryStr, gcUserId, gcUserPass, gcDataString(0), mcUsrSign)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the editors from the first matching row. The query uses inner joins to product
    ''' information and ldfibs, so a terminal with no matching product or client row returns
    ''' nothing.
    ''' </summary>
    Private Sub DisplayRecords(ByVal TerminalCode As String)
        Try
            Dim mcQryStr As String = ""
            Dim mcUsrSign As String = ""
            mcQryStr = ""
            mcUsrSign = ""
            Dim StrTradeDate As String = ""
            Dim DTTradeDate As DataTable = New DataTable
            mcQryStr += " select tblctclterminal.cfirmnumber as ""Firm Number"","
            mcQryStr += " tblctclterminal.cexchange as ""Exchange"" ,"
            mcQryStr += " tblctclterminal.cterminal as ""Teminal"","
            mcQryStr += " tblctclterminal.nproductcode as ""Product Code"","
            mcQryStr += " tblproductinformation.cproductdescription AS ""Description"","
            mcQryStr += " tblctclterminal.cctclterminalid as ""Terminal ID"","
            mcQryStr += " tblctclterminal.cclientcode as ""Client Code"","
            mcQryStr += " tblctclterminal.creplacecode as ""Replace Code"", ldfibs.fibsacct as ""Client Name"""
            mcQryStr += " from tblctclterminal@cmldlink, ldbo.tblproductinformation@cmldlink,ldfibs@cmldlink"
            mcQryStr += " where tblctclterminal.cfirmnumber = tblproductinformation.cfirmnumber"
            mcQryStr += " and tblctclterminal.nproductcode = tblproductinformation.nproductcode"
            mcQryStr += " and tblctclterminal.cfirmnumber = ldfibs.firmnumber"
            mcQryStr += " and tblctclterminal.creplacecode = ldfibs.oowncode"
            mcQryStr += " and tblctclterminal.cterminal ='" + Replace(TerminalCode, "'", "''") + "'"

            DTTradeDate = ModDataCall.LD_DataTable(mcQryStr, gcUserId, gcUserPass, gcDataString(0), mcUsrSign)

            ' Exchange and product are cleared first. When no row is found, the other editors keep
            ' the previous terminal's values.
            leexchange.Text = ""
            LeProductProduction.Text = ""
            If DTTradeDate.Rows.Count > 0 Then
                ' The firm and product code go into the form-level fields mcFirm and
                ' mcProductCode, not into editors.
                mcFirm = DTTradeDate.Rows(0)("Firm Number").ToString
                leexchange.Text = DTTradeDate.Rows(0)("Exchange").ToString
                cTxtTerminal.Text = DTTradeDate.Rows(0)("Teminal").ToString
                mcProductCode = DTTradeDate.Rows(0)("Product Code").ToString
                LeProductProduction.Text = DTTradeDate.Rows(0)("Description").ToString
                cTxtCTCLTerminalID.Text = DTTradeDate.Rows(0)("Terminal ID").ToString
                cTxtClientCodeBegning.Text = DTTradeDate.Rows(0)("Client Code").ToString
                cTXtReplaceClientCode.Text = DTTradeDate.Rows(0)("Replace Code").ToString
                cTxtReplaceClientName.Text = DTTradeDate.Rows(0)("Client Name").ToString
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub RefreshData()
        Try
            ' Only Yes goes on; No and Cancel leave the form as it is.
            If XtraMessageBox.Show("Do You want to Refresh ?", "ZENSATRO - CTCL Terminal Master", MessageBoxButtons.YesNoCancel) = Windows.Forms.DialogResult.Yes Then

                grVwFirmNumber.OptionsBehavior.Editable = False
                mcuact = "R"

                dnFillDisplay.Enabled = True
                moLdTool.LD_EnableDisableToolBar(LDBarManager, "Save")
                moCommonFunction.LD_EnableChange(Me, False)
                ' Uses the navigator rows already loaded, without querying again, and shows the
                ' first terminal's firms and details.
                If moDtDataNavigator.Rows.Count > 0 Then
                    GetFirmNumberGrid(moDtDataNavigator.Rows(0)("cterminal").ToString, Nothing)
                    DisplayRecords(moDtDataNavigator.Rows(0)("cterminal").ToString)
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub GetClientDetails()
        Try
            Dim lcSqlAll As String = ""
            Dim lcFirm As String = ""

            ' Moving focus past the last data row closes the cell editor, so a checkbox the user
            ' just clicked is posted before the loop reads it.
            grVwFirmNumber.FocusedRowHandle = grVwFirmNumber.RowCount
            For lnRow As Integer = 0 To grVwFirmNumber.RowCount - 1
                ' Builds a comma list with a trailing comma. For example, ticking firms 01 and 03
                ' gives "01,03,".
                If grVwFirmNumber.GetRowCellValue(lnRow, "Select") = 1 Then
                    lcFirm = lcFirm + grVwFirmNumber.GetRowCellValue(lnRow, "FirmNumber").ToString + ","
                End If
            Next


            Dim FrmClientCode As frmCommonSearch = New frmCommonSearch
            Dim lcFilterFirmNumber As String = ""

            If mcuact = "I" Then
                ' In insert mode the firm filter comes from the combo. A single value 01 becomes
                ' ('01').
                lcFilterFirmNumber = String.Format("('{0}')", CmboFirmNumber.EditValue.ToString().Replace(" ,", "','"))

            Else
                ' "01,03," is trimmed to "01,03" and becomes ('01','03'). With nothing ticked it
                ' becomes (''), which matches no firm.
                lcFilterFirmNumber = String.Format("('{0}')", lcFirm.TrimEnd(","c).Replace(",", "','"))
            End If


            lcSqlAll += " select ldfibs.oowncode as ""Own Code"","
            lcSqlAll += " ldfibs.fibsacct as ""Client Name"""
            lcSqlAll += " from ldfibs@cmldlink"
            lcSqlAll += " where ldfibs.firmnumber in " & lcFilterFirmNumber & ""

            With FrmClientCode
                .pcSearchFormCap = "Search : CTCL Client Code"
                .SearchSQL = lcSqlAll
                ' Each search field is written as caption§column, and the fields are separated by
                ' ¥.
                .SearchFiledsList = "Own Code§ldfibs.oowncode¥Client Name§ldfibs.fibsacct"
                .ShowDialog()
            End With

            ' The returned string is split on ¥. Element 0 is the own code and element 1 is the
            ' client name; both are used only when something was picked.
            Dim RetArry() As String = Split(FrmClientCode.pcSearchRetString, "¥")
            If FrmClientCode.pcSearchRetString <> "" Then
                cTXtReplaceClientCode.Text = RetArry(0)
                cTxtReplaceClientName.Text = RetArry(1)

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the editor values to ZENSATRO.SP_GenCTClTerminal for the current mcuact mode. On
    ''' success it reloads the form. Each parameter entry is written as name¥direction¥type¥value.
    ''' </summary>
    Private Sub GetProcedure()
        Try
            Dim moSaveArray As ArrayList = New ArrayList
            Dim mcPkCol As String = ""

            Dim lcFirm As String = ""


            grVwFirmNumber.FocusedRowHandle = grVwFirmNumber.RowCount
            lcFirm = ""

            For lnRow As Integer = 0 To grVwFirmNumber.RowCount - 1
                If grVwFirmNumber.GetRowCellValue(lnRow, "Select") = 1 Then
                    lcFirm = lcFirm + grVwFirmNumber.GetRowCellValue(lnRow, "FirmNumber").ToString + ","
                End If
            Next
            ' The first entry is the output parameter that carries the result string read below.
            moSaveArray.Add("oResult¥O¥C¥")

            If mcuact = "I" Then
                ' The trailing comma keeps the combo value in the same format as the comma list
                ' built from the grid.
                moSaveArray.Add("icfirmnumber¥I¥C¥" & CmboFirmNumber.EditValue.ToString & ",")
            Else
                moSaveArray.Add("icfirmnumber¥I¥C¥" & lcFirm)
            End If

            WaitForm.Instance("Deleting...", Me) = True
            moSaveArray.Add("icmuact¥I¥C¥" & mcuact)
            ' Only the first four characters of the financial year are sent. A shorter value makes
            ' Substring throw, and the catch handles it.
            moSaveArray.Add("icfinancialyear¥I¥C¥" & gcFinancialyear.Substring(0, 4))
            moSaveArray.Add("icexchange¥I¥C¥" & leexchange.EditValue)
            moSaveArray.Add("icterminal¥I¥C¥" & cTxtTerminal.Text.Trim)
            moSaveArray.Add("icclientcode¥I¥C¥" & cTxtClientCodeBegning.Text.Trim)
            moSaveArray.Add("icreplacecode¥I¥C¥" & cTXtReplaceClientCode.Text.Trim)
            ' Sent as numeric, taken from the lookup's EditValue. An empty lookup makes ToString
            ' fail, and the catch handles it.
            moSaveArray.Add("inproductcode¥I¥N¥" & LeProductProduction.EditValue.ToString.Trim)
            moSaveArray.Add("icctclterminalid¥I¥C¥" & cTxtCTCLTerminalID.Text.Trim)
            WaitForm.Instance("Loading...", Nothing) = False
            mcPkCol = CStr(ModDataCall.LD_ExecProcedure("ZENSATRO.SP_GenCTClTerminal", moSaveArray, gcUserId, gcUserPass, gcDataString(0), 1))
            ' The first two characters are a status code, and only "99" counts as success. The
            ' message shown starts at the fourth character. On failure the method returns without
            ' reloading.
            If mcPkCol.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(mcPkCol.Substring(3), "ZENSATRO - CTCL Terminal Master")
                Return
            End If
            XtraMessageBox.Show(mcPkCol.Substring(3), "ZENSATRO - CTCL Terminal Master")
            GetAfterSaveDelete()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' After a save, the grid, the navigator and then the firm grid are reloaded. In "I" or "U"
    ''' mode the saved terminal is shown again.
    ''' </summary>
    Private Sub GetAfterSaveDelete()
        Try
            moLdTool.LD_EnableDisableToolBar(LDBarManager, "Save")
            dnFillDisplay.Enabled = True
            moCommonFunction.LD_EnableChange(Me, False)
            GetGridDetails()
            FillDataNavigator()
            GetFirmNumberGrid(cTxtTerminal.Text, Nothing)
            If mcuact = "I" Or mcuact = "U" Then
                DisplayRecords(cTxtTerminal.Text)
            Else
                ' In any other mode the terminal just handled is shown only if it is first in the
                ' navigator, which FillDataNavigator has just refetched. When no terminals remain,
                ' Rows(0) throws and CatchOperations handles it.
                DisplayRecords(moDtDataNavigator.Rows(0)("cterminal").ToString())
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
