' Configures and fills the CDSL detail grids on loUsrCDSLDetails. setCDSLGrids picks one grid view
' by name and sets its columns by index: caption, width, field name, alignment and repository
' editor. For most views it also loads rows when the view is empty. Every load follows one
' pattern: build SQL text in lcPKStr, optionally append a Rnd() value and encrypt the text when
' pblnIsEncryptionOn is 1, fetch through GetdataTable, bind the table's DefaultView to the grid
' control, then dispose the table. Option Compare Text makes every = string test here
' case-insensitive, including the Select Case on the grid name.
Option Compare Text

Imports WindowsApplication1.BLL
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraSplashScreen
Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Takes one grid-name constant from mdlConstants, and a name that matches no Case does
    ''' nothing. Each Case indexes the view's columns by position, so the view must already hold at
    ''' least as many columns as the highest index used. Loads are guarded by RowCount = 0, so a
    ''' view that already shows rows is not queried again. The state read here sits on the form or
    ''' in globals: garrParameters(16), ccChkOnlineAccUPD, gintDPID, pblnIsEncryptionOn,
    ''' mblnFeesLoaded and gRndm, which every encrypted query overwrites.
    ''' </summary>
    Public Sub setCDSLGrids(ByVal lcgridname As String)
        ' lcPKStr holds the SQL text of the running branch and starts empty; the HUF Case appends
        ' to it without clearing and depends on that. lcActionMode is only read in this method, so
        ' every GetdataTable call receives it exactly as it is initialised here.
        Dim lcPKStr As String = "" : Dim lcActionMode As String = ""
        Try
            ' Exactly one Case runs per call, so text built in lcPKStr never carries from one grid
            ' to another within a call. Under Option Compare Text, a name that differs from a
            ' constant only in letter case still selects that Case.
            Select Case lcgridname
                Case mdlConstants.ccgrdCDSLMicrDetails
                    ' This Case only shapes columns and loads no rows, so the view keeps whatever
                    ' data source it already has.
                    With loUsrCDSLDetails.grvwcdslmicrbankdetails
                        ' Columns with AllowEdit = False (city, bank name and account number in
                        ' this view) display values but refuse in-cell edits. MICR code, branch,
                        ' account type, office, NEFT, RTGS and group stay editable because this
                        ' Case never turns them off.
                        .Columns(0).Caption = mdlConstants.cckstrcityname : .Columns(0).Width = 15 : .Columns(0).FieldName = mdlConstants.cccityname : .Columns(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(1).Caption = mdlConstants.cckstrmicrcode : .Columns(1).Width = 12 : .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(1).FieldName = mdlConstants.ccmicrcode
                        .Columns(2).Caption = mdlConstants.cckstrbankname : .Columns(2).Width = 15 : .Columns(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(2).OptionsColumn.AllowEdit = False : .Columns(2).FieldName = mdlConstants.ccbankname
                        .Columns(3).Caption = mdlConstants.cckstrbranchname : .Columns(3).Width = 12 : .Columns(3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(3).FieldName = mdlConstants.ccbrnchname
                        ' The account-type cells edit through rgAccountType and the NEFT code
                        ' cells through rgNEFTCode. Both are repository editors owned by the form
                        ' and shared with any other column that is given the same item.
                        .Columns(4).Caption = mdlConstants.cckstrBankAccType : .Columns(4).Width = 10 : .Columns(4).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(4).ColumnEdit = rgAccountType : .Columns(4).FieldName = cchldaccounttype
                        .Columns(5).Caption = mdlConstants.cckstrBankAccNo : .Columns(5).Width = 10 : .Columns(5).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(5).OptionsColumn.AllowEdit = False : .Columns(5).FieldName = mdlConstants.ccbankaccno
                        .Columns(6).Caption = mdlConstants.cckstrofficeid : .Columns(6).Width = 7 : .Columns(6).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(6).FieldName = mdlConstants.ccoffid
                        .Columns(7).Caption = mdlConstants.cckstrNEFTcode : .Columns(7).Width = 10 : .Columns(7).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(7).ColumnEdit = rgNEFTCode : .Columns(7).FieldName = mdlConstants.ccneftcode
                        .Columns(8).Caption = mdlConstants.cckstrRTGScode : .Columns(8).Width = 7 : .Columns(8).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(8).FieldName = mdlConstants.ccrtgscode
                        .Columns(9).Caption = mdlConstants.cckstrGrp : .Columns(9).Width = 5 : .Columns(9).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(9).FieldName = mdlConstants.cckstrgroupcode
                        ' Columns 10 and 11 keep their field bindings but are hidden, so those
                        ' values stay on each row without being displayed.
                        .Columns(10).Caption = mdlConstants.cckstrbnknewcdsl : .Columns(10).Width = 5 : .Columns(10).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(10).Visible = False : .Columns(10).FieldName = mdlConstants.ccbnknewcdsl
                        .Columns(11).Caption = mdlConstants.cckstrbnkupdatecdsl : .Columns(11).Width = 5 : .Columns(11).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(11).Visible = False : .Columns(11).FieldName = mdlConstants.ccbnkupdatecdsl
                        ' BestFitColumns recomputes widths from content, replacing the Width
                        ' values above, and ColumnAutoWidth = True then fits the columns into the
                        ' view's width so no horizontal scroll is needed.
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                    End With
                Case mdlConstants.ccgrdCDSLDivMicrDetails
                    With loUsrCDSLDetails.grvwcdsldividendbankdetails
                        ' The dividend-bank view follows the MICR layout with dividend-specific
                        ' field names. Its account-type column uses rgDividendAccountType rather
                        ' than rgAccountType, and city, bank name and account number are again
                        ' read-only.
                        .Columns(0).Caption = mdlConstants.cckstrcityname : .Columns(0).Width = 15 : .Columns(0).FieldName = mdlConstants.cccityname : .Columns(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(1).Caption = mdlConstants.cckstrmicrcode : .Columns(1).Width = 12 : .Columns(1).FieldName = mdlConstants.ccdividendmicrcode : .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                        .Columns(2).Caption = mdlConstants.cckstrbankname : .Columns(2).Width = 15 : .Columns(2).FieldName = mdlConstants.ccdividendbankncodename : .Columns(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(2).OptionsColumn.AllowEdit = False
                        .Columns(3).Caption = mdlConstants.cckstrbranchname : .Columns(3).Width = 50 : .Columns(3).FieldName = mdlConstants.ccdividendbranchname : .Columns(3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near
                        .Columns(4).Caption = mdlConstants.cckstrBankAccType : .Columns(4).Width = 10 : .Columns(4).FieldName = cchldaccounttype : .Columns(4).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(4).ColumnEdit = rgDividendAccountType
                        .Columns(5).Caption = mdlConstants.cckstrBankAccNo : .Columns(5).Width = 10 : .Columns(5).FieldName = mdlConstants.ccdividendbankaccno : .Columns(5).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(5).OptionsColumn.AllowEdit = False
                        .Columns(6).Caption = mdlConstants.cckstrGrp : .Columns(6).Width = 5 : .Columns(6).FieldName = mdlConstants.ccdividendgroupcode : .Columns(6).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(6).Visible = True
                        .Columns(7).Caption = mdlConstants.cckstrbnkupdatecdsl : .Columns(7).Width = 5 : .Columns(7).FieldName = mdlConstants.ccdividendbanknewcdsl : .Columns(7).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(7).Visible = False
                        .Columns(8).Caption = mdlConstants.cckstrdividendbankupdatecdsl : .Columns(8).Width = 10 : .Columns(8).FieldName = mdlConstants.ccdividendbankupdatecdsl : .Columns(8).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(8).ColumnEdit = rgDividendBankUpadate
                        ' Column 8 edits through rgDividendBankUpadate and is shown only when
                        ' garrParameters(16) equals "D". Under Option Compare Text "d" also
                        ' matches, and any other value, such as "Y", hides it.
                        If garrParameters(16) = "D" Then
                            .Columns(8).Visible = True
                        Else
                            .Columns(8).Visible = False
                        End If
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                        ' This Case runs no query, so the empty check reflects rows bound before
                        ' this call. An empty view is reported through showCDSLnodetailsmsg with
                        ' the view-specific key passed below.
                        If .RowCount = 0 Then
                            Dim lcstr As String = "grdvwcdsldividendbank"
                            showCDSLnodetailsmsg(lcstr)
                        End If
                    End With
                    ' Runs outside the With block and whether or not the view has rows, after
                    ' every column of this view has received its field name.
                    applyUnboundexpression(loUsrCDSLDetails.grvwcdsldividendbankdetails)
                Case mdlConstants.ccgrdCDSLMultiRef
                    With loUsrCDSLDetails.grvwcdslmultiplereffornri
                        ' In the multiple-reference view, columns 0 to 3 are read-only. Column 4
                        ' is the only visible editable column and edits through
                        ' loUsrCDSLDetails.Repolecdslsubstatus1. Columns 5 and 6 are bound but
                        ' hidden.
                        .Columns(0).Caption = mdlConstants.cckstrMultiplIRefCDSL : .Columns(0).Width = 12 : .Columns(0).FieldName = mdlConstants.ccmultirefcdsl : .Columns(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(1).Caption = mdlConstants.cckstrMultiplIRefSUBSTATusCDSL : .Columns(1).Width = 12 : .Columns(1).FieldName = mdlConstants.ccmultirefsubstatuscdsl : .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(2).Caption = mdlConstants.cckstrMultiplIRefRemarks : .Columns(2).Width = 12 : .Columns(2).FieldName = mdlConstants.ccmultirefsubremarkscdsl : .Columns(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(2).OptionsColumn.AllowEdit = False
                        .Columns(3).Caption = mdlConstants.cckstrMultiplIRefDate : .Columns(3).Width = 18 : .Columns(3).FieldName = mdlConstants.cccityname : .Columns(3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(3).OptionsColumn.AllowEdit = False
                        .Columns(4).Caption = mdlConstants.cckstrMultiplIRefsubstatuscode : .Columns(4).Width = 18 : .Columns(4).FieldName = mdlConstants.ccmultirefsubstatuscod : .Columns(4).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(4).ColumnEdit = loUsrCDSLDetails.Repolecdslsubstatus1
                        .Columns(5).Caption = mdlConstants.cckstrSerialNo : .Columns(5).Width = 5 : .Columns(5).FieldName = mdlConstants.ccmultirefsubstatuscod : .Columns(5).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(5).Visible = False
                        .Columns(6).Caption = mdlConstants.cckstrMultiplIRefdate1 : .Columns(6).Width = 5 : .Columns(6).FieldName = mdlConstants.ccmultirefsubdatecode : .Columns(6).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(6).Visible = False
                        ' The horizontal scroll bar is always shown. This view is not best-fitted
                        ' here, so the Width values above are the ones the view starts from.
                        .HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
                        ' The empty-view message uses this view's own key, so each grid's message
                        ' can be told apart by showCDSLnodetailsmsg.
                        If .RowCount = 0 Then
                            Dim lcstr As String = "grdvwcdslmultiref"
                            showCDSLnodetailsmsg(lcstr)
                        End If
                    End With
                    applyUnboundexpression(loUsrCDSLDetails.grvwcdslmultiplereffornri)
                Case mdlConstants.ccgrdCDSLMasterpoa
                    With loUsrCDSLDetails.grvwcdslmasterpoa
                        ' The master POA view hangs repository editors on its serial, type,
                        ' DP-holder, first-holder, flag and count columns. This Case turns
                        ' AllowEdit off for none of its columns, so each one accepts edits
                        ' whenever the view itself is editable.
                        .Columns(0).Caption = mdlConstants.cckstrsno : .Columns(0).Width = 5 : .Columns(0).FieldName = mdlConstants.ccsno_s : .Columns(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(0).ColumnEdit = rgCDSLSNO
                        .Columns(1).Caption = mdlConstants.cckstrmasterpoatype : .Columns(1).Width = 15 : .Columns(1).FieldName = mdlConstants.ccmasterpoatype : .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(1).ColumnEdit = rgpoatype
                        .Columns(2).Caption = mdlConstants.cckstrPOA : .Columns(2).Width = 10 : .Columns(2).FieldName = mdlConstants.ccmasterpoa : .Columns(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(3).Caption = mdlConstants.cckstrDPHOLDER : .Columns(3).Width = 10 : .Columns(3).FieldName = mdlConstants.ccmasterpoadpholder : .Columns(3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(3).ColumnEdit = rgPOADPHolderStatus
                        .Columns(4).Caption = mdlConstants.cckstrFirstholder : .Columns(4).Width = 8 : .Columns(4).FieldName = mdlConstants.ccmasterpoafirst : .Columns(4).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(4).ColumnEdit = rgPOAHolderStatus
                        ' Columns 5 to 7 set FormatType to DateTime but no FormatString of their
                        ' own, so the value shown depends on the view's default date formatting.
                        .Columns(5).Caption = mdlConstants.cckstrdpappdate : .Columns(5).Width = 10 : .Columns(5).FieldName = mdlConstants.ccmasterpoade : .Columns(5).DisplayFormat.FormatType = FormatType.DateTime
                        .Columns(6).Caption = mdlConstants.cckstrdpexpdate : .Columns(6).Width = 10 : .Columns(6).FieldName = mdlConstants.ccmasterpoave : .Columns(6).DisplayFormat.FormatType = FormatType.DateTime : .Columns(6).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(7).Caption = mdlConstants.cckstrpoanotexpdate : .Columns(7).Width = 10 : .Columns(7).FieldName = mdlConstants.ccmasterpoanotexpiry : .Columns(7).DisplayFormat.FormatType = FormatType.DateTime
                        .Columns(8).Caption = mdlConstants.cckstrbenposcode : .Columns(8).Width = 8 : .Columns(8).FieldName = mdlConstants.ccmasterpoabenposflag : .Columns(8).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(8).ColumnEdit = rgcdslCOAutoFlag
                        ' Columns 9 and 10 use literal captions rather than mdlConstants entries,
                        ' so their header text can only be changed on these lines.
                        .Columns(9).Caption = "Attorney name" : .Columns(9).Width = 30 : .Columns(9).FieldName = mdlConstants.ccattorneyname : .Columns(9).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(10).Caption = "Relation with DP client" : .Columns(10).Width = 30 : .Columns(10).FieldName = mdlConstants.ccPOARelationName : .Columns(10).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        ' Column 11 uses cckstrPOAcount as both caption and field name, so the
                        ' bound data must expose a column named by that same constant for values
                        ' to appear.
                        .Columns(11).Caption = mdlConstants.cckstrPOAcount : .Columns(11).Width = 20 : .Columns(11).FieldName = mdlConstants.cckstrPOAcount : .Columns(11).ColumnEdit = rgCDSLbeneficipresent
                        ' Only best-fit is applied here. ColumnAutoWidth keeps whatever setting
                        ' the view already had.
                        .BestFitColumns()
                    End With
                Case mdlConstants.ccgrdCDSLHolder
                    With loUsrCDSLDetails.grvwcdslholder
                        ' The holder view binds its first column to the literal field "transcode"
                        ' instead of a constant. Column 2 reuses ccmasterpoatype and is read-only,
                        ' and no rows are loaded for this view.
                        .Columns(0).Caption = mdlConstants.cckstrTranscode : .Columns(0).Width = 25 : .Columns(0).FieldName = "transcode" : .Columns(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(1).Caption = mdlConstants.cckstrTransdesc : .Columns(1).Width = 100 : .Columns(1).FieldName = mdlConstants.ccdesc : .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(2).Caption = mdlConstants.cckstrPOA : .Columns(2).Width = 100 : .Columns(2).FieldName = mdlConstants.ccmasterpoatype : .Columns(2).OptionsColumn.AllowEdit = False : .Columns(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                    End With
                Case mdlConstants.ccgrdfeesdetails
                    With loUsrCDSLDetails.grvwcdslfeesdetails
                        ' In the fees view the frequency column edits through rgfreqp. The start
                        ' date is read-only and the end date stays editable, so only the closing
                        ' date of a fee period can be changed in the grid.
                        .Columns(0).Caption = mdlConstants.cckstrfreqp : .Columns(0).Width = 10 : .Columns(0).FieldName = mdlConstants.ccautosdfees : .Columns(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(0).ColumnEdit = rgfreqp
                        .Columns(1).Caption = mdlConstants.cckstrfromdate : .Columns(1).Width = 10 : .Columns(1).FieldName = mdlConstants.ccfeestartdate : .Columns(1).DisplayFormat.FormatType = FormatType.DateTime : .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(2).Caption = mdlConstants.cckstrtodate : .Columns(2).Width = 10 : .Columns(2).FieldName = mdlConstants.ccfeeenddate : .Columns(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(2).DisplayFormat.FormatType = FormatType.DateTime : .Columns(2).OptionsColumn.AllowEdit = True
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                        ' Fees are fetched only when the view is empty and mblnFeesLoaded is
                        ' False. This method reads that flag but never assigns it, so a True value
                        ' set on the form suppresses every fees query here.
                        If .RowCount = 0 Then
                            If Not mblnFeesLoaded Then
                                Dim dtFees As DataTable = Nothing
                                ' A gintDPID of 0 skips the whole fetch and leaves the view empty.
                                ' The DPID is joined into the text as a number; with gintDPID =
                                ' 1203 the plain query reads "SELECT BCCMRND FROM dp_acc WHERE
                                ' dpid = 1203 ".
                                If gintDPID <> 0 Then
                                    lcPKStr = String.Empty
                                    ' Both arms of this test build identical text, so
                                    ' garrParameters(16) makes no difference to this first query.
                                    ' Its effect comes later, in the "Y" test below.
                                    If garrParameters(16) = "D" Then
                                        lcPKStr += "SELECT BCCMRND FROM dp_acc"
                                        lcPKStr = lcPKStr & " WHERE dpid = " & gintDPID & " "
                                    Else
                                        lcPKStr += "SELECT BCCMRND FROM dp_acc"
                                        lcPKStr = lcPKStr & " WHERE dpid = " & gintDPID & " "
                                    End If
                                    ' The view is made editable before any query runs, so it stays
                                    ' editable even if no fees rows come back.
                                    .OptionsBehavior.Editable = True
                                    ' With pblnIsEncryptionOn = 1, a Rnd() value is appended after
                                    ' a space, the plain text goes to the trace log, and the whole
                                    ' string is replaced by CommonCryptoEngine.EncryptSql with
                                    ' "CBC_64" as its second argument. Rnd() yields a Single in
                                    ' [0, 1), so the text could end in " 0.25". The same flag is
                                    ' then handed to GetdataTable, and every branch in this method
                                    ' repeats this block.
                                    If pblnIsEncryptionOn = 1 Then
                                        gRndm = Rnd()
                                        lcPKStr = lcPKStr & " " & gRndm
                                        Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                                        lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                                    End If
                                    ' dtFeesDetails is not a local of this method, so the table it
                                    ' holds outlives this call until the Dispose at the end of
                                    ' this block.
                                    dtFeesDetails = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)
                                    If dtFeesDetails IsNot Nothing Then
                                        ' A first result with rows is bound directly. An empty
                                        ' result and a Nothing result each trigger a second,
                                        ' identical query, and that result is bound even with zero
                                        ' rows as long as it is not Nothing.
                                        If (dtFeesDetails.Rows.Count > 0) Then
                                            loUsrCDSLDetails.grConcdslfeesdetails.DataSource = dtFeesDetails.DefaultView
                                        Else
                                            lcPKStr = String.Empty
                                            lcPKStr += "SELECT BCCMRND FROM dp_acc"
                                            lcPKStr = lcPKStr & " WHERE dpid = " & gintDPID & " "
                                            If pblnIsEncryptionOn = 1 Then
                                                gRndm = Rnd()
                                                lcPKStr = lcPKStr & " " & gRndm
                                                Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                                                lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                                            End If
                                            dtFeesDetails = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)
                                            If dtFeesDetails IsNot Nothing Then loUsrCDSLDetails.grConcdslfeesdetails.DataSource = dtFeesDetails.DefaultView
                                        End If
                                    Else
                                        lcPKStr = String.Empty
                                        lcPKStr += "SELECT BCCMRND FROM dp_acc"
                                        lcPKStr = lcPKStr & " WHERE dpid = " & gintDPID & " "
                                        If pblnIsEncryptionOn = 1 Then
                                            gRndm = Rnd()
                                            lcPKStr = lcPKStr & " " & gRndm
                                            Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                                            lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                                        End If
                                        dtFeesDetails = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)
                                        If dtFeesDetails IsNot Nothing Then loUsrCDSLDetails.grConcdslfeesdetails.DataSource = dtFeesDetails.DefaultView
                                    End If

                                    ' When garrParameters(16) equals "Y", whatever was bound above
                                    ' is dropped: the data source is cleared and the query runs
                                    ' again, so in that mode the view shows this last fetch.
                                    ' Traced: with "Y" and rows on the first try the method
                                    ' queries twice; with an empty first result it queries three
                                    ' times.
                                    If garrParameters(16) = "Y" Then
                                        dtFeesDetails = Nothing
                                        loUsrCDSLDetails.grConcdslfeesdetails.DataSource = Nothing
                                        lcPKStr = String.Empty
                                        lcPKStr += "SELECT BCCMRND FROM dp_acc"
                                        lcPKStr = lcPKStr & " WHERE dpid = " & gintDPID & " "
                                        If pblnIsEncryptionOn = 1 Then
                                            gRndm = Rnd()
                                            lcPKStr = lcPKStr & " " & gRndm
                                            Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                                            lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                                        End If
                                        dtFeesDetails = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)
                                        If dtFeesDetails IsNot Nothing Then loUsrCDSLDetails.grConcdslfeesdetails.DataSource = dtFeesDetails.DefaultView
                                    End If
                                End If
                                ' The table is disposed only after its DefaultView has been handed
                                ' to the grid control, which keeps its own reference to that view.
                                If dtFeesDetails IsNot Nothing Then dtFeesDetails.Dispose()
                            End If
                        End If
                    End With
                Case mdlConstants.ccgrdcdsllsmsinfo
                    Dim dtSMSDisp As DataTable
                    With loUsrCDSLDetails.grVwcdslsmsinfo
                        ' Column 0 is bound to ccHldsrno but hidden. Column 2 holds the yes/no
                        ' choice and edits through rgPOADPHolderStatus, the same editor the POA
                        ' DP-holder column uses.
                        .Columns(0).Visible = False : .Columns(0).FieldName = mdlConstants.ccHldsrno
                        .Columns(1).Caption = mdlConstants.cckstrSMSOption : .Columns(1).Width = 15 : .Columns(1).FieldName = mdlConstants.ccOptionsname : .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(2).Caption = mdlConstants.cckstrSMSY : .Columns(2).Width = 5 : .Columns(2).FieldName = mdlConstants.cckstrSMSOptionyn : .Columns(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Near : .Columns(2).ColumnEdit = rgPOADPHolderStatus
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                        ' SMS options load only when ccChkOnlineAccUPD is "Y", in any letter case,
                        ' and the view is empty. With any other value the layout above still
                        ' applies but no rows are fetched.
                        If (ccChkOnlineAccUPD = "Y") Then
                            If (.RowCount = 0) Then
                                dtSMSDisp = Nothing
                                lcPKStr = String.Empty
                                ' IsNull substitutes '0' for a missing OPTIONSYN and '' for a
                                ' missing option code or name, so the yes/no column always
                                ' receives a value. The inner join drops options that have no
                                ' mapping row, and GRPCODE = 'SM' limits the result to one option
                                ' group. The :{0} marker goes to GetdataTable as written.
                                lcPKStr += "SELECT HLDSRNO,IsNull(A.OPTIONSYN,'0') OPTIONSYN,ISNULL(A.OPTIONS,'') AS OPTIONSID,isnull(B.OPTIONSNAME,'') OPTIONSNAME"
                                lcPKStr += " FROM ONLINE_DP_ACC_INFO_UPD A INNER JOIN ONLINE_DP_ACC_INFO_UPD_MAPPING B ON A.OPTIONS =B.OPTIONSCODE"
                                lcPKStr += " WHERE A.DPACCNO =:{0} AND GRPCODE = 'SM' ORDER BY HLDSRNO"
                                .OptionsBehavior.Editable = True
                                If pblnIsEncryptionOn = 1 Then
                                    gRndm = Rnd()
                                    lcPKStr = lcPKStr & " " & gRndm
                                    Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                                    lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                                End If
                                dtSMSDisp = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)

                                If dtSMSDisp IsNot Nothing Then
                                    ' The table is bound only when rows come back. An empty result
                                    ' leaves DataSource unset, so a later call that still finds
                                    ' the view empty queries again.
                                    If (dtSMSDisp.Rows.Count > 0) Then
                                        loUsrCDSLDetails.grconcdslsmsoptions.DataSource = dtSMSDisp.DefaultView
                                    End If
                                    dtSMSDisp.Dispose()
                                End If
                            End If
                        End If
                    End With
                    dtSMSDisp = Nothing
                Case mdlConstants.cccdslsharinginfo
                    With loUsrCDSLDetails.grVwcdslsharinginfo
                        .Columns(0).Caption = mdlConstants.cckstrSerialNo
                        loUsrCDSLDetails.grVwcdslsharinginfo.Columns(0).Width = 8
                        ' The serial column binds to cchldmode. Column 5 carries the holder
                        ' account number but is hidden, so it stays on each row out of sight.
                        .Columns(0).FieldName = mdlConstants.cchldmode : .Columns(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(1).Caption = mdlConstants.cckstrsharetype : .Columns(1).Width = 8 : .Columns(1).FieldName = mdlConstants.cckstrsharingtypecode : .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(2).Caption = mdlConstants.cckstrtypecode : .Columns(2).Width = 8 : .Columns(2).FieldName = mdlConstants.cckstractypecode : .Columns(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(3).Caption = mdlConstants.cckstrtypesubcode : .Columns(3).Width = 8 : .Columns(3).FieldName = mdlConstants.cckstracsubcode : .Columns(3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(4).Caption = mdlConstants.cckstrtypefolio : .Columns(4).Width = 10 : .Columns(4).FieldName = mdlConstants.cccdslFolioAcNo : .Columns(4).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(5).Caption = mdlConstants.cckstrmasterfolio : .Columns(5).Width = 5 : .Columns(5).FieldName = mdlConstants.cccdslHolderAcNo : .Columns(5).Visible = False
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = True
                        ' Unlike most loaders here, the sharing table is bound whenever it is not
                        ' Nothing, even with zero rows. The query takes no parameter and returns
                        ' distinct holder rows of cdsl_letterdetails for every account listed in
                        ' crm_letterinward_cdsl, ordered by hldsrno.
                        If (.RowCount = 0) Then
                            Dim dtShare As DataTable
                            lcPKStr = String.Empty
                            lcPKStr += "SELECT DISTINCT hldsrno,hldmod,holdertype,acctytpcode,acctysubcode,folio_ac_no,hldr_ac_no FROM cdsl_letterdetails WHERE dp_ac_no in(select ltrdpacctno from crm_letterinward_cdsl) ORDER BY hldsrno"
                            If pblnIsEncryptionOn = 1 Then
                                gRndm = Rnd()
                                lcPKStr = lcPKStr & " " & gRndm
                                Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                                lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                            End If
                            dtShare = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)
                            If dtShare IsNot Nothing Then
                                loUsrCDSLDetails.grConcdslsharinginfo.DataSource = dtShare.DefaultView
                                dtShare.Dispose()
                            End If
                            dtShare = Nothing
                        End If
                    End With
                Case mdlConstants.ccgrdCDSLBOASNames
                    With loUsrCDSLDetails.grvwcdslboasnames
                        .Columns(0).Caption = mdlConstants.cckstrTranscode : .Columns(0).Width = 5 : .Columns(0).FieldName = mdlConstants.ccbosdesc : .Columns(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(0).OptionsColumn.AllowEdit = False
                        .Columns(1).Caption = mdlConstants.cckstrSl : .Columns(1).Width = 5 : .Columns(1).FieldName = mdlConstants.ccbossno : .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .BestFitColumns()
                        ' ColumnAutoWidth is False here, so the best-fit widths stand and a
                        ' horizontal scroll bar appears once they exceed the view.
                        .OptionsView.ColumnAutoWidth = False
                        If (.RowCount = 0) Then
                            Dim dtBOASNames As DataTable
                            lcPKStr = String.Empty
                            ' Distinct BOAS names and numbers are read for every account in
                            ' crm_letterinward_cdsl and ordered by number. The view is made
                            ' editable before the fetch whatever the outcome.
                            lcPKStr += "SELECT DISTINCT BOASNAME,BOASNO FROM cdsl_letterdetails"
                            lcPKStr += " WHERE dp_ac_no in(select ltrdpacctno from crm_letterinward_cdsl)"
                            lcPKStr += " ORDER BY boasno"
                            .OptionsBehavior.Editable = True
                            If pblnIsEncryptionOn = 1 Then
                                gRndm = Rnd()
                                lcPKStr = lcPKStr & " " & gRndm
                                Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                                lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                            End If
                            dtBOASNames = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)

                            If dtBOASNames IsNot Nothing Then
                                If (dtBOASNames.Rows.Count > 0) Then
                                    loUsrCDSLDetails.grConcdslboasnames.DataSource = dtBOASNames.DefaultView
                                End If
                                dtBOASNames.Dispose()
                            End If
                        End If
                    End With
                Case mdlConstants.ccgrdcdslindivbrkup
                    With loUsrCDSLDetails.grVwcdslindivbrkup
                        ' This Case is layout only: column 0 is hidden and the three visible
                        ' columns are read-only, so the view cannot be edited cell by cell.
                        .Columns(0).Caption = mdlConstants.cckstrProofTypecode : .Columns(0).Width = 5 : .Columns(0).FieldName = mdlConstants.ccprooftypecode : .Columns(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(0).Visible = False
                        .Columns(1).Caption = mdlConstants.cckstrSoftVer : .Columns(1).Width = 5 : .Columns(1).FieldName = mdlConstants.cccdslHolderAcNo : .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(1).OptionsColumn.AllowEdit = False
                        .Columns(2).Caption = mdlConstants.cckstrproofDesc : .Columns(2).Width = 5 : .Columns(2).FieldName = mdlConstants.cckstractypecode : .Columns(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(2).OptionsColumn.AllowEdit = False
                        .Columns(3).Caption = mdlConstants.cckstrSoftRelOpen : .Columns(3).Width = 5 : .Columns(3).FieldName = mdlConstants.cckstracsubcode : .Columns(3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(3).OptionsColumn.AllowEdit = False
                        .BestFitColumns()
                        .OptionsView.ColumnAutoWidth = False
                    End With
                Case mdlConstants.ccgrdCDSLAUTOEMAIL
                    Dim dtEmail As DataTable = Nothing
                    ' No column layout is applied to the auto-email view; it takes its columns
                    ' from the bound data. Columns 0 and 1 are made read-only only after binding,
                    ' so with no rows nothing is bound and those lines are not reached. MKRID is
                    ' filtered by the :{0} marker as written.
                    If (loUsrCDSLDetails.grvwcdslautoemail.RowCount = 0) Then
                        lcPKStr = String.Empty
                        lcPKStr += "SELECT OPTIONSYN,NAME FROM CRM_LETTERINWARD_CDSL_CAS_BALANCE"
                        lcPKStr += " WHERE  MKRID=:{0}"
                        If pblnIsEncryptionOn = 1 Then
                            gRndm = Rnd()
                            lcPKStr = lcPKStr & " " & gRndm
                            Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                            lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                        End If
                        dtEmail = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)
                        If dtEmail IsNot Nothing Then
                            If (dtEmail.Rows.Count > 0) Then
                                loUsrCDSLDetails.grconcdslautoemail.DataSource = dtEmail.DefaultView
                                With loUsrCDSLDetails.grvwcdslautoemail
                                    .Columns(0).OptionsColumn.AllowEdit = False
                                    .Columns(1).OptionsColumn.AllowEdit = False
                                End With
                            End If
                        End If
                        If dtEmail IsNot Nothing Then dtEmail.Dispose()
                    End If
                Case mdlConstants.ccgrdcdslfreeze
                    Dim dtFreeze As DataTable = Nothing
                    ' The freeze query resolves the account through a scalar subquery on volNo
                    ' (:{0}) and then matches LETTERNO (:{1}). If that subquery finds more than
                    ' one account, the database raises an error and the Case ends in ShowErr.
                    If (loUsrCDSLDetails.grvwcdslfreeze.RowCount = 0) Then
                        lcPKStr = String.Empty
                        lcPKStr += "SELECT DPID,FREEZEREASONCODE,RECFREEZERSNCODE,OLDFREEZERSNCODE,FREEZERSNCODE"
                        lcPKStr += " FROM CRM_LETTERINWARD_CDSL_FREEZEREASON"
                        lcPKStr += " WHERE DPACCNO = (select LTRDPACCTNO from crm_letterinward_cdsl where volNo =:{0})"
                        lcPKStr += " AND LETTERNO = :{1}"
                        If pblnIsEncryptionOn = 1 Then
                            gRndm = Rnd()
                            lcPKStr = lcPKStr & " " & gRndm
                            Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                            lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                        End If
                        dtFreeze = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)
                        If dtFreeze IsNot Nothing Then
                            If (dtFreeze.Rows.Count > 0) Then
                                ' AllowAddRows is switched on only when existing freeze rows were
                                ' found. After an empty result, neither the data source nor the
                                ' add-row option changes.
                                loUsrCDSLDetails.grConCdslfreeze.DataSource = dtFreeze.DefaultView
                                With loUsrCDSLDetails.grvwcdslfreeze
                                    .OptionsBehavior.AllowAddRows = True
                                End With
                            End If
                        End If
                        If dtFreeze IsNot Nothing Then dtFreeze.Dispose()
                    End If
                Case mdlConstants.cccdslexchcmid
                    Dim dtCDSLexchcmid As DataTable = Nothing
                    With loUsrCDSLDetails.grvwcdslexchCMID
                        .Columns(0).Caption = mdlConstants.cckstrExchange : .Columns(0).Width = 5 : .Columns(0).FieldName = mdlConstants.ccexch : .Columns(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        ' Column 1 uses ccdptype as both caption and field and is hidden. Column
                        ' 3, the TMID, is read-only, so only the exchange and CMID cells can be
                        ' typed into.
                        .Columns(1).Caption = mdlConstants.ccdptype : .Columns(1).FieldName = mdlConstants.ccdptype : .Columns(1).Visible = False : .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(2).Caption = mdlConstants.cckstrCMID : .Columns(2).FieldName = mdlConstants.cccmid : .Columns(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        .Columns(3).Caption = mdlConstants.cckstrTMID : .Columns(3).FieldName = mdlConstants.cccDPTMID : .Columns(3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(3).OptionsColumn.AllowEdit = False
                        .BestFitColumns()

                        ' Letters typed into the exchange and CMID editors are converted to upper
                        ' case as they are entered. These two repository items belong to
                        ' loUsrCDSLDetails, so the setting also holds wherever else they are used.
                        loUsrCDSLDetails.repoctxtcdslexch.CharacterCasing = CharacterCasing.Upper
                        loUsrCDSLDetails.repoctxtcdslCMID.CharacterCasing = CharacterCasing.Upper
                    End With

                    If (loUsrCDSLDetails.grvwcdslexchCMID.RowCount = 0) Then
                        lcPKStr = String.Empty
                        ' The exchange mapping query has no WHERE clause, so every row of
                        ' dp_exch_serv_mapping is returned. It is bound only when at least one row
                        ' exists.
                        lcPKStr += "SELECT DP_SERVICENAME,DPTYPE,DPID,DPTMID FROM dp_exch_serv_mapping"
                        If pblnIsEncryptionOn = 1 Then
                            gRndm = Rnd()
                            lcPKStr = lcPKStr & " " & gRndm
                            Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                            lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                        End If

                        dtCDSLexchcmid = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)
                        If dtCDSLexchcmid IsNot Nothing Then
                            If (dtCDSLexchcmid.Rows.Count > 0) Then
                                loUsrCDSLDetails.grconcdslexchCMID.DataSource = dtCDSLexchcmid.DefaultView
                            End If
                            dtCDSLexchcmid.Dispose()
                        End If
                    End If
                Case mdlConstants.cccashinventSharingInfo
                    Dim dtCDSLUCCDetails As DataTable = Nothing
                    If (loUsrCDSLDetails.grvwUCCDetails.RowCount = 0) Then
                        lcPKStr = String.Empty
                        ' Distinct UCC rows are read for every account in crm_letterinward_cdsl,
                        ' with no parameter, and bound only when rows come back.
                        lcPKStr += "SELECT DISTINCT UCCEXCHID,RELNO,UCCNO,SEBINO,NRIPOAYN,POACDSLCAT,UCCCMID ,uccmastertype FROM cdsl_letterdetails WHERE dp_ac_no in(select ltrdpacctno from crm_letterinward_cdsl)"
                        If pblnIsEncryptionOn = 1 Then
                            gRndm = Rnd()
                            lcPKStr = lcPKStr & " " & gRndm
                            Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                            lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                        End If
                        dtCDSLUCCDetails = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)
                        If dtCDSLUCCDetails IsNot Nothing Then
                            If (dtCDSLUCCDetails.Rows.Count > 0) Then
                                loUsrCDSLDetails.grconUCCDetails.DataSource = dtCDSLUCCDetails.DefaultView
                            End If
                            dtCDSLUCCDetails.Dispose()
                        End If
                    End If
                    ' Captions and editors are applied only when the UCC grid has rows. The load
                    ' above runs first, so the layout also takes effect on the call that loads it.
                    If (loUsrCDSLDetails.grvwUCCDetails.RowCount > 0) Then
                        With loUsrCDSLDetails.grvwUCCDetails
                            ' The captions here are literal text rather than mdlConstants entries,
                            ' and AllowAddRows lets new UCC rows be added beneath those loaded.
                            .Columns(0).Caption = "UCC Code" : .Columns(0).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(0).OptionsColumn.AllowEdit = True
                            .Columns(1).Caption = "Exch CODE" : .Columns(1).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(1).ColumnEdit = rguccexch
                            .Columns(2).Caption = "Related UCC code" : .Columns(2).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(2).ColumnEdit = rguccrelated
                            .Columns(3).Caption = "TM id" : .Columns(3).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(3).ColumnEdit = rguccTMid
                            .Columns(4).Caption = "CM id" : .Columns(0).OptionsColumn.AllowEdit = True : .Columns(4).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(4).ColumnEdit = loUsrCDSLDetails.repolecdslCMID
                            .Columns(5).Caption = "Type" : .Columns(5).OptionsColumn.AllowEdit = True : .Columns(5).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(5).ColumnEdit = loUsrCDSLDetails.repolecdslTMID
                            .Columns(6).Caption = "POA Details" : .Columns(6).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default : .Columns(6).ColumnEdit = rgucctype
                            .OptionsBehavior.AllowAddRows = True
                        End With
                    End If
                Case mdlConstants.cccdslnominee
                    Dim dtCDSLNominee As DataTable = Nothing
                    ' Either "N" or "Y", in any letter case, makes the nominee view editable.
                    ' Edits then open in an edit form when a cell is clicked, and new rows are
                    ' allowed. Any other value makes the view read-only, while the load below
                    ' still runs.
                    If ccChkOnlineAccUPD = "N" Or ccChkOnlineAccUPD = "Y" Then
                        With loUsrCDSLDetails.grvwcdslnominee
                            .OptionsBehavior.Editable = True
                            .OptionsBehavior.EditingMode = GridEditingMode.EditForm
                            .OptionsBehavior.EditorShowMode = EditorShowMode.Click
                            .OptionsBehavior.AllowAddRows = True
                        End With
                    Else
                        loUsrCDSLDetails.grvwcdslnominee.OptionsBehavior.Editable = False
                    End If
                    ' Only an empty view triggers the nominee query, so reopening the grid after
                    ' rows are bound keeps the rows already shown, including any unsaved edits.
                    If (loUsrCDSLDetails.grvwcdslnominee.RowCount = 0) Then
                        lcPKStr = String.Empty
                        lcPKStr = ""
                        lcPKStr += "SELECT NomineeSrNO,"
                        lcPKStr += " NomineeHolderSrno,"
                        lcPKStr += " NomineeRefNo,"
                        lcPKStr += " NomineeName,"
                        lcPKStr += " NomineeRegnNo,"
                        lcPKStr += " NomineeDPID,"
                        lcPKStr += " NomineeDPHoldername,"
                        lcPKStr += " NomineeClientid,"
                        lcPKStr += " NomineeDPTypeCDSL,"
                        lcPKStr += " NomineeRelationName,"
                        lcPKStr += " NomineeAddress1, NomineeAddress2, NomineeAddress3,"
                        ' City, state and country are each returned twice: the raw code goes under
                        ' a *Code alias and the master-table name under the original column name.
                        ' The grid can then show names while the codes stay on the row; a code
                        ' with no master entry yields NULL for its name.
                        lcPKStr += " (SELECT CITYNAME FROM CITYMASTER WHERE CITYCODE=NomineeCity) NomineeCity, NomineeCity NomineeCityCode,"
                        lcPKStr += " (SELECT STATENAME FROM STATEMASTER WHERE STATECODE=NomineeState) NomineeState, NomineeState NomineeStateCode,"
                        ' The ISD and phone subqueries are filtered on NomineeState = 'I' and pick
                        ' location types D/C or P/M for the same account and letter. As scalar
                        ' subqueries each must return at most one row, or the database raises an
                        ' error and the branch ends in ShowErr.
                        lcPKStr += " (SELECT CONCAT(NOMINEELOCTYPE, ' ', NOMINEELOCVALUE) AS NOMINEELOC FROM CRM_LETTERINWARD_CDSL_NOMINEE WHERE NomineeState = 'I' AND DPACCNO = (select LTRDPACCTNO from crm_letterinward_cdsl where volNo =:{0}) AND NOMINEELOCTYPE IN ('D','C') AND LETTERNO = :{1}) NomineeISDCode,"
                        lcPKStr += " (SELECT NOMINEELOCVALUE FROM CRM_LETTERINWARD_CDSL_NOMINEE WHERE NomineeState = 'I' AND DPACCNO = (select LTRDPACCTNO from crm_letterinward_cdsl where volNo =:{0}) AND NOMINEELOCTYPE IN ('P','M') AND LETTERNO = :{1}) NomineePhoneMobile,"
                        lcPKStr += " NomineePinCode,"
                        lcPKStr += " NomineeCountry NomineeCountryCode, (SELECT COUNTRYNAME FROM COUNTRYMASTER WHERE COUNTRYCODE=NomineeCountry) NomineeCountry,"
                        lcPKStr += " NomineeShareAlloc,"
                        lcPKStr += " nomineestatus,"
                        lcPKStr += "sameasapplicant,"
                        lcPKStr += " NomineeGrdName,"
                        lcPKStr += " NomineeLegGrdRelationName,"
                        lcPKStr += " NomineeLegGrdAddress1, NomineeLegGrdAddress2, NomineeLegGrdAddress3,"
                        lcPKStr += " (select CITYNAME from CITYMASTER where CITYCODE=NomineeLegGrdCity) NomineeLegGrdCity, NomineeLegGrdCity NomineeLegGrdCityCode,"
                        lcPKStr += " (select STATENAME from STATEMASTER where STATECODE=NomineeLegGrdState) NomineeLegGrdState, NomineeLegGrdState NomineeLegGrdStateCode,"
                        lcPKStr += " (SELECT CONCAT(NOMINEELOCTYPE, ' ', NOMINEELOCVALUE) AS NOMINEEGRDLOC FROM CRM_LETTERINWARD_CDSL_NOMINEE WHERE NomineeLegGrdState = 'I' AND DPACCNO = (select LTRDPACCTNO from crm_letterinward_cdsl where volNo =:{0}) AND NOMINEELOCTYPE IN ('D','C') AND LETTERNO = :{1}) NomineeGrdISDCode,"
                        lcPKStr += " (SELECT NOMINEELOCVALUE FROM CRM_LETTERINWARD_CDSL_NOMINEE WHERE NomineeLegGrdState = 'I' AND DPACCNO = (select LTRDPACCTNO from crm_letterinward_cdsl where volNo =:{0}) AND NOMINEELOCTYPE IN ('P','M') AND LETTERNO = :{1}) NomineeGrdPhoneMobile,"
                        lcPKStr += " NomineeLegGrdPinCode,"
                        lcPKStr += " NomineeLegGrdCountry NomineeLegGrdCountryCode, (select COUNTRYNAME from COUNTRYMASTER where COUNTRYCODE=NomineeLegGrdCountry) NomineeLegGrdCountry,"
                        ' Every nominee row is tied to one letter: the account number comes from
                        ' crm_letterinward_cdsl by volume number (:{0}), and LETTERNO must match
                        ' :{1}. Both markers reach GetdataTable as they stand in the text.
                        lcPKStr += "proofDocument FROM CRM_LETTERINWARD_CDSL_NOMINEE WHERE DPACCNO = (select LTRDPACCTNO from crm_letterinward_cdsl where volNo =:{0}) AND LETTERNO = :{1}"
                        lcPKStr += " ORDER BY NomineeSrNO"

                        If pblnIsEncryptionOn = 1 Then
                            gRndm = Rnd()
                            lcPKStr = lcPKStr & " " & gRndm
                            Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                            lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                        End If
                        dtCDSLNominee = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)
                        If dtCDSLNominee IsNot Nothing Then
                            If (dtCDSLNominee.Rows.Count > 0) Then
                                loUsrCDSLDetails.grconcdslnominee.DataSource = dtCDSLNominee.DefaultView
                            End If
                            dtCDSLNominee.Dispose()
                        End If
                        ' This block runs whenever the grid control has any data source. After an
                        ' empty result, that can only be one bound before this call. Each call
                        ' passes one nominee column constant, with cccstrASCC1 as the second
                        ' argument.
                        If loUsrCDSLDetails.grconcdslnominee.DataSource IsNot Nothing Then
                            showcdslrepository(cccNomineeISDCode, cccstrASCC1)
                            showcdslrepository(cccNomineePhoneMobile, cccstrASCC1)
                            showcdslrepository(cccNomineeLegGrdISDCode, cccstrASCC1)
                            showcdslrepository(cccNomineeLegGrdPhoneMobile, cccstrASCC1)
                            showcdslrepository(cccNomineeCountry, cccstrASCC1)
                            showcdslrepository(cccNomineeLegGrdCountry, cccstrASCC1)
                            showcdslrepository(cccNomineestatecode, cccstrASCC1)
                            showcdslrepository(cccNomineeLegGrdstatecode, cccstrASCC1)
                            showcdslrepository(cccNomineCitycode, cccstrASCC1)
                            showcdslrepository(cccNomineeLegGrdCityCode, cccstrASCC1)
                            showcdslrepository(cccNomineePinCode, cccstrASCC1)
                            showcdslrepository(cccNomineeLegGrdPinCode, cccstrASCC1)
                            showcdslrepository(cccNameASCC1, cccstrASCC1)
                            showcdslrepository(cccNomineeDPID, cccstrASCC1)
                            showcdslrepository(cccNomineeClientid, cccstrASCC1)
                            showcdslrepository(cccNomineeHolderSrno, cccstrASCC1)
                            showcdslrepository(cccNomineeName, cccstrASCC1)
                            showcdslrepository(cccNomineeRegnNo, cccstrASCC1)
                            showcdslrepository(cccNomineeDPHoldername, cccstrASCC1)
                            showcdslrepository(cccNomineeDPTypeCDSL, cccstrASCC1)
                            showcdslrepository(cccNomineeRelationName, cccstrASCC1)
                            showcdslrepository(cccNomineeShareAlloc, cccstrASCC1)
                            showcdslrepository(cccNomineeLegGRDName, cccstrASCC1)
                            showcdslrepository(cccNomineeLegGRDRelationName, cccstrASCC1)
                            showcdslrepository(cccNomineeRefNo, cccstrASCC1)
                            showcdslrepository(cccNomineeAddress1, cccstrASCC1)
                            showcdslrepository(cccNomineeAddress2, cccstrASCC1)
                            showcdslrepository(cccNomineeAddress3, cccstrASCC1)
                            showcdslrepository(cccNomineeStatus, cccstrASCC1)
                        End If
                    End If
                Case mdlConstants.cccdslcommentdetails
                    Dim dtCdslcommentdetails As DataTable = Nothing
                    If ccChkOnlineAccUPD = "N" Or ccChkOnlineAccUPD = "Y" Then
                        ' The comment-details Case works on the guardian view and follows the
                        ' nominee flow. It uses the same edit-mode rule, the same empty-view
                        ' guard, and the same code-plus-name pattern for city, state and country.
                        With loUsrCDSLDetails.grvwcdslnmguardian
                            .OptionsBehavior.Editable = True
                            .OptionsBehavior.EditingMode = GridEditingMode.EditForm
                            .OptionsBehavior.EditorShowMode = EditorShowMode.Click
                            .OptionsBehavior.AllowAddRows = True
                        End With
                    Else
                        loUsrCDSLDetails.grvwcdslnmguardian.OptionsBehavior.Editable = False
                    End If
                    If (loUsrCDSLDetails.grvwcdslnmguardian.RowCount = 0) Then
                        lcPKStr = String.Empty
                        lcPKStr = ""
                        lcPKStr += "SELECT GuardianSrNO,"
                        lcPKStr += " GuardianHolderSrno, GuardianRefNo,"
                        lcPKStr += " GuardianName, GuardianRegnNo,"
                        lcPKStr += " GuardianDPID, GuardianDPHoldername,"
                        lcPKStr += " GuardianClientid, GuardianDPTypeCDSL,"
                        lcPKStr += " GuardianRelationName,"
                        lcPKStr += " GuardianAddress1, GuardianAddress2, GuardianAddress3,"
                        lcPKStr += " (SELECT CITYNAME FROM CITYMASTER WHERE CITYCODE=GuardianCity) GuardianCity, GuardianCity GuardianCityCode,"
                        lcPKStr += " (SELECT STATENAME FROM STATEMASTER WHERE STATECODE=GuardianState) GuardianState, GuardianState GuardianStateCode,"
                        lcPKStr += " (SELECT CONCAT(GAURDIANLOCTYPE, ' ', GAURDIANLOCVALUE) AS GuardianLOC FROM CRM_LETTERINWARD_CDSL_GUARDIAN WHERE GuardianState = 'I' AND DPACCNO = (select LTRDPACCTNO from crm_letterinward_cdsl where volNo =:{0}) AND GAURDIANLOCTYPE IN ('D','C') AND LETTERNO = :{1}) GuardianISDCode,"
                        lcPKStr += " (SELECT GAURDIANLOCVALUE FROM CRM_LETTERINWARD_CDSL_GUARDIAN WHERE GuardianState = 'I' AND DPACCNO = (select LTRDPACCTNO from crm_letterinward_cdsl where volNo =:{0}) AND GAURDIANLOCTYPE IN ('P','M') AND LETTERNO = :{1}) GuardianPhoneMobile,"
                        lcPKStr += " GuardianPinCode, GuardianCountry GuardianCountryCode, (SELECT COUNTRYNAME FROM COUNTRYMASTER WHERE COUNTRYCODE=GuardianCountry) GuardianCountry,"
                        ' Besides the guardian fields, each row carries co-applicant columns
                        ' stored on the guardian table. The co-applicant ISD and phone values come
                        ' from CRM_LETTERINWARD_CDSL_COAPPLICANT, filtered on COAppState = 'I'.
                        lcPKStr += "CoApplicantname,COApplicantSrNo,"
                        lcPKStr += "CoApplicantdpid,CoApplicantClientid, COApplicantHolderName, "
                        lcPKStr += " (SELECT CONCAT(C.FROZENLOCTYPE, ' ', C.FROZENLOCVALUE) AS COAppLOC FROM CRM_LETTERINWARD_CDSL_COAPPLICANT C WHERE C.COAppState = 'I' AND C.DPACCNO = (select LTRDPACCTNO from crm_letterinward_cdsl where volNo =:{0}) AND C.FROZENLOCTYPE IN ('D','C') AND LETTERNO = :{1}) COAppISDCode,"
                        lcPKStr += " (SELECT C.FROZENLOCVALUE FROM CRM_LETTERINWARD_CDSL_COAPPLICANT C WHERE C.COAppState = 'I' AND C.DPACCNO = (select LTRDPACCTNO from crm_letterinward_cdsl where volNo =:{0}) AND C.FROZENLOCTYPE IN ('P','M') AND LETTERNO = :{1}) COAppPhoneMobile,"
                        lcPKStr += "COApplicantIDPAN,COApplicantCOstateid,COApplicantCOstate,"
                        lcPKStr += "COApplicantHDLId,COApplicantCITuin,COApplicantdob,"
                        lcPKStr += "COApplicantphone,COApplicantemail,"
                        lcPKStr += "COApplicantsrn1,COApplicantldphn1,COApplicantmob1,COApplicantemail1,"
                        lcPKStr += "COApplicantsrn2,COApplicantldphn2,COApplicantmob2,COApplicantemail2"
                        lcPKStr += " FROM CRM_LETTERINWARD_CDSL_GUARDIAN  "
                        lcPKStr += " WHERE DPACCNO = (select LTRDPACCTNO from crm_letterinward_cdsl where volNo =:{0}) AND LETTERNO = :{1}"
                        lcPKStr += " ORDER BY GuardianSrNO"
                        If pblnIsEncryptionOn = 1 Then
                            gRndm = Rnd()
                            lcPKStr = lcPKStr & " " & gRndm
                            Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                            lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                        End If
                        dtCdslcommentdetails = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)
                        If dtCdslcommentdetails IsNot Nothing Then
                            If (dtCdslcommentdetails.Rows.Count > 0) Then
                                loUsrCDSLDetails.grconcdslnmguardian.DataSource = dtCdslcommentdetails.DefaultView
                            End If
                            dtCdslcommentdetails.Dispose()
                        End If
                        ' The guardian grid reuses the nominee column constants but passes
                        ' cccstrASCC2. It leaves out the cccNameASCC1, cccNomineeDPID and
                        ' cccNomineeStatus calls made in the nominee Case.
                        If loUsrCDSLDetails.grconcdslnmguardian.DataSource IsNot Nothing Then
                            showcdslrepository(cccNomineeISDCode, cccstrASCC2)
                            showcdslrepository(cccNomineePhoneMobile, cccstrASCC2)
                            showcdslrepository(cccNomineeLegGrdISDCode, cccstrASCC2)
                            showcdslrepository(cccNomineeLegGrdPhoneMobile, cccstrASCC2)
                            showcdslrepository(cccNomineeCountry, cccstrASCC2)
                            showcdslrepository(cccNomineeLegGrdCountry, cccstrASCC2)
                            showcdslrepository(cccNomineestatecode, cccstrASCC2)
                            showcdslrepository(cccNomineeLegGrdstatecode, cccstrASCC2)
                            showcdslrepository(cccNomineCitycode, cccstrASCC2)
                            showcdslrepository(cccNomineeLegGrdCityCode, cccstrASCC2)
                            showcdslrepository(cccNomineePinCode, cccstrASCC2)
                            showcdslrepository(cccNomineeLegGrdPinCode, cccstrASCC2)
                            showcdslrepository(cccNomineeClientid, cccstrASCC2)
                            showcdslrepository(cccNomineeHolderSrno, cccstrASCC2)
                            showcdslrepository(cccNomineeName, cccstrASCC2)
                            showcdslrepository(cccNomineeRegnNo, cccstrASCC2)
                            showcdslrepository(cccNomineeDPHoldername, cccstrASCC2)
                            showcdslrepository(cccNomineeDPTypeCDSL, cccstrASCC2)
                            showcdslrepository(cccNomineeRelationName, cccstrASCC2)
                            showcdslrepository(cccNomineeShareAlloc, cccstrASCC2)
                            showcdslrepository(cccNomineeLegGRDName, cccstrASCC2)
                            showcdslrepository(cccNomineeLegGRDRelationName, cccstrASCC2)
                            showcdslrepository(cccNomineeRefNo, cccstrASCC2)
                            showcdslrepository(cccNomineeAddress1, cccstrASCC2)
                            showcdslrepository(cccNomineeAddress2, cccstrASCC2)
                            showcdslrepository(cccNomineeAddress3, cccstrASCC2)
                        End If
                    End If
                Case mdlConstants.cccdslcommentdetailsCoAppLicanst
                    Dim dtCdslcommentdetailsCo As DataTable = Nothing
                    If ccChkOnlineAccUPD = "N" Or ccChkOnlineAccUPD = "Y" Then
                        ' The co-applicant Case applies the same "N"/"Y" edit rule to
                        ' grvwcdslholderdt and loads only when that view is empty.
                        With loUsrCDSLDetails.grvwcdslholderdt
                            .OptionsBehavior.Editable = True
                            .OptionsBehavior.EditingMode = GridEditingMode.EditForm
                            .OptionsBehavior.EditorShowMode = EditorShowMode.Click
                            .OptionsBehavior.AllowAddRows = True
                        End With
                    Else
                        loUsrCDSLDetails.grvwcdslholderdt.OptionsBehavior.Editable = False
                    End If
                    If (loUsrCDSLDetails.grvwcdslholderdt.RowCount = 0) Then
                        lcPKStr = String.Empty
                        ' Each co-applicant row carries both NSDL and CDSL status columns, plus
                        ' the same code-plus-name pattern for city, state and country. Rows are
                        ' limited to the letter identified by :{0} and :{1} and ordered by serial
                        ' number.
                        lcPKStr += "SELECT COApplicantSrNO, COApplicantHolderSrno, COApplicantdpid, COapplicantClientid, COApplicantHolderName, COApplicantNSDLStatus, COApplicantCDSLStatus,"
                        lcPKStr += " COApplicantAddr1, COApplicantAddr2, COApplicantAddr3, (SELECT CITYNAME FROM CITYMASTER WHERE CITYCODE=COApplicantCity) COApplicantCity, COApplicantCity COApplicantCityCode,"
                        lcPKStr += " (SELECT STATENAME FROM STATEMASTER WHERE STATECODE=COApplicantState) COApplicantState, COApplicantState COApplicantStateCode, COApplicantPinCode, COApplicantCountry COApplicantCountryCode, (SELECT COUNTRYNAME FROM COUNTRYMASTER WHERE COUNTRYCODE=COApplicantCountry) COApplicantCountry,"
                        lcPKStr += " COApplicantPAN, COApplicantCITUIN, COApplicantHldHenEmail, COApplicantdob, COApplicantphone, COApplicantemail,"
                        lcPKStr += " COApplicantsrno1, COapplicantldphn1, COApplicantmobile1, COApplicantemail1, COApplicantsrno2, COApplicantldphn2, COApplicantmobile2, COApplicantemail2"
                        lcPKStr += " FROM CRM_LETTERINWARD_CDSL_COAPPLICANT WHERE DPACCNO = (select LTRDPACCTNO from crm_letterinward_cdsl where volNo =:{0}) AND LETTERNO = :{1} ORDER BY COApplicantSrNO"
                        If pblnIsEncryptionOn = 1 Then
                            gRndm = Rnd()
                            lcPKStr = lcPKStr & " " & gRndm
                            Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                            lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                        End If
                        dtCdslcommentdetailsCo = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)
                        If dtCdslcommentdetailsCo IsNot Nothing Then
                            If (dtCdslcommentdetailsCo.Rows.Count > 0) Then
                                loUsrCDSLDetails.grconcdslholderdt.DataSource = dtCdslcommentdetailsCo.DefaultView
                            End If
                            dtCdslcommentdetailsCo.Dispose()
                        End If
                        ' Here showcdslrepository is called with a single argument, unlike the
                        ' nominee and guardian Cases. The first two calls reuse the nominee ISD
                        ' and phone constants before the co-applicant ones.
                        If loUsrCDSLDetails.grconcdslholderdt.DataSource IsNot Nothing Then
                            showcdslrepository(cccNomineeISDCode)
                            showcdslrepository(cccNomineePhoneMobile)
                            showcdslrepository(cccCoApllicHldsrno)
                            showcdslrepository(cccCOAppCountry)
                            showcdslrepository(cccCOAppCity)
                            showcdslrepository(cccCOAppPinCode)
                            showcdslrepository(cccCoApllichldclttname)
                            showcdslrepository(cccCoApllichlddpid)
                            showcdslrepository(cccCoApllichldclinetid)
                            showcdslrepository(cccCoApllichldhldname)
                            showcdslrepository(cccCOAppAddr1)
                            showcdslrepository(cccCOAppAddr2)
                            showcdslrepository(cccCOAppAddr3)
                            showcdslrepository(cccCOAppState)
                            showcdslrepository(cccCOAppPAN)
                            showcdslrepository(cccCOAppCITUIN)
                            showcdslrepository(cccCOAppEmail)
                            showcdslrepository(cccCOAppDOB)
                            showcdslrepository(cccCOAppPhone)
                            showcdslrepository(cccCOAppSrNo1)
                            showcdslrepository(cccCOAppLdPhn1)
                            showcdslrepository(cccCOAppMobile1)
                            showcdslrepository(cccCOAppEmail1)
                            showcdslrepository(cccCOAppSrNo2)
                            showcdslrepository(cccCOAppLdPhn2)
                            showcdslrepository(cccCOAppMobile2)
                        End If
                    End If
                Case mdlConstants.ccgrdCDSLHUFCoparceners
                    Dim dtHUFCoparceners As DataTable
                    With loUsrCDSLDetails.grvwCDSLHUFCoparceners
                        ' The coparcener name column borrows its editor from loUsrKRADetails.
                        ' Because it is the same repository item object, any setting changed on it
                        ' shows in both grids.
                        .Columns(mdlConstants.ccHUFCoparcenerName).ColumnEdit = loUsrKRADetails.repotxtkraname
                        .Columns(mdlConstants.ccHUFCoparcenerName).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        ' The PAN editor forces upper case, caps input at 10 characters and
                        ' applies the RegEx mask held in ccHUFCopanEditMask. Each call reassigns
                        ' the same values, so repeating them leaves the editor unchanged.
                        repotxtHUFCopan.CharacterCasing = CharacterCasing.Upper
                        repotxtHUFCopan.MaxLength = 10
                        repotxtHUFCopan.Name = mdlConstants.ccHUFCopanRepositoryName
                        repotxtHUFCopan.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Default
                        repotxtHUFCopan.Mask.EditMask = mdlConstants.ccHUFCopanEditMask
                        repotxtHUFCopan.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
                        .Columns(mdlConstants.ccHUFCoparcenerPAN).ColumnEdit = repotxtHUFCopan
                        .Columns(mdlConstants.ccHUFCoparcenerPAN).AppearanceCell.TextOptions.HAlignment = HorzAlignment.Default
                        ' Appends to lcPKStr without clearing it. This works only because lcPKStr
                        ' is still empty at this point: only one Case runs per call, and this one
                        ' has not touched it yet.
                        lcPKStr += mdlConstants.ccqryHUFRelation
                        If pblnIsEncryptionOn = 1 Then
                            gRndm = Rnd()
                            lcPKStr = lcPKStr & " " & gRndm
                            Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                            lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                        End If
                        ' GetLookupData receives only the text and the encryption flag. Its result
                        ' is used directly, so a Nothing result raises an exception at DefaultView
                        ' and ends the Case in ShowErr before the relation column gets its editor.
                        dtHUFCoparceners = GetLookupData(lcPKStr, pblnIsEncryptionOn)
                        ' The relation lookup shows DisplayMember text while storing ValueMember
                        ' in the cell. HideTextEditor removes the text box, so a value can only be
                        ' picked from the popup, which opens at once through ImmediatePopup.
                        ' NullText "" leaves rows without a relation blank.
                        With repoleCDSLHUFCOrelation
                            .AccessibleName = mdlConstants.ccHUFRelationAccessibleName
                            .DataSource = Nothing
                            .DataSource = dtHUFCoparceners.DefaultView
                            .DisplayMember = mdlConstants.ccHUFRelationDisplayMember
                            .ValueMember = mdlConstants.ccHUFRelationValueMember
                            .AutoHeight = False
                            .AutoComplete = True
                            .ImmediatePopup = True
                            .TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                            .NullText = ""
                        End With
                        ' The relation editor is assigned only after its data source and members
                        ' are set, so the column never receives a half-configured lookup.
                        .Columns(mdlConstants.ccHUFCoparcenerRelation).ColumnEdit = repoleCDSLHUFCOrelation
                    End With
                    ' The variable is reused for the coparcener rows, while the lookup keeps its
                    ' reference to the earlier DefaultView. lcPKStr is cleared first because it
                    ' still holds the relation query, which may already be encrypted.
                    If (loUsrCDSLDetails.grvwCDSLHUFCoparceners.RowCount = 0) Then
                        dtHUFCoparceners = Nothing
                        lcPKStr = String.Empty
                        ' The two constants are joined with no separator, so the second must
                        ' continue the SQL text exactly where the first one ends.
                        lcPKStr += mdlConstants.ccqryHUFCoparceners1
                        lcPKStr += mdlConstants.ccqryHUFCoparceners2
                        If pblnIsEncryptionOn = 1 Then
                            gRndm = Rnd()
                            lcPKStr = lcPKStr & " " & gRndm
                            Logger.WriteLog(LogCategory.Trace, "Before Encryption lcPKStr - " & lcPKStr)
                            lcPKStr = CommonCryptoEngine.EncryptSql(lcPKStr, "CBC_64")
                        End If
                        dtHUFCoparceners = GetdataTable(lcPKStr, gstrCDSLSchema, gstrConnectionString, garrDBParams(0), lcActionMode, pblnIsEncryptionOn)
                        If dtHUFCoparceners IsNot Nothing Then
                            If (dtHUFCoparceners.Rows.Count > 0) Then
                                loUsrCDSLDetails.grConCDSLHUFCoparceners.DataSource = dtHUFCoparceners.DefaultView
                            End If
                            dtHUFCoparceners.Dispose()
                        End If
                    End If
            End Select

        Catch ObjException As Exception
            ' Any exception from layout, query or binding in any Case ends the call here and is
            ' passed to ShowErr with Nothing as its second argument. Column settings applied
            ' before the failing line stay in place.
            ShowErr(ObjException, Nothing)
        End Try
    End Sub
End Class
