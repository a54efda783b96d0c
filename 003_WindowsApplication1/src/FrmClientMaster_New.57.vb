' Configures the NSDL detail grids on the client master form: one routine takes a grid name and,
' for the matching grid, sets captions, widths, field bindings and repository editors, then may
' load rows from a CDBILLNSDL table. Data goes from a SQL string through DbHelper.FillDt into a
' DataTable, whose DefaultView becomes the grid control's DataSource. The routine reads form and
' global state it does not own: cboption for the form mode, gbFreezFlage, gdebugFlag, gChangeParty
' and the connection globals. Option Compare Text makes every string comparison here
' case-insensitive, both the grid-name match and the cboption tests. Most branches address columns
' by position, so each view must already hold enough columns before the call.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Authentication
Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports TORVEDOR
Imports Renci.SshNet
Imports System.Net.Mail
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraBars
Imports WindowsApplication1.TORVEDOR
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Pdf
Imports CCMService.Entity
Imports WindowsApplication1.LdSchil
Imports MiscDocFunctions
Imports System.Configuration.ConfigurationManager

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Sets up the one grid named by lcgridname. A name that matches no Case does nothing. strQuery
    ''' is rebuilt from empty in each loading branch, and lblErrMsg is handed to every FillDt call.
    ''' </summary>
    Sub setNSDLGrids(ByVal lcgridname As String)
        Dim strQuery As String = ""
        Dim lblErrMsg As String = ""
        ' Any exception in any branch, such as a column index beyond what the view holds, goes to
        ' HandleError at the end, so the remaining steps of that branch are skipped.
        Try
            Dim ldtExecute As DataTable
            Dim oGridView As DevExpress.XtraGrid.Views.Grid.GridView
            ' Because of Option Compare Text, "GrConNsdlFeesDetails" selects the same branch as
            ' "grconnsdlfeesdetails".
            Select Case lcgridname
                Case CStr("grconnsdlfeesdetails")
                    ' Fees grid: columns 0 to 2 are addressed by position, so the view needs at
                    ' least three columns, and FieldName rebinds each one to the names the query
                    ' below returns.
                    oGridView = loUsrNSDLDetails.grvwnsdlfeesdetails

                    oGridView.Columns.Item(0).Caption = "Delete"
                    loUsrNSDLDetails.grvwnsdlfeesdetails.Columns.Item(0).Width = 15
                    oGridView.Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    ' Column 0 shows the literal 'DELETE' that the query returns for each row,
                    ' drawn through the delete button editor.
                    oGridView.Columns.Item(0).ColumnEdit = RepoNSDLDeleteButtonEdit
                    oGridView.Columns.Item(0).FieldName = "Delete"
                    oGridView.Columns.Item(1).Caption = "Description"
                    oGridView.Columns(1).Width = 5
                    oGridView.Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    oGridView.Columns.Item(1).FieldName = "nsdlfeesdescp"
                    oGridView.Columns.Item(1).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    oGridView.Columns.Item(1).OptionsColumn.AllowEdit = False
                    oGridView.Columns.Item(2).Caption = "Amount"
                    oGridView.Columns.Item(2).Width = 5
                    oGridView.Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    oGridView.Columns.Item(2).FieldName = "nsdlfeesamt"
                    oGridView.Columns.Item(2).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric

                    ' BestFitColumns sizes the columns to their content first; ColumnAutoWidth
                    ' then makes them share the view's full width.
                    oGridView.BestFitColumns()
                    oGridView.OptionsView.ColumnAutoWidth = True
                    ' Lets the user append new fee rows.
                    oGridView.OptionsBehavior.AllowAddRows = True

                    ' Rows load only when the form is in edit mode and not frozen. In insert or
                    ' view mode the grid is formatted but not bound here.
                    If CStr(cboption) = "cp_edit" Then
                        If gbFreezFlage <> True Then
                            oGridView.OptionsBehavior.Editable = True
                            strQuery = String.Empty

                            ' There is no WHERE clause, so every row of CDBILLNSDLFEES is read.
                            strQuery += "select 'DELETE' as Delete,"
                            strQuery += "NSDLFEESID,NSDLFEESDESCP,NSDLFEESAMT from CDBILLNSDLFEES "

                            ' In debug mode Rnd() is stored in mcdb.rnd and appended after a
                            ' comment marker. The readable query is logged, then passed through
                            ' CommonCryptoEngine.EncryptSql before FillDt runs it. Every loading
                            ' branch below repeats these steps, and gdebugFlag is also passed to
                            ' FillDt.
                            If gdebugFlag = 1 Then
                                mcdb.rnd = Rnd()
                                strQuery = strQuery + " /* " + mcdb.rnd
                                Logger.WriteLog(LogCategory.Debug, " select query -> " & strQuery)
                                strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_CRYPTO_KEY>")
                            End If

                            ' gLinkedServerTarget(0) needs that array to hold at least one
                            ' element, or an exception goes to HandleError.
                            ldtExecute = DbHelper.FillDt(strQuery, gConnection, gLinkedServer, gLinkedServerTarget(0), lblErrMsg, gdebugFlag)

                            ' Only a non-empty result is bound. On Nothing or zero rows, the grid
                            ' keeps whatever DataSource it already had.
                            If Not ldtExecute Is Nothing AndAlso ldtExecute.Rows.Count > 0 Then
                                loUsrNSDLDetails.grconnsdlfeesdetails.DataSource = ldtExecute.DefaultView
                                ldtExecute.Dispose()

                            End If
                        End If
                        ldtExecute = Nothing
                    End If
                    oGridView = Nothing

                    ' The repository editors and the NSDLFEESID lookup are set up after the mode
                    ' check, so they are prepared in every mode, with or without loaded data.
                    SetNSDLFeesRepository()
                    SetRepoGridLookupEdit("NSDLFEESID", gNsdlFeesLookupId, CStr(RepoNsdlFeestxt.Identifier), "")

                ' SMS grid: columns 0 to 2 again go by position.
                Case CStr("grconnsdlsmsdetails")
                    Dim oView As DevExpress.XtraGrid.Views.Grid.GridView = loUsrNSDLDetails.grvwnsdlsmsdetails


                    ' Column 0 holds the row id. It is hidden from the user but stays bound to
                    ' nsdlsmsid, so each row still carries its key.
                    oView.Columns.Item(0).Visible = False
                    loUsrNSDLDetails.grvwnsdlsmsdetails.Columns.Item(0).FieldName = "nsdlsmsid"
                    oView.Columns.Item(1).Caption = CStr("Mobile No")
                    oView.Columns.Item(1).Width = 35
                    oView.Columns.Item(1).FieldName = "nsdlsmsmobileno"
                    oView.Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    oView.Columns.Item(1).OptionsColumn.AllowEdit = False
                    oView.Columns.Item(2).Caption = CStr("Del")
                    oView.Columns.Item(2).Width = 5
                    oView.Columns.Item(2).FieldName = "nsdlsmsdeleteflag"


                    oView.Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    ' The delete-flag column uses a check box. Its blank NullText makes a null
                    ' flag show as an empty cell.
                    oView.Columns.Item(2).ColumnEdit = RepoNSDLDeletechckbox
                    RepoNSDLDeletechckbox.NullText = ""
                    oView.BestFitColumns()
                    oView.OptionsView.ColumnAutoWidth = True

                    ' As with fees, loading happens only in edit mode on a form that is not
                    ' frozen.
                    If CStr(cboption) = "cp_edit" Then
                        If gbFreezFlage <> True Then

                            strQuery = String.Empty
                            strQuery += "select nsdlsmsid, NSDLSMSMOBILENO,NSDLSMSDELETEFLAG from CDBILLNSDLSMSNO"

                            If gdebugFlag = 1 Then
                                mcdb.rnd = Rnd()
                                strQuery = strQuery + " /* " + mcdb.rnd
                                Logger.WriteLog(LogCategory.Debug, " select query -> " & strQuery)
                                strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_CRYPTO_KEY>")
                            End If


                            ldtExecute = DbHelper.FillDt(strQuery, gConnection, gLinkedServer, gLinkedServerTarget(0), lblErrMsg, gdebugFlag)

                            ' The view becomes editable only when rows come back. An empty result
                            ' leaves both editability and the data source as they were.
                            If Not ldtExecute Is Nothing AndAlso ldtExecute.Rows.Count > 0 Then
                                loUsrNSDLDetails.grvwnsdlsmsdetails.OptionsBehavior.Editable = True

                                loUsrNSDLDetails.grconnsdlsmsdetails.DataSource = ldtExecute.DefaultView
                            End If
                            ' Disposal is done apart from binding, so any non-null result is
                            ' disposed, even an empty one.
                            If Not ldtExecute Is Nothing Then ldtExecute.Dispose()
                        End If
                        ldtExecute = Nothing

                    End If
                    oView = Nothing



                ' Remissier grid: four columns get captions and widths and are all made read-only.
                ' This branch binds no data.
                Case CStr("grconnsdlremmissierdetails")
                    oGRIDVIEW = loUsrNSDLDetails.grvwnsdlremmissierdetails


                    oGRIDVIEW.Columns.Item(0).Caption = "Remissier ID"
                    oGRIDVIEW.Columns.Item(0).Width = 20
                    oGRIDVIEW.Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    oGRIDVIEW.Columns.Item(0).OptionsColumn.AllowEdit = False
                    oGRIDVIEW.Columns.Item(1).Caption = CStr("Remissier Name")
                    oGRIDVIEW.Columns.Item(1).Width = 35
                    oGRIDVIEW.Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    oGRIDVIEW.Columns.Item(1).OptionsColumn.AllowEdit = False
                    oGRIDVIEW.Columns.Item(2).Caption = CStr("Begining Date")
                    oGRIDVIEW.Columns.Item(2).Width = 20
                    oGRIDVIEW.Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    oGRIDVIEW.Columns.Item(2).OptionsColumn.AllowEdit = False
                    oGRIDVIEW.Columns.Item(3).Caption = CStr("Closing Date")
                    oGRIDVIEW.Columns.Item(3).Width = 30
                    oGRIDVIEW.Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    oGRIDVIEW.Columns.Item(3).OptionsColumn.AllowEdit = False
                    oGRIDVIEW.BestFitColumns()
                    oGRIDVIEW.OptionsView.ColumnAutoWidth = True
                    oGRIDVIEW = Nothing
                ' POA grid: columns 0 to 9 are set by position, so the view needs at least ten
                ' columns.
                Case CStr("grconnsdlpoadet")
                    oGRIDVIEW = loUsrNSDLDetails.grvwnsdlpoadet


                    oGRIDVIEW.Columns.Item(0).Caption = CStr("POA Type")
                    oGRIDVIEW.Columns.Item(0).Width = 15
                    oGRIDVIEW.Columns(0).FieldName = "nsdlpoaspid"
                    oGRIDVIEW.Columns.Item(0).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    ' The POA type, delete, name and pincode columns each get their own repository
                    ' editor. Email and HO/BO ID are read-only.
                    oGRIDVIEW.Columns.Item(0).ColumnEdit = RepoNSDLpoaType

                    oGRIDVIEW.Columns.Item(1).Caption = CStr("Delete")
                    oGRIDVIEW.Columns.Item(1).Width = 10
                    oGRIDVIEW.Columns(1).FieldName = "NSDLPOADELETE"
                    oGRIDVIEW.Columns.Item(1).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    oGRIDVIEW.Columns.Item(1).ColumnEdit = RepoNSDLpoadelete

                    oGRIDVIEW.Columns.Item(2).Caption = "Name"
                    oGRIDVIEW.Columns.Item(2).Width = 50
                    oGRIDVIEW.Columns(2).FieldName = "nsdlpoaname"
                    oGRIDVIEW.Columns.Item(2).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    oGRIDVIEW.Columns.Item(2).ColumnEdit = RepoNSDLPoaname



                    oGRIDVIEW.Columns.Item(3).Caption = "P.Code"
                    oGRIDVIEW.Columns.Item(3).Width = 50
                    oGRIDVIEW.Columns(3).FieldName = "nsdlpoapincode"
                    oGRIDVIEW.Columns.Item(3).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    oGRIDVIEW.Columns.Item(3).ColumnEdit = RepoNSDLpincode

                    oGRIDVIEW.Columns.Item(4).Caption = CStr("Tel. No.")
                    oGRIDVIEW.Columns.Item(4).Width = 50
                    oGRIDVIEW.Columns.Item(4).FieldName = "nsdlpoatelno"
                    oGRIDVIEW.Columns.Item(4).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near


                    oGRIDVIEW.Columns.Item(5).Caption = CStr("Email")
                    oGRIDVIEW.Columns.Item(5).Width = 35
                    oGRIDVIEW.Columns(5).FieldName = "nsdlpoaemail"
                    oGRIDVIEW.Columns.Item(5).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    oGRIDVIEW.Columns.Item(5).OptionsColumn.AllowEdit = False

                    oGRIDVIEW.Columns.Item(6).Caption = CStr("HO/BO ID")
                    oGRIDVIEW.Columns.Item(6).Width = 35
                    oGRIDVIEW.Columns(6).FieldName = "nsdlpoahoboId"
                    oGRIDVIEW.Columns.Item(6).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
                    oGRIDVIEW.Columns.Item(6).OptionsColumn.AllowEdit = False

                    ' PoaSpId and del stay bound but hidden, so each row keeps its key and delete
                    ' marker out of sight.
                    oGRIDVIEW.Columns.Item(7).Caption = CStr("PoaSpId")
                    oGRIDVIEW.Columns.Item(7).Visible = False
                    oGRIDVIEW.Columns.Item(7).FieldName = "PoaSpId"

                    oGRIDVIEW.Columns.Item(8).Caption = CStr("del")
                    oGRIDVIEW.Columns.Item(8).Visible = False
                    oGRIDVIEW.Columns.Item(8).FieldName = "del"

                    oGRIDVIEW.Columns.Item(9).Caption = "IIT_Status"

                    oGRIDVIEW.Columns.Item(9).FieldName = "IIT_Status"
                    oGRIDVIEW.Columns.Item(9).Visible = False
                    oGRIDVIEW.Columns.Item(9).ColumnEdit = repocheckIIT
                    oGRIDVIEW.Columns.Item(9).VisibleIndex = 0

                    oGRIDVIEW.Columns.Item(9).Width = 45

                    oGRIDVIEW.BestFitColumns()
                    oGRIDVIEW.OptionsBehavior.AllowAddRows = True
                    ' Rows load only while the view is empty, so a repeat call does not overwrite
                    ' rows already shown or added. This runs in any form mode, unlike the fees and
                    ' SMS grids.
                    If oGRIDVIEW.RowCount = 0 Then
                        strQuery = String.Empty
                        ' The literal 'DELETE' fills the Delete column for each row.
                        strQuery += "select nsdlpoaspid, 'DELETE' as Delete,NSDLPOANAME,NSDLPOAPINCODE, NSDLPOATELNO,NSDLPOAEMAIL,NSDLPOAHOBOID,IIT_Status "
                        strQuery += "from CDBILLNSDLPOA"


                        If gdebugFlag = 1 Then
                            mcdb.rnd = Rnd()
                            strQuery = strQuery + " /* " + mcdb.rnd
                            Logger.WriteLog(LogCategory.Debug, " select query -> " & strQuery)
                            strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_CRYPTO_KEY>")
                        End If


                        ldtExecute = DbHelper.FillDt(strQuery, gConnection, gLinkedServer, gLinkedServerTarget(0), lblErrMsg, gdebugFlag)
                        ' Any non-null result is bound, even with zero rows. The grid then still
                        ' gets the query's columns, so new rows can be added against that schema.
                        If Not ldtExecute Is Nothing Then
                            loUsrNSDLDetails.grConnsdlpoadet.DataSource = ldtExecute.DefaultView
                            ldtExecute.Dispose()
                        End If
                        ldtExecute = Nothing
                    End If
                    oGRIDVIEW = Nothing

                ' Coparcener grid: the date-of-birth column is found by field name, not position,
                ' so the view must already contain nsdlcopdob before data is bound.
                Case CStr("grconnsdlcoparcener")
                    oGRIDVIEW = loUsrNSDLDetails.grvwnsdlcoparcener

                    oGRIDVIEW.Columns("nsdlcopdob").DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime


                    oGRIDVIEW.OptionsBehavior.AllowAddRows = True
                    ' As with POA, the load runs only on an empty view and in any mode.
                    If oGRIDVIEW.RowCount = 0 Then

                        strQuery = String.Empty

                        ' Each row gets the literal 'REMOVE' in its DELETE column.
                        strQuery += "SELECT nsdlcopspid,'REMOVE' AS DELETE,NSDLCOPDECCD,NSDLCOPNAME,"
                        strQuery += "NSDLCOPPER,NSDLCOPDECSTATUS,NSDLCOPR1,NSDLCOPR2,NSDLCOPR3,NSDLCOPCITY,NSDLCOPSTATECD,"
                        strQuery += "NSDLCOPPINCODE,NSDLCOPCONTRY,NSDLCOPDOB,"
                        strQuery += "NSDLCOPNATIONALTY,NSDLCOPOCCASIONAGE,NSDLCOPPHNO,NSDLCOPHPNO,NSDLCOPFAXBNO,NSDLCOPFAXRNO,NSDLCOPEMAIL,NSDLDEACTMODE "
                        strQuery += "FROM CDBILLNSDLCOPDTLS"

                        If gdebugFlag = 1 Then
                            mcdb.rnd = Rnd()
                            strQuery = strQuery + " /* " + mcdb.rnd
                            Logger.WriteLog(LogCategory.Debug, " select query -> " & strQuery)
                            strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_CRYPTO_KEY>")
                        End If

                        ldtExecute = DbHelper.FillDt(strQuery, gConnection, gLinkedServer, gLinkedServerTarget(0), lblErrMsg, gdebugFlag)
                        ' Binding happens for any non-null result, even an empty one. Editing is
                        ' allowed only when rows came back.
                        If Not ldtExecute Is Nothing Then loUsrNSDLDetails.grconnsdlcoparcener.DataSource = ldtExecute.DefaultView

                        If Not ldtExecute Is Nothing AndAlso ldtExecute.Rows.Count > 0 Then
                            loUsrNSDLDetails.grvwnsdlcoparcener.OptionsBehavior.Editable = True
                        End If

                        ' When gChangeParty is "N" (or "n", under Option Compare Text), the
                        ' occupation, rate and process-indicator columns are hidden. Any other
                        ' value leaves them as they are.
                        If gChangeParty = "N" Then
                            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("nsdlcopoccode").Visible = False
                            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("nsdlcopocc").Visible = False

                            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("nsdlcopratecd").Visible = False
                            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("nsdlcopratedesc").Visible = False

                            loUsrNSDLDetails.grvwnsdlcoparcener.Columns("nsdlcopprocessind").Visible = False

                        End If

                        ' Lookup editors are set up only inside the load block, so they are
                        ' prepared only on the call that finds the view empty. NSDLOCCODE and
                        ' NSDLOCRATE are both built from the occupation-code repository's
                        ' identifier.
                        SetRepoGridLookupEdit("NSDLOCCODE", CStr(RepoNSDLOccCodetxt.Identifier), CStr(RepoNSDLOccCodetxt.Identifier), "")
                        SetRepoGridLookupEdit("NSDLOCRATE", CStr(RepoNSDLOccCodetxt.Identifier), CStr(RepoNSDLOccCodetxt.Identifier), "")

                        SetRepoGridLookupEdit("NSDLOCPROCESSIND", CStr(RepoNSDLOccProcessIndtxt.Identifier), CStr(RepoNSDLOccProcessIndtxt.Identifier), "")
                        SetRepoGridLookupEdit("nsdlcopdeactmode", CStr(RepoNSDLOccDeactmode.Identifier), CStr(RepoNSDLOccDeactmode.Identifier), "")
                        ' Disposal is done after the lookups, so a null result is skipped.
                        If Not ldtExecute Is Nothing Then ldtExecute.Dispose()
                        ldtExecute = Nothing
                    End If

                    oGRIDVIEW = Nothing

                ' Holder grid: insert and edit modes open rows in an edit form on click and allow
                ' new rows. Any other mode makes the view read-only.
                Case CStr("grconnsdlholderdt")
                    ldtExecute = Nothing
                    If (cboption = "cp_insert" Or cboption = "cp_edit") = True Then
                        With loUsrNSDLDetails.grvwnsdlholderdt
                            .OptionsBehavior.Editable = True
                            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.EditForm
                            .OptionsBehavior.EditorShowMode = EditorShowMode.Click
                            .OptionsBehavior.AllowAddRows = True
                        End With
                    Else
                        loUsrNSDLDetails.grvwnsdlholderdt.OptionsBehavior.Editable = False
                    End If
                    ' Rows load only while the view is empty, whatever the form mode.
                    If loUsrNSDLDetails.grvwnsdlholderdt.RowCount = 0 Then
                        strQuery = String.Empty

                        strQuery += "select HOLDERDTID,HOLDERTYPE,HOLDERCLTCODE,HOLDERAADHARNO,NAME1,NAME2,NAME3,"
                        strQuery += "LEI_NSDLNO,PAN_PANNO,PAN_AADHAARNO,ADDFLG,"
                        strQuery += "ADDDATE,DELFLG,DELDATE,REMFLG,REMDATE,"
                        strQuery += "NEXT_DELDATE,NEXT_REMDATE,DEACT_REMDATA,CONREQNO,CONREQDESC,"
                        strQuery += "PAN_NSDLNO,ADD_NSDLNO,DEL_NSDLNO,REM_NSDLNO,TRCHGNSDL_NSDLNO,"
                        strQuery += "LMTINMESS_NSDLNO,GENATTSL_NSDLNO,GENATTTW_NSDLNO,GENATTNW_NSDLNO,DISPDOC_NSDLNO,"
                        strQuery += "PLINKIN_NSDLNO,PLINKOUT_NSDLNO,SLINKIN_NSDLNO,FLINKIN_NSDLNO,GENATTND_NSDLNO,"
                        strQuery += "DPPRDFRE_NSDLNO,TRCHGOTH_NSDLNO,GENATTBM_NSDLNO,GENATTMM_NSDLNO,BILLNOGENA_NSDLNO "
                        strQuery += "from CDBILLNSDLHOLDERDT"


                        If gdebugFlag = 1 Then
                            mcdb.rnd = Rnd()
                            strQuery = strQuery + " /* " + mcdb.rnd
                            Logger.WriteLog(LogCategory.Debug, " select query -> " & strQuery)
                            strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_CRYPTO_KEY>")
                        End If


                        ' Only a non-empty result is bound. The table is disposed whenever it is
                        ' not Nothing.
                        ldtExecute = DbHelper.FillDt(strQuery, gConnection, gLinkedServer, gLinkedServerTarget(0), lblErrMsg, gdebugFlag)

                        If Not ldtExecute Is Nothing Then
                            If ldtExecute.Rows.Count > 0 Then
                                loUsrNSDLDetails.grconnsdlnholderdetails.DataSource = ldtExecute.DefaultView

                            End If
                            ldtExecute.Dispose()
                        End If

                        ' Combo editors are set up only when the grid control has a data source,
                        ' from this load or from an earlier one. The columns named are the holder
                        ' flags and the NSDL-number columns from the query.
                        If Not loUsrNSDLDetails.grconnsdlnholderdetails.DataSource Is Nothing Then

                            SetRepoComboBox("HOLDERTYPE")

                            SetRepoComboBox("ADDFLG")
                            SetRepoComboBox("ADD_NSDLNO")
                            SetRepoComboBox("REMFLG")
                            SetRepoComboBox("REM_NSDLNO")
                            SetRepoComboBox("HOLDERDELFLG")

                            SetRepoComboBox("TRCHGNSDL_NSDLNO")
                            SetRepoComboBox("LMTINMESS_NSDLNO")
                            SetRepoComboBox("GENATTSL_NSDLNO")
                            SetRepoComboBox("GENATTTW_NSDLNO")
                            SetRepoComboBox("GENATTNW_NSDLNO")
                            SetRepoComboBox("DISPDOC_NSDLNO")

                            SetRepoComboBox("PLINKIN_NSDLNO")
                            SetRepoComboBox("PLINKOUT_NSDLNO")
                            SetRepoComboBox("SLINKIN_NSDLNO")
                            SetRepoComboBox("FLINKIN_NSDLNO")

                            SetRepoComboBox("GENATTND_NSDLNO")
                            SetRepoComboBox("DPPRDFRE_NSDLNO")
                            SetRepoComboBox("TRCHGOTH_NSDLNO")

                            SetRepoComboBox("GENATTBM_NSDLNO")
                            SetRepoComboBox("GENATTMM_NSDLNO")

                            SetRepoComboBox("BILLNOGENA_NSDLNO")

                        End If
                    End If

                ' Nominee grid: uses the same editing-mode rules and the same load-when-empty rule
                ' as the holder grid.
                Case CStr("grconnsdlclnomineedt")
                    ldtExecute = Nothing
                    If (cboption = "cp_insert" Or cboption = "cp_edit") = True Then
                        With loUsrNSDLDetails.grvwnsdlclnomineedt
                            .OptionsBehavior.Editable = True
                            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.EditForm
                            .OptionsBehavior.EditorShowMode = EditorShowMode.Click
                            .OptionsBehavior.AllowAddRows = True
                        End With
                    Else
                        loUsrNSDLDetails.grvwnsdlclnomineedt.OptionsBehavior.Editable = False
                    End If
                    If loUsrNSDLDetails.grvwnsdlclnomineedt.RowCount = 0 Then
                        strQuery = String.Empty
                        strQuery = ""
                        ' Reads every row of CDBILLNSDLNOMINEEDT, with no filter by client.
                        strQuery += "select nomineedtid,nomineetype,clientcd,Percentage,mobileno,deletenominee,"
                        strQuery += "Nominee_name,Nominee_adr1,Nominee_adr2,Nominee_adr3,Nominee_city,Nominee_state,Nominee_country,"
                        strQuery = strQuery + "Nominee_PinCode,Nominee_rel,Nominee_minflag,Nominee_guardianflag,Nominee_G_name,"
                        strQuery = strQuery + "Nominee_G_adr1,Nominee_G_adr2,Nominee_G_adr3,Nominee_G_city,Nominee_G_state,"
                        strQuery = strQuery + "Nominee_G_country,Nominee_G_pincode,Nominee_breakupflag,PANnumber_NomG "
                        strQuery = strQuery + "from CDBILLNSDLNOMINEEDT"

                        If gdebugFlag = 1 Then
                            mcdb.rnd = Rnd()
                            strQuery = strQuery + " /* " + mcdb.rnd
                            Logger.WriteLog(LogCategory.Debug, " select query -> " & strQuery)
                            strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_CRYPTO_KEY>")
                        End If

                        ldtExecute = DbHelper.FillDt(strQuery, gConnection, gLinkedServer, gLinkedServerTarget(0), lblErrMsg, gdebugFlag)
                        ' Binds only a non-empty result, then disposes any non-null table.
                        If Not ldtExecute Is Nothing Then
                            If ldtExecute.Rows.Count > 0 Then
                                loUsrNSDLDetails.grconnsdlclnomineedt.DataSource = ldtExecute.DefaultView

                            End If
                            ldtExecute.Dispose()
                        End If
                        ' The combo editors receive "2" as their second argument here, while the
                        ' guardian branch passes "3" for the same column names. That keeps each
                        ' grid's set of editors apart.
                        If Not loUsrNSDLDetails.grconnsdlclnomineedt.DataSource Is Nothing Then
                            SetRepoComboBox("nomineedtid", "2")
                            SetRepoComboBox("nomineetype", "2")
                            SetRepoComboBox("Nominee_minflag", "2")

                            SetRepoComboBox("Nominee_minflag", "2")
                            SetRepoComboBox("Nominee_breakupflag", "2")
                            SetRepoComboBox("Nominee_guardianflag", "2")

                        End If

                    End If
                ' Guardian grid: reads the same table as the nominee grid, without the guardian
                ' pincode and breakup-flag columns, and follows the same mode and load-when-empty
                ' rules.
                Case CStr("grconnsdlnmguardian")
                    ldtExecute = Nothing
                    If (cboption = "cp_insert" Or cboption = "cp_edit") = True Then
                        With loUsrNSDLDetails.grvwnsdlnmguardian
                            .OptionsBehavior.Editable = True
                            .OptionsBehavior.EditingMode = DevExpress.XtraGrid.Views.Grid.GridEditingMode.EditForm
                            .OptionsBehavior.EditorShowMode = EditorShowMode.Click
                            .OptionsBehavior.AllowAddRows = True
                        End With
                    Else
                        loUsrNSDLDetails.grvwnsdlnmguardian.OptionsBehavior.Editable = False
                    End If
                    If loUsrNSDLDetails.grvwnsdlnmguardian.RowCount = 0 Then
                        strQuery = String.Empty
                        strQuery = ""
                        strQuery += "select nomineedtid,nomineetype,clientcd,Percentage,mobileno,deletenominee,"
                        strQuery += "Nominee_name,Nominee_adr1,Nominee_adr2,Nominee_adr3,Nominee_city,Nominee_state,Nominee_country,"
                        strQuery = strQuery + "Nominee_PinCode,Nominee_rel,Nominee_minflag,Nominee_guardianflag,Nominee_G_name,"
                        strQuery = strQuery + "Nominee_G_adr1,Nominee_G_adr2,Nominee_G_adr3,Nominee_G_city,Nominee_G_state,"
                        strQuery = strQuery + "Nominee_G_country,PANnumber_NomG "
                        strQuery = strQuery + "from CDBILLNSDLNOMINEEDT"

                        If gdebugFlag = 1 Then
                            mcdb.rnd = Rnd()
                            strQuery = strQuery + " /* " + mcdb.rnd
                            Logger.WriteLog(LogCategory.Debug, " select query -> " & strQuery)
                            strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_CRYPTO_KEY>")
                        End If

                        ldtExecute = DbHelper.FillDt(strQuery, gConnection, gLinkedServer, gLinkedServerTarget(0), lblErrMsg, gdebugFlag)
                        If Not ldtExecute Is Nothing Then
                            If ldtExecute.Rows.Count > 0 Then
                                loUsrNSDLDetails.grconnsdlnmguardian.DataSource = ldtExecute.DefaultView

                            End If
                            ldtExecute.Dispose()
                        End If
                        ' Only the id, type and minor-flag combo editors are set up for this grid,
                        ' and only once it has a data source.
                        If Not loUsrNSDLDetails.grconnsdlnmguardian.DataSource Is Nothing Then
                            SetRepoComboBox("nomineedtid", "3")
                            SetRepoComboBox("nomineetype", "3")
                            SetRepoComboBox("Nominee_minflag", "3")

                        End If

                    End If
            End Select
        Catch ex As Exception
            ' Every exception from any branch is passed to HandleError with Nothing as its second
            ' argument. Nothing is rethrown, so the caller carries on.
            HandleError(ex, Nothing)
        End Try
    End Sub


End Class
