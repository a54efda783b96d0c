' Lays out and fills the grid views on loUsrCDSLDetails one section at a time: setCDSLGrids takes
' a section name and runs the one matching branch. Most branches first relabel existing columns by
' index, bind them to field names, set editors, widths and edit rights, and then load data only if
' the view has no rows yet. Loading follows one pattern. A query string is built, and when
' gEncryptMode is 1 a random token is appended, the text is logged and then encrypted. The result
' comes from clsDataAccess.GetDataTable, and its DefaultView is bound to the matching grid
' control. Option Compare Text makes every string comparison here case-insensitive, which covers
' the section name and the setting checks. Shared state read or written includes gAccNo,
' gArrSettings, gEncryptMode, gRandomToken, strMode, blnFeesFlag and dtFees.
Option Compare Text

Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Picks one grid by lcgridname and sets it up. Because of Option Compare Text, "mid", "Mid"
    ''' and "MID" all select the same branch. Columns are addressed by position, so each view must
    ''' already hold at least as many columns as the highest index its branch uses; for example, the
    ''' MID branch needs twelve. Any exception from any branch ends the method and goes to
    ''' HandleError.
    ''' </summary>
    Public Sub setCDSLGrids(ByVal lcgridname As String)
        ' strQry is reused by every data branch. Each branch resets it before building its own
        ' query, so no text carries over from another section.
        Dim strQry As String = ""
        Dim strErr As String = ""
        ' ds receives the table from GetDataTable in most data branches. Several branches set it
        ' to Nothing first, so a Nothing check later only sees a table fetched in that same
        ' branch.
        Dim ds As DataTable
        Dim strError As String
        Dim strQryAddNewRow As String
        Try
            ' Only the first Case whose label matches runs. No Case Else exists, so a name that
            ' matches no label returns without touching any grid.
            Select Case lcgridname
                Case "MID"
                    ' Twelve columns, indexes 0 to 11, are relabelled and bound by field name.
                    ' Columns 0, 2 and 5 are read-only, while the rest stay editable unless the
                    ' view itself forbids editing.
                    With loUsrCDSLDetails.grvwcdslmicrbankdetails
                        .Columns.Item(0).Caption = "Sr.No."
                        .Columns.Item(0).Width = 15
                        .Columns.Item(0).FieldName = "srno"
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(0).OptionsColumn.AllowEdit = False
                        .Columns.Item(1).Caption = "MICR NO"
                        .Columns.Item(1).Width = 12
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(1).FieldName = "micrnumber"
                        .Columns.Item(2).Caption = "BANKNAME"
                        .Columns.Item(2).Width = 15
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(2).OptionsColumn.AllowEdit = False
                        .Columns.Item(2).FieldName = "bankname"
                        .Columns.Item(3).Caption = "BSRCODE"
                        .Columns.Item(3).Width = 12
                        .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(3).FieldName = "bsrcode"
                        .Columns.Item(4).Caption = "EXPIRY DATE"
                        .Columns.Item(4).Width = 10
                        .Columns.Item(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' Expiry date (column 4) and mandate date (column 7) get separate date
                        ' editors, RepositoryItemDateEdit2 and RepositoryItemDateEdit3, so
                        ' changing one editor's settings affects only its own column.
                        .Columns.Item(4).ColumnEdit = RepositoryItemDateEdit2
                        .Columns.Item(4).FieldName = "expirydate"
                        .Columns.Item(5).Caption = "SR NO"
                        .Columns.Item(5).Width = 10
                        .Columns.Item(5).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(5).OptionsColumn.AllowEdit = False
                        .Columns.Item(5).FieldName = "srnumber"
                        .Columns.Item(6).Caption = "MANDATE STATUS"
                        .Columns.Item(6).Width = 7
                        .Columns.Item(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(6).FieldName = "mandatestatus"
                        .Columns.Item(7).Caption = "MANDATE LDATE"
                        .Columns.Item(7).Width = 10
                        .Columns.Item(7).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(7).ColumnEdit = RepositoryItemDateEdit3
                        .Columns.Item(7).FieldName = "mandateldate"
                        .Columns.Item(8).Caption = "MANDATE AMT"
                        .Columns.Item(8).Width = 7
                        .Columns.Item(8).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(8).FieldName = "mandateamount"
                        .Columns.Item(9).Caption = "AMT TYPE"
                        .Columns.Item(9).Width = 5
                        .Columns.Item(9).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(9).FieldName = "mandateamounttyp"
                        .Columns.Item(10).Caption = "REASON CODE"
                        .Columns.Item(10).Width = 5
                        .Columns.Item(10).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' Columns 10 and 11 are hidden but keep their field names, so their values
                        ' stay bound in the row data even though the user cannot see them.
                        .Columns.Item(10).Visible = False
                        .Columns.Item(10).FieldName = "mandatercode"
                        .Columns.Item(11).Caption = "OTHERS"
                        .Columns.Item(11).Width = 5
                        .Columns.Item(11).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(11).Visible = False
                        .Columns.Item(11).FieldName = "others"
                        ' BestFitColumns sizes the columns to their content first. ColumnAutoWidth
                        ' then stretches the columns to fill the view width, so the Width values
                        ' act as relative shares: a width of 15 against 12 makes the first column
                        ' a little wider. This branch loads no data.
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                    End With
                Case "IDB"
                    ' Same first columns as the MID layout, but column 3 is captioned BSRCODE and
                    ' bound to micaddress, so it shows that field. Column 4 here uses a text
                    ' editor (RepositoryItemTextEdit3) rather than a date editor.
                    With loUsrCDSLDetails.grvwcdsldividendbankdetails
                        .Columns.Item(0).Caption = "Sr.No."
                        .Columns.Item(0).Width = 15
                        .Columns.Item(0).FieldName = "srno"
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(0).OptionsColumn.AllowEdit = False
                        .Columns.Item(1).Caption = "MICR NO"
                        .Columns.Item(1).Width = 12
                        .Columns.Item(1).FieldName = "micrnumber"
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(2).Caption = "BANKNAME"
                        .Columns.Item(2).Width = 15
                        .Columns.Item(2).FieldName = "bankname"
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(2).OptionsColumn.AllowEdit = False
                        .Columns.Item(3).Caption = "BSRCODE"
                        .Columns.Item(3).Width = 50
                        .Columns.Item(3).FieldName = "micaddress"
                        .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(4).Caption = "EXPIRY DATE"
                        .Columns.Item(4).Width = 10
                        .Columns.Item(4).FieldName = "expirydate"
                        .Columns.Item(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(4).ColumnEdit = RepositoryItemTextEdit3
                        .Columns.Item(5).Caption = "SR NO"
                        .Columns.Item(5).Width = 10
                        .Columns.Item(5).FieldName = "srnumber"
                        .Columns.Item(5).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(5).OptionsColumn.AllowEdit = False
                        .Columns.Item(6).Caption = "OTHERS"
                        .Columns.Item(6).Width = 5
                        .Columns.Item(6).FieldName = "others"
                        .Columns.Item(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        ' OTHERS is shown here, while the REASON CODE column next to it stays
                        ' hidden but bound.
                        .Columns.Item(6).Visible = True
                        .Columns.Item(7).Caption = "REASON CODE"
                        .Columns.Item(7).Width = 5
                        .Columns.Item(7).FieldName = "reasoncode"
                        .Columns.Item(7).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(7).Visible = False
                        .Columns.Item(8).Caption = "FLAG"
                        .Columns.Item(8).Width = 10
                        .Columns.Item(8).FieldName = "flag"
                        .Columns.Item(8).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(8).ColumnEdit = RepositoryItemTextEdit4
                        ' With Option Compare Text, any casing of the setting value, such as
                        ' "cfescs", also shows the FLAG column. Any other value hides it, but the
                        ' column stays bound to flag.
                        If gArrSettings(16) = "CFESCS" Then
                            .Columns.Item(8).Visible = True
                        Else
                            .Columns.Item(8).Visible = False
                        End If
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                        ' An empty view is handed to loadnewrowgrid with a query. That query
                        ' selects every column of the table plus a constant newrow column set to
                        ' '0', filtered on accno equal to '$'. The check runs after the layout, so
                        ' it sees the view as already bound.
                        If .RowCount = 0 Then
                            strQryAddNewRow = "select *,'0' as newrow from cdsl_holder_unclaimed_dividend_bank where accno = '$'"
                            loadnewrowgrid(strQryAddNewRow)
                        End If
                    End With
                    ' setArrow runs after the With block, on both paths, whether or not
                    ' loadnewrowgrid was called.
                    setArrow(loUsrCDSLDetails.grvwcdsldividendbankdetails)
                Case "MREF"
                    ' The first five columns carry the visible data. Columns 0 to 3 are read-only,
                    ' so only column 4, which takes its editor from the user control's
                    ' Repolecdslsubstatus1, is editable. Column 3 is captioned HOLDER NAME but
                    ' bound to srno.
                    With loUsrCDSLDetails.grvwcdslmultiplereffornri
                        .Columns.Item(0).Caption = "ACC NO"
                        .Columns.Item(0).Width = 12
                        .Columns.Item(0).FieldName = "accno"
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(0).OptionsColumn.AllowEdit = False
                        .Columns.Item(1).Caption = "REF NO"
                        .Columns.Item(1).Width = 12
                        .Columns.Item(1).FieldName = "refno"
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(1).OptionsColumn.AllowEdit = False
                        .Columns.Item(2).Caption = "ACC NO NRE"
                        .Columns.Item(2).Width = 12
                        .Columns.Item(2).FieldName = "accnonre"
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(2).OptionsColumn.AllowEdit = False
                        .Columns.Item(3).Caption = "HOLDER NAME"
                        .Columns.Item(3).Width = 18
                        .Columns.Item(3).FieldName = "srno"
                        .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(3).OptionsColumn.AllowEdit = False
                        .Columns.Item(4).Caption = "NOMINEE/GUARDIAN NAME"
                        .Columns.Item(4).Width = 18
                        .Columns.Item(4).FieldName = "nomguardname"
                        .Columns.Item(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(4).ColumnEdit = loUsrCDSLDetails.Repolecdslsubstatus1
                        .Columns.Item(5).Caption = "SRNUMBER"
                        .Columns.Item(5).Width = 5
                        .Columns.Item(5).FieldName = "srnumber"
                        .Columns.Item(5).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        ' SRNUMBER (column 5) and FLAG (column 6) stay bound but hidden, so they
                        ' travel with each row without taking up screen space.
                        .Columns.Item(5).Visible = False

                        .Columns.Item(6).Caption = "FLAG"
                        .Columns.Item(6).Width = 5
                        .Columns.Item(6).FieldName = "flag"
                        .Columns.Item(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(6).Visible = False
                        ' The horizontal scroll bar is shown at all times, even when every column
                        ' fits in the view.
                        .HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
                        ' An empty view goes through loadnewrowgrid like the IDB grid, but with
                        ' strQryAddNewRow reset instead of a select statement. setArrow is then
                        ' called on this view after the block.
                        If .RowCount = 0 Then
                            strQryAddNewRow = ""
                            loadnewrowgrid(strQryAddNewRow)
                        End If
                    End With
                    setArrow(loUsrCDSLDetails.grvwcdslmultiplereffornri)

                Case "POADTL"
                    ' Twelve columns, indexes 0 to 11. Columns 1, 3, 4, 8 and 11 use lookup
                    ' editors, one per column, and columns 5 to 7 hold dates. This branch calls
                    ' BestFitColumns but never sets ColumnAutoWidth, so auto width keeps whatever
                    ' value the view already had.
                    With loUsrCDSLDetails.grvwcdslmasterpoa
                        .Columns.Item(0).Caption = "SR NO"
                        .Columns.Item(0).Width = 5

                        .Columns.Item(0).FieldName = "srnumber"
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(0).ColumnEdit = RepositoryItemTextEdit5
                        .Columns.Item(1).Caption = "TYPE"
                        .Columns.Item(1).Width = 15
                        .Columns.Item(1).FieldName = "newpan"
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(1).ColumnEdit = RepositoryItemLookUpEdit1
                        .Columns.Item(2).Caption = "PAN"
                        .Columns.Item(2).Width = 10
                        .Columns.Item(2).FieldName = "refno"
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(3).Caption = "PAC"
                        .Columns.Item(3).Width = 10
                        .Columns.Item(3).FieldName = "pactyp"
                        .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                        .Columns.Item(3).ColumnEdit = RepositoryItemLookUpEdit2

                        .Columns.Item(4).Caption = "PAN1"
                        .Columns.Item(4).Width = 8
                        .Columns.Item(4).FieldName = "pan1"
                        .Columns.Item(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(4).ColumnEdit = RepositoryItemLookUpEdit3
                        .Columns.Item(5).Caption = "EFF FROM"
                        .Columns.Item(5).Width = 10
                        .Columns.Item(5).FieldName = "roa_DateTime_From"
                        ' Only FormatType is set, with no format string. The dates in columns 5, 6
                        ' and 7 are therefore shown in the default date format of the running
                        ' culture.
                        .Columns.Item(5).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .Columns.Item(6).Caption = "CLEARANCE DATE"
                        .Columns.Item(6).Width = 10
                        .Columns.Item(6).FieldName = "clr_dt"
                        .Columns.Item(6).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .Columns.Item(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                        .Columns.Item(7).Caption = "VALIDITY/EFF TO"
                        .Columns.Item(7).Width = 10
                        .Columns.Item(7).FieldName = "roa_DateTime_To"
                        .Columns.Item(7).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime

                        .Columns.Item(8).Caption = "STATUS"
                        .Columns.Item(8).Width = 8
                        .Columns.Item(8).FieldName = "status"
                        .Columns.Item(8).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(8).ColumnEdit = RepositoryItemLookUpEdit4
                        .Columns.Item(9).Caption = "POA PARTY NAME/GUARDIAN NAME"
                        .Columns.Item(9).Width = 30
                        .Columns.Item(9).FieldName = "poca_name"
                        .Columns.Item(9).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(10).Caption = "POA PARTY PAN"
                        .Columns.Item(10).Width = 30
                        .Columns.Item(10).FieldName = "pan2"
                        .Columns.Item(10).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(11).Caption = "cmbcredit"
                        .Columns.Item(11).Width = 20
                        .Columns.Item(11).FieldName = "cmbcredit"
                        .Columns.Item(11).ColumnEdit = RepositoryItemLookUpEdit5
                        .BestFitColumns()
                    End With
                Case "Holder"
                    ' Only three columns are set up, and the explicit widths (25, 100, 100) are
                    ' not followed by BestFitColumns. PAN (column 2) is read-only.
                    With loUsrCDSLDetails.grvwcdslholder
                        .Columns.Item(0).Caption = "HOLDER SEQUENCE"
                        .Columns.Item(0).Width = 25
                        .Columns.Item(0).FieldName = "cmbsequence"
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                        .Columns.Item(1).Caption = "HOLDER NAME"
                        .Columns.Item(1).Width = 100
                        .Columns.Item(1).FieldName = "txthname"
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                        .Columns.Item(2).Caption = "PAN"
                        .Columns.Item(2).Width = 100

                        .Columns.Item(2).FieldName = "newpan"
                        .Columns.Item(2).OptionsColumn.AllowEdit = False
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default

                    End With
                Case ""
                    ' Three columns are set up. Column 0 uses a text editor, column 1 is a
                    ' read-only date, and column 2 is a date that is explicitly editable.
                    With loUsrCDSLDetails.grvwcdslfeesdetails
                        .Columns.Item(0).Caption = ""
                        .Columns.Item(0).Width = 10
                        .Columns.Item(0).FieldName = ""
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(0).ColumnEdit = RepositoryItemTextEdit6
                        .Columns.Item(1).Caption = ""
                        .Columns.Item(1).Width = 10
                        .Columns.Item(1).FieldName = ""
                        .Columns.Item(1).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(1).OptionsColumn.AllowEdit = False
                        .Columns.Item(2).Caption = ""
                        .Columns.Item(2).Width = 10
                        .Columns.Item(2).FieldName = ""
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(2).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                        .Columns.Item(2).OptionsColumn.AllowEdit = True
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                        ' Fees are loaded only when three conditions hold: the view is empty,
                        ' blnFeesFlag is False and gAccNo is non-zero. If any one fails, the grid
                        ' keeps its current source.
                        If .RowCount = 0 Then
                            If Not blnFeesFlag Then
                                ds = Nothing
                                ' gAccNo is converted to text by the & operator when it is placed
                                ' between the query fragments, so an account number of 1205
                                ' becomes the characters 1205 inside the query.
                                If gAccNo <> 0 Then
                                    strQry = ""
                                    ' Which first query text is built depends on the settings
                                    ' entry at index 16. Because of Option Compare Text, that
                                    ' comparison ignores case.
                                    If gArrSettings(16) = "" Then
                                        strQry += ""
                                        strQry = strQry & "" & gAccNo & ""
                                    Else
                                        strQry += ""
                                        strQry = strQry & "" & gAccNo & ""
                                    End If
                                    ' The view is made editable before the fetch, so it stays
                                    ' editable whether or not rows come back.
                                    .OptionsBehavior.Editable = True
                                    ' Encryption step, repeated in every data branch. CDbl
                                    ' converts gEncryptMode, and a value it cannot convert raises
                                    ' an exception that ends up in the Catch. Rnd returns a Single
                                    ' from 0 up to but not including 1, so the token is text such
                                    ' as 0.7055475. The token is stored in gRandomToken and
                                    ' appended to the query. The plain text is logged, and only
                                    ' then is it replaced by its encrypted form.
                                    If CDbl(gEncryptMode) = 1 Then
                                        gRandomToken = CStr(Rnd())
                                        strQry = strQry & "" & gRandomToken
                                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                                        strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                                    End If
                                    ' dtFees is not declared in this method, so the fetched table
                                    ' lives in shared state rather than in a local. GetDataTable
                                    ' receives the query together with the connection string, the
                                    ' provider, the first element of gServerInfo, strErr and the
                                    ' encryption mode.
                                    dtFees = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                                    ' There are three outcomes. A table with rows is bound
                                    ' directly. An empty table leads to the fallback query below.
                                    ' Nothing leads to a different query in the Else branch.
                                    If dtFees IsNot Nothing Then
                                        If dtFees.Rows.Count > 0 Then
                                            loUsrCDSLDetails.grConcdslfeesdetails.DataSource = dtFees.DefaultView
                                        Else
                                            ' Fallback query for an account with no rows in the
                                            ' first result. Its result is bound only when the
                                            ' query returned a table.
                                            strQry = ""
                                            ' The fallback query is built from the same account
                                            ' number and goes through the same encryption step
                                            ' before it is fetched.
                                            strQry += ""
                                            strQry = strQry & "" & gAccNo & ""
                                            If CDbl(gEncryptMode) = 1 Then
                                                gRandomToken = CStr(Rnd())
                                                strQry = strQry & "" & gRandomToken
                                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                                                strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                                            End If
                                            dtFees = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                                            If dtFees IsNot Nothing Then
                                                loUsrCDSLDetails.grConcdslfeesdetails.DataSource = dtFees.DefaultView
                                            End If
                                        End If
                                    Else
                                        ' This path runs when the first fetch returned Nothing. It
                                        ' runs another query for the account and binds the result
                                        ' only if a table comes back. Otherwise the grid keeps
                                        ' whatever source it had before.
                                        strQry = ""
                                        strQry += ""
                                        strQry = strQry & "" & gAccNo & ""
                                        If CDbl(gEncryptMode) = 1 Then
                                            gRandomToken = CStr(Rnd())
                                            strQry = strQry & "" & gRandomToken
                                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                                            strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                                        End If
                                        dtFees = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                                        If dtFees IsNot Nothing Then
                                            loUsrCDSLDetails.grConcdslfeesdetails.DataSource = dtFees.DefaultView
                                        End If
                                    End If
                                    ' This check runs after any of the three paths above. When the
                                    ' setting matches, it clears both dtFees and the grid source
                                    ' and runs one more query. Whatever that query returns
                                    ' replaces the binding made above; for example, rows bound
                                    ' from the first query are swapped out here.
                                    If gArrSettings(16) = "" Then
                                        dtFees = Nothing
                                        loUsrCDSLDetails.grConcdslfeesdetails.DataSource = Nothing
                                        strQry = ""
                                        strQry += ""
                                        strQry = strQry & "" & gAccNo & ""
                                        If CDbl(gEncryptMode) = 1 Then
                                            gRandomToken = CStr(Rnd())
                                            strQry = strQry & "" & gRandomToken
                                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                                            strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                                        End If
                                        dtFees = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                                        ' This binding does not look at the row count, so an empty
                                        ' result also replaces the data source.
                                        loUsrCDSLDetails.grConcdslfeesdetails.DataSource = dtFees.DefaultView
                                    End If
                                End If
                                ' Dispose runs after binding. The grid still refers to the table's
                                ' DefaultView, and the dtFees field keeps pointing at the disposed
                                ' table until it is next assigned.
                                If dtFees IsNot Nothing Then
                                    dtFees.Dispose()
                                End If
                            End If
                        End If
                    End With
                Case ""
                    ' Column 0 is hidden but keeps its binding. Column 2 uses
                    ' RepositoryItemLookUpEdit2, the same editor object as the PAC column in the
                    ' POADTL layout, so changes to that editor show up in both grids.
                    With loUsrCDSLDetails.grVwcdslsmsinfo
                        .Columns.Item(0).Visible = False
                        .Columns.Item(0).FieldName = ""
                        .Columns.Item(1).Caption = ""
                        .Columns.Item(1).Width = 15
                        .Columns.Item(1).FieldName = ""
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(1).OptionsColumn.AllowEdit = False
                        .Columns.Item(2).Caption = ""
                        .Columns.Item(2).Width = 5
                        .Columns.Item(2).FieldName = ""
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                        .Columns.Item(2).ColumnEdit = RepositoryItemLookUpEdit2
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                        ' Data is loaded only in one value of strMode, and only while the view is
                        ' empty. In every other mode the layout is applied but no query runs.
                        If strMode = "" Then
                            If .RowCount = 0 Then
                                ds = Nothing
                                strQry = ""
                                strQry += ""
                                strQry += ""
                                strQry += ""
                                ' The view is switched to editable only on the loading path. In
                                ' other modes, Editable keeps whatever value it already had.
                                .OptionsBehavior.Editable = True
                                If CDbl(gEncryptMode) = 1 Then
                                    gRandomToken = CStr(Rnd())
                                    strQry = strQry & "" & gRandomToken
                                    CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                                    strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                                End If
                                ds = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                                If ds IsNot Nothing Then
                                    ' A result with zero rows is not bound, so the grid keeps its
                                    ' previous source. The table is disposed in both cases.
                                    If ds.Rows.Count > 0 Then
                                        loUsrCDSLDetails.grconcdslsmsoptions.DataSource = ds.DefaultView
                                    End If
                                    ds.Dispose()
                                End If
                            End If
                        End If
                    End With
                    ' ds is reset after the With block, on both the loading and non-loading paths.
                    ds = Nothing
                Case ""
                    With loUsrCDSLDetails.grVwcdslsharinginfo
                        .Columns.Item(0).Caption = "SRNUMBER"
                        loUsrCDSLDetails.grVwcdslsharinginfo.Columns.Item(0).Width = 8
                        .Columns.Item(0).FieldName = ""
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(1).Caption = ""
                        .Columns.Item(1).Width = 8
                        .Columns.Item(1).FieldName = ""
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(2).Caption = ""
                        .Columns.Item(2).Width = 8
                        .Columns.Item(2).FieldName = ""
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(3).Caption = ""
                        .Columns.Item(3).Width = 8
                        .Columns.Item(3).FieldName = ""
                        .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(4).Caption = ""
                        .Columns.Item(4).Width = 10
                        .Columns.Item(4).FieldName = ""
                        .Columns.Item(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(5).Caption = ""
                        .Columns.Item(5).Width = 5
                        .Columns.Item(5).FieldName = ""
                        .Columns.Item(5).Visible = False
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                        ' This binding does not check the row count. An empty result still
                        ' replaces the data source, and a Nothing result leaves it as it was.
                        If .RowCount = 0 Then
                            strQry = ""
                            strQry += ""
                            If CDbl(gEncryptMode) = 1 Then
                                gRandomToken = CStr(Rnd())
                                strQry = strQry & "" & gRandomToken
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                                strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                            End If
                            ds = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                            If ds IsNot Nothing Then
                                loUsrCDSLDetails.grConcdslsharinginfo.DataSource = ds.DefaultView
                                ' The table is disposed right after its DefaultView is bound. ds
                                ' is then set to Nothing, whether or not a table came back.
                                ds.Dispose()
                            End If
                            ds = Nothing
                        End If
                    End With
                Case ""
                    ' ColumnAutoWidth is turned off here, so the widths from BestFitColumns are
                    ' kept and the view can scroll horizontally instead of squeezing the columns.
                    ' Column 0 is read-only.
                    With loUsrCDSLDetails.grvwcdslboasnames
                        .Columns.Item(0).Caption = "HOLDER SEQUENCE"
                        .Columns.Item(0).Width = 5
                        .Columns.Item(0).FieldName = ""
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(0).OptionsColumn.AllowEdit = False
                        .Columns.Item(1).Caption = ""
                        .Columns.Item(1).Width = 5
                        .Columns.Item(1).FieldName = ""
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = False
                        ' As in the other loaders, the view is made editable before the fetch. A
                        ' result with zero rows leaves the earlier source in place.
                        If .RowCount = 0 Then
                            strQry = ""
                            strQry += ""
                            strQry += ""
                            strQry += ""
                            .OptionsBehavior.Editable = True
                            If CDbl(gEncryptMode) = 1 Then
                                gRandomToken = CStr(Rnd())
                                strQry = strQry & "" & gRandomToken
                                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                                strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                            End If
                            ds = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                            If ds IsNot Nothing Then
                                If ds.Rows.Count > 0 Then
                                    loUsrCDSLDetails.grConcdslboasnames.DataSource = ds.DefaultView
                                End If
                                ds.Dispose()
                            End If
                        End If
                    End With
                Case ""
                    ' This branch sets layout only and runs no query. Column 0 is hidden, and
                    ' columns 1 to 3 are read-only. ColumnAutoWidth is off, so BestFitColumns
                    ' decides the widths.
                    With loUsrCDSLDetails.grVwcdslindivbrkup
                        .Columns.Item(0).Caption = ""
                        .Columns.Item(0).Width = 5
                        .Columns.Item(0).FieldName = ""
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(0).Visible = False
                        .Columns.Item(1).Caption = ""
                        .Columns.Item(1).Width = 5
                        .Columns.Item(1).FieldName = ""
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(1).OptionsColumn.AllowEdit = False
                        .Columns.Item(2).Caption = ""
                        .Columns.Item(2).Width = 5
                        .Columns.Item(2).FieldName = ""
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(2).OptionsColumn.AllowEdit = False
                        .Columns.Item(3).Caption = ""
                        .Columns.Item(3).Width = 5
                        .Columns.Item(3).FieldName = ""
                        .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(3).OptionsColumn.AllowEdit = False
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = False
                    End With
                Case ""
                    ds = Nothing
                    ' No column layout is applied before binding in this branch. The data is
                    ' fetched only while the view has no rows.
                    If loUsrCDSLDetails.grvwcdslautoemail.RowCount = 0 Then
                        strQry = ""
                        strQry += ""
                        strQry += ""
                        If CDbl(gEncryptMode) = 1 Then
                            gRandomToken = CStr(Rnd())
                            strQry = strQry & "" & gRandomToken
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                            strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                        End If
                        ds = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                        If ds IsNot Nothing Then
                            If ds.Rows.Count > 0 Then
                                loUsrCDSLDetails.grconcdslautoemail.DataSource = ds.DefaultView
                                With loUsrCDSLDetails.grvwcdslautoemail
                                    ' Columns 0 and 1 are made read-only only after a result with
                                    ' rows has been bound. If the result is empty or Nothing,
                                    ' their edit settings stay as they were.
                                    .Columns.Item(0).OptionsColumn.AllowEdit = False
                                    .Columns.Item(1).OptionsColumn.AllowEdit = False
                                End With
                            End If
                        End If
                        ' This runs only when GetDataTable returned a table.
                        If ds IsNot Nothing Then
                            ds.Dispose()
                        End If
                    End If
                Case ""
                    ds = Nothing
                    ' The freeze grid is queried only while it is empty. Adding rows is switched
                    ' on only when the fetch returned rows, so an empty or missing result leaves
                    ' AllowAddRows unchanged.
                    If loUsrCDSLDetails.grvwcdslfreeze.RowCount = 0 Then
                        strQry = ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        If CDbl(gEncryptMode) = 1 Then
                            gRandomToken = CStr(Rnd())
                            strQry = strQry & "" & gRandomToken
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                            strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                        End If
                        ds = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                        If ds IsNot Nothing Then
                            If ds.Rows.Count > 0 Then
                                loUsrCDSLDetails.grConCdslfreeze.DataSource = ds.DefaultView
                                With loUsrCDSLDetails.grvwcdslfreeze
                                    .OptionsBehavior.AllowAddRows = True
                                End With
                            End If
                        End If
                        If ds IsNot Nothing Then
                            ds.Dispose()
                        End If
                    End If
                Case ""
                    ds = Nothing
                    ' Four columns are set up. Column 1 is hidden but bound, and column 3 is
                    ' read-only. Only BestFitColumns sets the widths, since ColumnAutoWidth is not
                    ' changed here.
                    With loUsrCDSLDetails.grvwcdslexchCMID
                        .Columns.Item(0).Caption = ""
                        .Columns.Item(0).Width = 5
                        .Columns.Item(0).FieldName = ""
                        .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(1).Caption = ""
                        .Columns.Item(1).FieldName = ""
                        .Columns.Item(1).Visible = False
                        .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(2).Caption = ""
                        .Columns.Item(2).FieldName = ""
                        .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(3).Caption = ""
                        .Columns.Item(3).FieldName = ""
                        .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                        .Columns.Item(3).OptionsColumn.AllowEdit = False
                        .BestFitColumns()
                        ' Both repository text editors from the user control convert typed letters
                        ' to upper case, so "nse" is stored as "NSE".
                        loUsrCDSLDetails.repoctxtcdslexch.CharacterCasing = CharacterCasing.Upper
                        loUsrCDSLDetails.repoctxtcdslCMID.CharacterCasing = CharacterCasing.Upper
                    End With
                    ' The fetch runs after the layout, and only while the view is empty. A result
                    ' with zero rows is not bound, and the table is disposed in either case.
                    If loUsrCDSLDetails.grvwcdslexchCMID.RowCount = 0 Then
                        strQry = ""
                        strQry += ""
                        If CDbl(gEncryptMode) = 1 Then
                            gRandomToken = CStr(Rnd())
                            strQry = strQry & "" & gRandomToken
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                            strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                        End If
                        ds = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                        If ds IsNot Nothing Then
                            If ds.Rows.Count > 0 Then
                                loUsrCDSLDetails.grconcdslexchCMID.DataSource = ds.DefaultView
                            End If
                            ds.Dispose()
                        End If
                    End If
                Case ""
                    ds = Nothing
                    ' Data is loaded only when there are no rows. The load runs before the layout
                    ' check, so the UCC columns are configured in the same call once rows are
                    ' present.
                    If loUsrCDSLDetails.grvwUCCDetails.RowCount = 0 Then
                        strQry = ""
                        strQry += ""
                        If CDbl(gEncryptMode) = 1 Then
                            gRandomToken = CStr(Rnd())
                            strQry = strQry & "" & gRandomToken
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                            strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                        End If
                        ds = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                        If ds IsNot Nothing Then
                            If ds.Rows.Count > 0 Then
                                loUsrCDSLDetails.grconUCCDetails.DataSource = ds.DefaultView
                            End If
                            ds.Dispose()
                        End If
                    End If
                    If loUsrCDSLDetails.grvwUCCDetails.RowCount > 0 Then
                        ' This layout runs on every call while the view has rows, not only right
                        ' after a load. Columns 1, 2, 3 and 6 use lookup editors from this form,
                        ' while columns 4 and 5 use the CMID and TMID editors from the user
                        ' control. Adding rows is allowed once the layout is in place.
                        With loUsrCDSLDetails.grvwUCCDetails
                            .Columns.Item(0).Caption = ""
                            .Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                            .Columns.Item(0).OptionsColumn.AllowEdit = True
                            .Columns.Item(1).Caption = ""
                            .Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                            .Columns.Item(1).ColumnEdit = RepositoryItemLookUpEdit6
                            .Columns.Item(2).Caption = ""
                            .Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                            .Columns.Item(2).ColumnEdit = RepositoryItemLookUpEdit7
                            .Columns.Item(3).Caption = ""
                            .Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                            .Columns.Item(3).ColumnEdit = RepositoryItemLookUpEdit8
                            .Columns.Item(4).Caption = ""
                            .Columns.Item(0).OptionsColumn.AllowEdit = True
                            .Columns.Item(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                            .Columns.Item(4).ColumnEdit = loUsrCDSLDetails.repolecdslCMID
                            .Columns.Item(5).Caption = ""
                            .Columns.Item(5).OptionsColumn.AllowEdit = True
                            .Columns.Item(5).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                            .Columns.Item(5).ColumnEdit = loUsrCDSLDetails.repolecdslTMID
                            .Columns.Item(6).Caption = ""
                            .Columns.Item(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Default
                            .Columns.Item(6).ColumnEdit = RepositoryItemLookUpEdit9
                            .OptionsBehavior.AllowAddRows = True
                        End With
                    End If
                Case ""
                    ds = Nothing
                    ' In the editing modes, the nominee view edits through a pop-up edit form,
                    ' opens editors on a click and allows new rows. The Else branch only turns
                    ' Editable off, so EditingMode, EditorShowMode and AllowAddRows keep any
                    ' values set by an earlier call.
                    If strMode = "" Or strMode = "" Then
                        With loUsrCDSLDetails.grvwcdslnominee
                            .OptionsBehavior.Editable = True
                            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.EditForm
                            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Click
                            .OptionsBehavior.AllowAddRows = True
                        End With
                    Else
                        loUsrCDSLDetails.grvwcdslnominee.OptionsBehavior.Editable = False
                    End If
                    ' The query is built from many fragments and fetched only while the view is
                    ' empty. A result with zero rows is not bound.
                    If loUsrCDSLDetails.grvwcdslnominee.RowCount = 0 Then
                        strQry = String.Empty
                        strQry = ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        If CDbl(gEncryptMode) = 1 Then
                            gRandomToken = CStr(Rnd())
                            strQry = strQry & "" & gRandomToken
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                            strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                        End If
                        ds = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                        If ds IsNot Nothing Then
                            If ds.Rows.Count > 0 Then
                                loUsrCDSLDetails.grconcdslnominee.DataSource = ds.DefaultView
                            End If
                            ds.Dispose()
                        End If
                        ' The check reads the grid's DataSource, not ds, so the calls below also
                        ' run when an earlier call left a source bound. The 26
                        ' setcdslgridrepository calls run in the order listed, each with two
                        ' arguments.
                        If loUsrCDSLDetails.grconcdslnominee.DataSource IsNot Nothing Then
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                        End If
                    End If
                Case ""
                    ds = Nothing
                    ' Same editing switch as the nominee grid. When the mode is not one of the two
                    ' checked values, only Editable is turned off.
                    If strMode = "" Or strMode = "" Then
                        With loUsrCDSLDetails.grvwcdslnmguardian
                            .OptionsBehavior.Editable = True
                            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.EditForm
                            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Click
                            .OptionsBehavior.AllowAddRows = True
                        End With
                    Else
                        loUsrCDSLDetails.grvwcdslnmguardian.OptionsBehavior.Editable = False
                    End If
                    ' The guardian query is built and fetched only while the view is empty, and it
                    ' goes through the same encryption step.
                    If loUsrCDSLDetails.grvwcdslnmguardian.RowCount = 0 Then
                        strQry = String.Empty
                        strQry = ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        If CDbl(gEncryptMode) = 1 Then
                            gRandomToken = CStr(Rnd())
                            strQry = strQry & "" & gRandomToken
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                            strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                        End If
                        ds = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                        If ds IsNot Nothing Then
                            If ds.Rows.Count > 0 Then
                                loUsrCDSLDetails.grconcdslnmguardian.DataSource = ds.DefaultView
                            End If
                            ds.Dispose()
                        End If
                        ' As with the nominee grid, the check reads the bound DataSource. Here 23
                        ' setcdslgridrepository calls follow, in order.
                        If loUsrCDSLDetails.grconcdslnmguardian.DataSource IsNot Nothing Then
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                            setcdslgridrepository("", "")
                        End If
                    End If
                Case ""
                    ds = Nothing
                    ' Same editing switch, applied to the holder detail view.
                    If strMode = "" Or strMode = "" Then
                        With loUsrCDSLDetails.grvwcdslholderdt
                            .OptionsBehavior.Editable = True
                            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.EditForm
                            .OptionsBehavior.EditorShowMode = DevExpress.Utils.EditorShowMode.Click
                            .OptionsBehavior.AllowAddRows = True
                        End With
                    Else
                        loUsrCDSLDetails.grvwcdslholderdt.OptionsBehavior.Editable = False
                    End If
                    ' strQry starts from String.Empty and is built up only by appending fragments.
                    If loUsrCDSLDetails.grvwcdslholderdt.RowCount = 0 Then
                        strQry = String.Empty
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        strQry += ""
                        If CDbl(gEncryptMode) = 1 Then
                            gRandomToken = CStr(Rnd())
                            strQry = strQry & "" & gRandomToken
                            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "" & strQry)
                            strQry = CCMService.Common.CommonCryptoEngine.EncryptSql(strQry, "<sql-encryption-key>")
                        End If
                        ds = clsDataAccess.GetDataTable(strQry, gConnString, gProvider, gServerInfo(0), strErr, gEncryptMode)
                        If ds IsNot Nothing Then
                            If ds.Rows.Count > 0 Then
                                loUsrCDSLDetails.grconcdslholderdt.DataSource = ds.DefaultView
                            End If
                            ds.Dispose()
                        End If
                        ' Runs when the grid has any data source bound, whether new or left from
                        ' an earlier call. This block makes 24 showcdslrepository calls, each with
                        ' one argument, in the order listed.
                        If loUsrCDSLDetails.grconcdslholderdt.DataSource IsNot Nothing Then
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                            showcdslrepository("")
                        End If
                    End If
            End Select

        Catch ex As System.Exception
            ' Any exception ends the method here, so the steps after the failing line in that
            ' branch are skipped, such as setArrow, Dispose or the repository calls. HandleError
            ' receives the exception and Nothing.
            HandleError(ex, Nothing)
        End Try
    End Sub
End Class
